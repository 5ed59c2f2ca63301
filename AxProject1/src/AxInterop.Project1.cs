/*
 * Wraps an ActiveX control in a Windows Forms AxHost so .NET code can host it and call it like a
 * managed control. The constructor gives the base class the control's CLSID. After the native
 * control is created, AttachInterfaces stores its _UserControl1 interface in the ocx field.
 * CreateSink and DetachSink connect and disconnect an event sink object. Every property and method
 * first checks ocx and throws InvalidActiveXStateException when it is null. Otherwise it forwards
 * the call to the native control, converting colors, pictures and fonts between OLE and
 * System.Drawing types on the way.
 */
namespace AxProject1 {
    /// <summary>
    /// The CLSID in this attribute must match the string passed to the base constructor below,
    /// since both identify the same COM class.
    /// </summary>
    [System.Windows.Forms.AxHost.ClsidAttribute("{a754aecd-a63d-4c67-8569-7cc42a75eadb}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxUserControl1 : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed interface to the live native control. It stays null until AttachInterfaces
        /// succeeds, and every member below checks it before use.
        /// </summary>
        private Project1._UserControl1 ocx;
        
        /// <summary>
        /// Sink object handed to the connection point in CreateSink. The field keeps a reference to
        /// it for as long as the connection lasts.
        /// </summary>
        private AxUserControl1EventMulticaster eventMulticaster;
        
        /// <summary>
        /// Handle to the event connection made in CreateSink. DetachSink needs it to unregister the
        /// sink.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// Passes the bare GUID, without braces, so AxHost can create the native control. Nothing
        /// is attached here; ocx is filled in later by AttachInterfaces.
        /// </summary>
        public AxUserControl1() : 
                base("a754aecd-a63d-4c67-8569-7cc42a75eadb") {
        }
        
        /// <summary>
        /// Write-only, with no getter, hidden from the property grid and never serialized by the
        /// designer. Setting it before the control is attached throws rather than being stored for
        /// later.
        /// </summary>
        [System.ComponentModel.BrowsableAttribute(false)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.DispIdAttribute(1745027083)]
        public virtual Project1.BrushStyle BrushStyle {
            set {
                // Same guard as every member: the call is refused with
                // InvalidActiveXStateException naming the member and the access kind, instead of
                // failing on a null ocx.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BrushStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BrushStyle = value;
            }
        }
        
        /// <summary>
        /// The native control keeps the color as an unsigned OLE color, while callers see
        /// System.Drawing.Color. Both accessors convert with AxHost's helpers, so the value
        /// round-trips through OLE color form.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [System.Runtime.InteropServices.DispIdAttribute(1745027082)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color Color {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Converts the native OLE color value into a managed Color on every read; nothing
                // is cached here.
                return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.Color);
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Converts the managed Color to OLE form before it reaches the control.
                this.ocx.Color = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
            }
        }

        /// <summary>
        /// Exposes the native control's window handle as a plain 32-bit int. It is hidden from the
        /// property grid and is settable, with writes forwarded unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027080)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.Int32")]
        [System.ComponentModel.BrowsableAttribute(false)]
        public virtual int hwnd {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hwnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hwnd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hwnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hwnd = value;
            }
        }
        
        /// <summary>
        /// Device context handle passed through as an int in both directions with no conversion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027079)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int hdc {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hdc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.hdc;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hdc", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.hdc = value;
            }
        }

        /// <summary>
        /// Bridges the control's COM picture object to System.Drawing.Image in both directions.
        /// </summary>
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.StdPicture")]
        [System.Runtime.InteropServices.DispIdAttribute(1745027078)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Image Image {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // GetPictureFromIPicture returns object, so the cast to Image is needed before the
                // value is returned.
                return ((System.Drawing.Image)(System.Windows.Forms.AxHost.GetPictureFromIPicture(this.ocx.Image)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Image", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The managed image is wrapped as an IPicture and cast to stdole.StdPicture, the
                // type the native property declares.
                this.ocx.Image = ((stdole.StdPicture)(System.Windows.Forms.AxHost.GetIPictureFromPicture(value)));
            }
        }

        /// <summary>
        /// Forwards Min and Max unchanged. This wrapper does not check that Min stays below Max or
        /// that Value falls between them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027077)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int Min {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Min", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Min;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Min", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Min = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027076)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int Max {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Max", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Max;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Max", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Max = value;
            }
        }
        
        /// <summary>
        /// Enum values of Project1.cOrientation pass through unchanged, so this wrapper applies no
        /// mapping or validation.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027075)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual Project1.cOrientation Orientation {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Orientation;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Orientation = value;
            }
        }
        
        /// <summary>
        /// Same pass-through pattern as Orientation, using the Project1.cScrolling enum.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027074)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual Project1.cScrolling Scrolling {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scrolling", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Scrolling;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scrolling", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Scrolling = value;
            }
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1745027073)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool ShowText {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowText;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowText", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowText = value;
            }
        }

        /// <summary>
        /// Read and written directly on the native control with no range check here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027072)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int Value {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Value;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Value", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Value = value;
            }
        }

        /// <summary>
        /// Sets the control's font from a COM IFont. It is a method rather than a property setter,
        /// and param0 is passed by ref, so any reassignment made by the control reaches the
        /// caller's variable.
        /// </summary>
        public virtual void let_Font(ref stdole.IFont param0) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("let_Font", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.let_Font(ref param0);
        }
        
        /// <summary>
        /// Reads the font back as a managed Font. The read and write paths are separate methods
        /// that take different types: IFont in and Font out.
        /// </summary>
        public virtual System.Drawing.Font Ctlget_Font() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Ctlget_Font", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // GetFontFromIFont builds a System.Drawing.Font from the native IFont on each call.
            return System.Windows.Forms.AxHost.GetFontFromIFont(this.ocx.Font);
        }
        
        /// <summary>
        /// Forwards the target device context and the source and destination rectangle values
        /// unchanged to the control's pDraw.
        /// </summary>
        public virtual void pDraw(int hdc, [System.Runtime.InteropServices.Optional] int xSrc, [System.Runtime.InteropServices.Optional] int ySrc, [System.Runtime.InteropServices.Optional] int widthSrc, [System.Runtime.InteropServices.Optional] int heightSrc, [System.Runtime.InteropServices.Optional] int xDst, [System.Runtime.InteropServices.Optional] int yDst) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("pDraw", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.pDraw(hdc, xSrc, ySrc, widthSrc, heightSrc, xDst, yDst);
        }
        
        /// <summary>
        /// Both color arguments and bH are passed by ref through to the native method, so any value
        /// the control writes into them comes back to the caller.
        /// </summary>
        public virtual void DrawGradient(ref int lEndColor, ref int lStartcolor, int x, int y, int x2, int y2, int hdc, [System.Runtime.InteropServices.Optional] ref bool bH) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawGradient", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The ref arguments are forwarded as refs, not copies, so the caller sees the
            // control's writes.
            this.ocx.DrawGradient(ref lEndColor, ref lStartcolor, x, y, x2, y2, hdc, ref bH);
        }
        
        /// <summary>
        /// Coordinates, device context and a color given as an int are handed straight to the
        /// native DrawLine.
        /// </summary>
        public virtual void DrawLine(int x, int y, int width, int height, int cHdc, int color) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawLine", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DrawLine(x, y, width, height, cHdc, color);
        }
        
        /// <summary>
        /// Takes no arguments and asks the native control to redraw using its current state.
        /// </summary>
        public virtual void DrawProgressBar() {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DrawProgressBar", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DrawProgressBar();
        }
        
        /// <summary>
        /// Called by AxHost to hook up events. Any exception is caught and discarded, so a failed
        /// connection leaves cookie null and the control runs without events.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxUserControl1EventMulticaster(this);
                // Registers eventMulticaster against the __UserControl1 source interface of ocx.
                // This depends on AttachInterfaces having already set ocx.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(Project1.__UserControl1));
            }
            catch (System.Exception ) {
            }
        }
        
        /// <summary>
        /// Unregisters the event sink. If CreateSink never set cookie, the call below raises an
        /// exception, which is caught and discarded.
        /// </summary>
        protected override void DetachSink() {
            try {
                // Disconnect ends the connection point link created in CreateSink.
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }
        }

        /// <summary>
        /// Runs once AxHost has created the native control, and stores the typed interface that
        /// every member above depends on.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // If GetOcx fails or the object does not implement _UserControl1, the exception is
                // discarded and ocx stays null. Every later member call then throws
                // InvalidActiveXStateException.
                this.ocx = ((Project1._UserControl1)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }
        }
    }
}
