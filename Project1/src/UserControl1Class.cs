/*
 * Declares the COM-imported control class whose drawing methods and Font accessors have no managed
 * body: the runtime forwards each extern call to the underlying COM object. Its dispatch ids
 * repeat those of _UserControl1, so the class and the interface reach the same members. Events
 * come from the __UserControl1 source interface named in the attributes.
 */
namespace Project1 {
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    
    [ComImportAttribute()]
    [GuidAttribute("A754AECD-A63D-4C67-8569-7CC42A75EADB")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [ComSourceInterfacesAttribute("Project1.__UserControl1\0\0")]
    [TypeLibTypeAttribute(((short)(32)))]
    public class UserControl1Class : _UserControl1, UserControl1, __UserControl1_Event {
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809356)]
        public virtual extern void DrawProgressBar();
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809373)]
        public virtual extern void DrawLine([InAttribute()] int X, [InAttribute()] int Y, [InAttribute()] int Width, [InAttribute()] int Height, [InAttribute()] int cHdc, [InAttribute()] int Color);
        
        /// <summary>
        /// The two colours and the optional flag are passed by reference, so values the control
        /// writes back reach the caller's variables.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809375)]
        public virtual extern void DrawGradient([InAttribute()] [OutAttribute()] ref int lEndColor, [InAttribute()] [OutAttribute()] ref int lStartcolor, [InAttribute()] int X, [InAttribute()] int Y, [InAttribute()] int X2, [InAttribute()] int Y2, [InAttribute()] int hdc, [InAttribute()] [OutAttribute()] [Optional()] ref bool bH);
        
        /// <summary>
        /// Every coordinate and size defaults to zero, so a caller may pass only the device context
        /// handle.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [DispIdAttribute(1610809380)]
        public virtual extern void pDraw([InAttribute()] int hdc, [InAttribute()] int xSrc = 0, [InAttribute()] int ySrc = 0, [InAttribute()] int WidthSrc = 0, [InAttribute()] int HeightSrc = 0, [InAttribute()] int xDst = 0, [InAttribute()] int yDst = 0);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern stdole.IFont get_Font();
        
        /// <summary>
        /// Get, set and let share one dispatch id, which makes them accessors of a single Font
        /// property, told apart by invoke kind.
        /// </summary>
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        public virtual extern void set_Font([InAttribute()] [OutAttribute()] [MarshalAs(UnmanagedType.Interface)] ref stdole.IFont p0);
        
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [DispIdAttribute(1745027081)]
        public virtual extern void let_Font([InAttribute()] [OutAttribute()] [MarshalAs(UnmanagedType.Interface)] ref stdole.IFont p0);
    }
}
