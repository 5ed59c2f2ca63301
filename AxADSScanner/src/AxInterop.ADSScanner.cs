/*
 * Hosts two ActiveX controls as Windows Forms controls by deriving from AxHost, so a form can
 * place them and call them from managed code. AxHost creates each control from the CLSID passed to
 * the base constructor. It then calls AttachInterfaces, which stores the control's COM interface
 * in the ocx field, and CreateSink, which connects an event sink to the control; DetachSink later
 * disconnects it. Every property and method checks ocx for null and otherwise forwards the call
 * unchanged, and AxFTPDownload's internal RaiseOn methods pass events on to its public events.
 * Warning 1591 (missing XML comments) is off for the whole file and restored at its end.
 */
#pragma warning disable 1591

namespace AxADSScanner
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using ADSScanner;
    
    /// <summary>
    /// Wrapper class for the ActiveX control ADSScanner._UserControl1
    /// </summary>
    [AxHost.ClsidAttribute("{bdb53089-5be1-4016-9a91-b5f9c6f16d4f}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxUserControl1 : AxHost
    {
        /// <summary>
        /// Assigned only in AttachInterfaces. It stays null until AxHost has created the control,
        /// and also if the cast there fails. Each member checks it, so a call made too early raises
        /// InvalidActiveXStateException instead of a NullReferenceException.
        /// </summary>
        private ADSScanner._UserControl1 ocx = null;
        /// <summary>
        /// Sink object handed to the connection point in CreateSink; holding it in a field keeps it
        /// referenced for as long as the connection exists.
        /// </summary>
        private AxUserControl1EventMulticaster eventMulticaster;
        /// <summary>
        /// Handle to the event connection made in CreateSink, used by DetachSink to undo it; it
        /// stays null if CreateSink failed.
        /// </summary>
        private ConnectionPointCookie cookie;
        
        /// <summary>
        /// The string passed to AxHost is the CLSID the control is created from and matches the
        /// ClsidAttribute on the class, so the two must change together.
        /// </summary>
        public AxUserControl1() : 
                base("bdb53089-5be1-4016-9a91-b5f9c6f16d4f")
        {
        }
        
        /// <summary>
        /// DispId is the control's dispatch identifier for this property. Hidden stops the Windows
        /// Forms designer from writing the value into generated form code, so it is read and set
        /// only at run time.
        /// </summary>
        [DispIdAttribute(1073938432)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FolderStart
        {
            get
            {
                if ((this.ocx == null))
                {
                    // The exception names the member and whether it was a get, set or method call;
                    // every wrapped member below reports an unattached control the same way.
                    throw new AxHost.InvalidActiveXStateException("FolderStart", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FolderStart;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FolderStart", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FolderStart = value;
            }
        }
        
        [DispIdAttribute(1073938435)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SupportStream
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SupportStream", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SupportStream;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SupportStream", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SupportStream = value;
            }
        }
        
        public virtual void resetControl()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("resetControl", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.resetControl();
        }
        
        /// <summary>
        /// The string goes by reference, so any value the control writes back to f replaces the
        /// caller's variable once the call returns.
        /// </summary>
        public virtual void SeekF(ref string f)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SeekF", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SeekF(ref f);
        }
        
        public virtual void EnumStreams(ref string fileNameS)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("EnumStreams", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.EnumStreams(ref fileNameS);
        }
        
        /// <summary>
        /// AxHost calls this after AttachInterfaces, so ocx should already be set. Any failure is
        /// caught and discarded, including a null ocx or an interface the sink cannot connect to.
        /// That leaves cookie null and the control without an event connection, instead of throwing
        /// out of control creation.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxUserControl1EventMulticaster(this);
                // ConnectionPointCookie connects the sink to the control's connection point for
                // the __UserControl1 source interface; the sink object has to implement that
                // interface for the connection to succeed.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ADSScanner.__UserControl1));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this when tearing the control down. If CreateSink had failed, cookie is
        /// null and the resulting NullReferenceException is caught here, so teardown goes on.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object, and the cast asks it for the
                // _UserControl1 interface. If the cast throws, the exception is dropped and ocx
                // keeps its previous value.
                this.ocx = ((ADSScanner._UserControl1)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
    }
    
    /// <summary>
    /// Wrapper class for the ActiveX control ADSScanner._FTPDownload
    /// </summary>
    [AxHost.ClsidAttribute("{a7da0091-54bd-4802-a5db-11aa3f5cb242}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEvent("TraceMesaj")]
    public class AxFTPDownload : AxHost
    {
        /// <summary>
        /// Same role as in AxUserControl1: set in AttachInterfaces and checked by every member
        /// before it forwards to the control.
        /// </summary>
        private ADSScanner._FTPDownload ocx = null;
        private AxFTPDownloadEventMulticaster eventMulticaster;
        private ConnectionPointCookie cookie;
        
        /// <summary>
        /// Raised only through RaiseOnTransferByt below; it is null while no handler is attached.
        /// </summary>
        public event __FTPDownload_TransferBytEventHandler TransferByt;
        
        public event __FTPDownload_ProgressAdvEventHandler ProgressAdv;
        
        public event __FTPDownload_TraceMesajEventHandler TraceMesaj;
        
        /// <summary>
        /// As in AxUserControl1, this CLSID string must match the ClsidAttribute on the class.
        /// </summary>
        public AxFTPDownload() : 
                base("a7da0091-54bd-4802-a5db-11aa3f5cb242")
        {
        }
        
        [DispIdAttribute(1073938440)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ConnectedTo
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ConnectedTo", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ConnectedTo;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ConnectedTo", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ConnectedTo = value;
            }
        }
        
        [DispIdAttribute(1073938441)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool SConnected
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SConnected", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SConnected;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SConnected", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SConnected = value;
            }
        }
        
        [DispIdAttribute(1073938442)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int TxtTotalBytesQueued
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TxtTotalBytesQueued", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.TxtTotalBytesQueued;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("TxtTotalBytesQueued", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.TxtTotalBytesQueued = value;
            }
        }
        
        /// <summary>
        /// Browsable(false) keeps this property out of the designer's Properties window; get and
        /// set pass the control's cFTP object straight through.
        /// </summary>
        [BrowsableAttribute(false)]
        [DispIdAttribute(1073938443)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ADSScanner.cFTP mFTP
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("mFTP", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.mFTP;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("mFTP", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.mFTP = value;
            }
        }
        
        public virtual void Removeall()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Removeall", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Removeall();
        }
        
        public virtual void RemoveItem()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RemoveItem", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RemoveItem();
        }
        
        /// <summary>
        /// No conversion happens on the managed side: the float is handed to the control and its
        /// string is returned as is.
        /// </summary>
        public virtual string ConvertTime(float theTime)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("ConvertTime", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.ConvertTime(theTime);
        }
        
        public virtual void Disconnect()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Disconnect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Disconnect();
        }
        
        /// <summary>
        /// All four strings go by reference and in this order, so any value the control assigns to
        /// one of them is visible in the caller's variable afterwards.
        /// </summary>
        public virtual void Connect(ref string txtServer2, ref string txtPort2, ref string txtUser2, ref string txtPass2)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Connect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Connect(ref txtServer2, ref txtPort2, ref txtUser2, ref txtPass2);
        }
        
        public virtual string DepleteChr(ref string chars, [System.Runtime.InteropServices.OptionalAttribute()] ref string replaceChr)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DepleteChr", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Both strings go by reference, and the control's return value comes back unchanged.
            return this.ocx.DepleteChr(ref chars, ref replaceChr);
        }
        
        public virtual void download()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("download", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.download();
        }
        
        /// <summary>
        /// Both counts go by reference, so any values the control writes to them come back in the
        /// caller's variables.
        /// </summary>
        public virtual void mFTP_FileTransferProgress(ref int lCurrentBytes, ref int lTotalBytes)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("mFTP_FileTransferProgress", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.mFTP_FileTransferProgress(ref lCurrentBytes, ref lTotalBytes);
        }
        
        public virtual void UploadFileToQueue()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UploadFileToQueue", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UploadFileToQueue();
        }
        
        /// <summary>
        /// Both flags go by reference, so the control may change them and the caller sees the
        /// result.
        /// </summary>
        public virtual void UploadFile(ref bool activeMode, ref bool binar)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UploadFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UploadFile(ref activeMode, ref binar);
        }
        
        public virtual void AbortTransfer()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("AbortTransfer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.AbortTransfer();
        }
        
        public virtual void RenameFile(ref string sNewName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RenameFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RenameFile(ref sNewName);
        }
        
        /// <summary>
        /// Exposes the control's own Refresh under another name, leaving the Control.Refresh
        /// inherited through AxHost, which repaints the host window, as it is.
        /// </summary>
        public virtual void CtlRefresh()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Refresh();
        }
        
        public virtual void MakeDirectory(ref string sName)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("MakeDirectory", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.MakeDirectory(ref sName);
        }
        
        public virtual void DeleteRemoteFile()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("DeleteRemoteFile", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.DeleteRemoteFile();
        }
        
        public virtual void UpOneLevel()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("UpOneLevel", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.UpOneLevel();
        }
        
        public virtual void RefreshDirectoryListing()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("RefreshDirectoryListing", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.RefreshDirectoryListing();
        }
        
        /// <summary>
        /// Same pattern as AxUserControl1.CreateSink: failures are discarded and leave cookie null.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxFTPDownloadEventMulticaster(this);
                // The sink is built with a reference to this wrapper and is connected on the
                // control's __FTPDownload source interface.
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ADSScanner.__FTPDownload));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// A null cookie from a failed CreateSink makes Disconnect throw, and the catch lets
        /// teardown continue.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        protected override void AttachInterfaces()
        {
            try
            {
                // A failed cast is discarded and ocx keeps its previous value.
                this.ocx = ((ADSScanner._FTPDownload)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Internal, so only code in this assembly can raise the event. The null check skips the
        /// call when no handler is attached, because invoking a null delegate throws
        /// NullReferenceException. Handlers run synchronously on the calling thread, in
        /// subscription order, and receive the sender unchanged.
        /// </summary>
        internal void RaiseOnTransferByt(object sender, __FTPDownload_TransferBytEvent e)
        {
            if ((this.TransferByt != null))
            {
                this.TransferByt(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern as RaiseOnTransferByt, for ProgressAdv.
        /// </summary>
        internal void RaiseOnProgressAdv(object sender, __FTPDownload_ProgressAdvEvent e)
        {
            if ((this.ProgressAdv != null))
            {
                this.ProgressAdv(sender, e);
            }
        }
        
        /// <summary>
        /// Same pattern as RaiseOnTransferByt, for TraceMesaj.
        /// </summary>
        internal void RaiseOnTraceMesaj(object sender, __FTPDownload_TraceMesajEvent e)
        {
            if ((this.TraceMesaj != null))
            {
                this.TraceMesaj(sender, e);
            }
        }
    }
    
    /// <summary>
    /// Event data for TransferByt: the two integers the event carries, kept as public fields that
    /// handlers read and can also overwrite.
    /// </summary>
    public class __FTPDownload_TransferBytEvent
    {
        
        public int nbytes;
        
        public int tBytes;
        
        /// <summary>
        /// The fields are set once here in parameter order; nothing in this class checks or adjusts
        /// the values.
        /// </summary>
        public __FTPDownload_TransferBytEvent(int nbytes, int tBytes)
        {
            this.nbytes = nbytes;
            this.tBytes = tBytes;
        }
    }
    
    /// <summary>
    /// Represents the method that will handle the <see cref="AxFTPDownload.TransferByt">TransferByt</see> event of a <see cref="AxFTPDownload">AxFTPDownload</see>.
    /// </summary>
    public delegate void __FTPDownload_TransferBytEventHandler(object sender, __FTPDownload_TransferBytEvent e);
    
    /// <summary>
    /// Event data for ProgressAdv, holding a single short as a public field set by the constructor.
    /// </summary>
    public class __FTPDownload_ProgressAdvEvent
    {
        
        public short u;
        
        public __FTPDownload_ProgressAdvEvent(short u)
        {
            this.u = u;
        }
    }
    
    /// <summary>
    /// Represents the method that will handle the <see cref="AxFTPDownload.ProgressAdv">ProgressAdv</see> event of a <see cref="AxFTPDownload">AxFTPDownload</see>.
    /// </summary>
    public delegate void __FTPDownload_ProgressAdvEventHandler(object sender, __FTPDownload_ProgressAdvEvent e);
    
    /// <summary>
    /// Event data for TraceMesaj, holding a single string as a public field set by the constructor;
    /// it may be null if the raiser passes null.
    /// </summary>
    public class __FTPDownload_TraceMesajEvent
    {
        
        public string ms;
        
        public __FTPDownload_TraceMesajEvent(string ms)
        {
            this.ms = ms;
        }
    }
    
    /// <summary>
    /// Represents the method that will handle the <see cref="AxFTPDownload.TraceMesaj">TraceMesaj</see> event of a <see cref="AxFTPDownload">AxFTPDownload</see>.
    /// </summary>
    public delegate void __FTPDownload_TraceMesajEventHandler(object sender, __FTPDownload_TraceMesajEvent e);
}
#pragma warning restore 1591
