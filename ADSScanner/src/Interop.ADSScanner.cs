/*
 * Declares the managed side of COM interop with controls described by a type library, plus their
 * events and shared constants. The two coclass wrappers hold only extern signatures: each call is
 * sent to the COM object named by the class GUID, and the member is picked by its DispId. Events
 * go the other way: each sink helper implements an event source interface and passes each callback
 * it defines to a delegate field when one is set. Each sink helper also has an m_dwCookie field
 * that starts at 0. The two enums name the integer states and error codes that cross this
 * boundary.
 */
namespace ADSScanner {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    
    
    /// <summary>
    ///The UserControl1Class coclass exposes the following interfaces:
    ///_UserControl1
    ///UserControl1
    ///__UserControl1_Event
    ///</summary>
    [ComImport]
    [ComSourceInterfaces("ADSScanner.__UserControl1\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("BDB53089-5BE1-4016-9A91-B5F9C6F16D4F")]
    public class UserControl1Class : _UserControl1, UserControl1, __UserControl1_Event {
        
        /// <summary>
        /// The method is extern with InternalCall on a ComImport class, so the runtime sends the
        /// call to the COM object. The string is marshalled as a BSTR in both directions, so the
        /// control may replace the caller's value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        public virtual extern void EnumStreams([In, Out, MarshalAs(UnmanagedType.BStr)] ref string FileNameS);
        
        /// <summary>
        /// Same two-way BSTR marshalling as EnumStreams, so read f again after the call rather than
        /// trusting the value passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        public virtual extern void SeekF([In, Out, MarshalAs(UnmanagedType.BStr)] ref string f);
        
        /// <summary>
        /// Takes no arguments and returns nothing, so any result shows only in the control's own
        /// state or through its events.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        public virtual extern void resetControl();
    }
    
    /// <summary>
    ///The FTPDownloadClass coclass exposes the following interfaces:
    ///_FTPDownload
    ///FTPDownload
    ///__FTPDownload_Event
    ///</summary>
    [ComImport]
    [ComSourceInterfaces("ADSScanner.__FTPDownload\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl)]
    [Guid("A7DA0091-54BD-4802-A5DB-11AA3F5CB242")]
    [ClassInterface(ClassInterfaceType.None)]
    public class FTPDownloadClass : _FTPDownload, FTPDownload, __FTPDownload_Event {
        
        /// <summary>
        /// Late-bound COM calls find members by these DispId numbers, so each one must match the
        /// control's type library. Changing a number would bind the call to a different member or
        /// to none.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        public virtual extern void RefreshDirectoryListing();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        public virtual extern void UpOneLevel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        public virtual extern void DeleteRemoteFile();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        public virtual extern void MakeDirectory([In, Out, MarshalAs(UnmanagedType.BStr)] ref string sName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void Refresh();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern void RenameFile([In, Out, MarshalAs(UnmanagedType.BStr)] ref string sNewName);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        public virtual extern void AbortTransfer();
        
        /// <summary>
        /// Both flags go by ref and are marked In and Out, so the control gets the caller's choices
        /// and may write new values back into the caller's variables.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        public virtual extern void UploadFile([In, Out] ref bool ActiveMode, [In, Out] ref bool Binar);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        public virtual extern void UploadFileToQueue();
        
        /// <summary>
        /// Both counts are 32-bit ints passed by ref, so byte totals above int.MaxValue cannot be
        /// shown through this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        public virtual extern void mFTP_FileTransferProgress([In, Out] ref int lCurrentBytes, [In, Out] ref int lTotalBytes);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        public virtual extern void download();
        
        /// <summary>
        /// The result comes back as a BSTR marshalled to a string. ReplaceChr is marked Optional
        /// for COM callers, and both strings are In/Out, so either may be changed on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809356)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DepleteChr([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Chars, [In, Out, Optional, MarshalAs(UnmanagedType.BStr)] ref string ReplaceChr);
        
        /// <summary>
        /// All four arguments are BSTRs passed by ref, the port included, so it must be given as
        /// text. The call is positional, so their order must stay as declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809358)]
        public virtual extern void Connect([In, Out, MarshalAs(UnmanagedType.BStr)] ref string TxtServer2, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string TxtPort2, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string TxtUser2, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string TxtPass2);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809359)]
        public virtual extern void Disconnect();
        
        /// <summary>
        /// The float goes in by value only. The text result is returned as a BSTR, and the caller
        /// never gets a changed argument back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809361)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ConvertTime([In] float TheTime);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809362)]
        public virtual extern void RemoveItem();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809363)]
        public virtual extern void Removeall();
    }
    
    /// <summary>
    ///__UserControl1_SinkHelper
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __UserControl1_SinkHelper : __UserControl1 {
        /// <summary>
        /// This sink declares no event methods, so no callback is forwarded. Only the cookie field
        /// exists, set to 0 by the constructor.
        /// </summary>
        public int m_dwCookie;

        internal __UserControl1_SinkHelper() {
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    ///__FTPDownload_SinkHelper
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __FTPDownload_SinkHelper : __FTPDownload {
        /// <summary>
        /// Each delegate field is public and null until a subscriber assigns it. The matching
        /// method checks for null first, so an event raised with no handler is dropped and does not
        /// throw.
        /// </summary>
        public __FTPDownload_TransferBytEventHandler m_TransferBytDelegate;
        public __FTPDownload_ProgressAdvEventHandler m_ProgressAdvDelegate;
        public __FTPDownload_TraceMesajEventHandler m_TraceMesajDelegate;
        public int m_dwCookie;
        
        /// <summary>
        /// Both ints are passed on by ref, so a handler that assigns a or b changes the values
        /// handed back to the event source.
        /// </summary>
        public void TransferByt(ref int a, ref int b) {
            if ((this.m_TransferBytDelegate != null)) {
                this.m_TransferBytDelegate(ref a, ref b);
            }
        }
        
        /// <summary>
        /// The 16-bit value is passed on by ref, so a handler's change reaches the caller too.
        /// </summary>
        public void ProgressAdv(ref short a) {
            if ((this.m_ProgressAdvDelegate != null)) {
                this.m_ProgressAdvDelegate(ref a);
            }
        }
        
        /// <summary>
        /// The string goes to the handler by ref, so the handler may replace it before control
        /// returns to the event source.
        /// </summary>
        public void TraceMesaj(ref string a) {
            if ((this.m_TraceMesajDelegate != null)) {
                this.m_TraceMesajDelegate(ref a);
            }
        }

        /// <summary>
        /// The constructor is internal, so only this assembly can create the sink. It starts with
        /// no handlers and a zero cookie.
        /// </summary>
        internal __FTPDownload_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_TransferBytDelegate = null;
            this.m_ProgressAdvDelegate = null;
            this.m_TraceMesajDelegate = null;
        }
    }
    
    /// <summary>
    ///__cFTP_SinkHelper
    ///</summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __cFTP_SinkHelper : __cFTP {
        /// <summary>
        /// Same pattern as the FTPDownload sink: public delegate fields that stay null until
        /// assigned, and a cookie that starts at 0.
        /// </summary>
        public __cFTP_FileTransferProgressEventHandler m_FileTransferProgressDelegate;
        public __cFTP_StateChangedEventHandler m_StateChangedDelegate;
        public int m_dwCookie;
        
        public void FileTransferProgress(ref int a, ref int b) {
            if ((this.m_FileTransferProgressDelegate != null)) {
                this.m_FileTransferProgressDelegate(ref a, ref b);
            }
        }
        
        /// <summary>
        /// The enum value is passed by ref. It is one of the FTP_CONNECTION_STATES members unless
        /// the source sends a number outside 0 to 10.
        /// </summary>
        public void StateChanged(ref FTP_CONNECTION_STATES a) {
            if ((this.m_StateChangedDelegate != null)) {
                this.m_StateChangedDelegate(ref a);
            }
        }

        internal __cFTP_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_FileTransferProgressDelegate = null;
            this.m_StateChangedDelegate = null;
        }
    }
    
    /// <summary>
    ///FTP_CONNECTION_STATES
    ///</summary>
    [Guid("24150307-6ED2-458E-8868-F76012B2D273")]
    public enum FTP_CONNECTION_STATES {
        /// <summary>
        /// Members are numbered 0 to 10 and StateChanged delivers them. The explicit numbers fix
        /// the values shared with the COM side, so any reordering must keep each number.
        /// </summary>
        FTP_CONNECTION_RESOLVING_HOST = 0,
        FTP_CONNECTION_HOST_RESOLVED = 1,
        FTP_CONNECTION_CONNECTED = 2,
        FTP_CONNECTION_AUTHENTICATION = 3,
        FTP_USER_LOGGED = 4,
        FTP_ESTABLISHING_DATA_CONNECTION = 5,
        FTP_DATA_CONNECTION_ESTABLISHED = 6,
        FTP_RETRIEVING_DIRECTORY_INFO = 7,
        FTP_DIRECTORY_INFO_COMPLETED = 8,
        FTP_TRANSFER_STARTING = 9,
        FTP_TRANSFER_COMLETED = 10,
    }
    
    /// <summary>
    ///FtpErrors
    ///</summary>
    [Guid("793A287A-6F38-4967-9C2D-838A7B665D21")]
    public enum FtpErrors {
        /// <summary>
        /// By prefix, codes 0 to 36 are WINSOCK entries, 37 to 57 are PROTOCOL entries and 58 to 59
        /// are USER entries.
        /// </summary>
        ERROR_FTP_WINSOCK_AddressInUse = 0,
        ERROR_FTP_WINSOCK_AddressNotAvailable = 1,
        ERROR_FTP_WINSOCK_AlreadyComplete = 2,
        ERROR_FTP_WINSOCK_AlreadyConnected = 3,
        ERROR_FTP_WINSOCK_BadState = 4,
        ERROR_FTP_WINSOCK_ConnectAborted = 5,
        ERROR_FTP_WINSOCK_ConnectionRefused = 6,
        ERROR_FTP_WINSOCK_ConnectionReset = 7,
        ERROR_FTP_WINSOCK_GetNotSupported = 8,
        ERROR_FTP_WINSOCK_HostNotFound = 9,
        ERROR_FTP_WINSOCK_HostNotFoundTryAgain = 10,
        ERROR_FTP_WINSOCK_InProgress = 11,
        ERROR_FTP_WINSOCK_InvalidArg = 12,
        ERROR_FTP_WINSOCK_InvalidArgument = 13,
        ERROR_FTP_WINSOCK_InvalidOp = 14,
        ERROR_FTP_WINSOCK_InvalidPropertyValue = 15,
        ERROR_FTP_WINSOCK_MsgTooBig = 16,
        ERROR_FTP_WINSOCK_NetReset = 17,
        ERROR_FTP_WINSOCK_NetworkSubsystemFailed = 18,
        ERROR_FTP_WINSOCK_NetworkUnreachable = 19,
        ERROR_FTP_WINSOCK_NoBufferSpace = 20,
        ERROR_FTP_WINSOCK_NoData = 21,
        ERROR_FTP_WINSOCK_NonRecoverableError = 22,
        ERROR_FTP_WINSOCK_NotConnected = 23,
        ERROR_FTP_WINSOCK_NotInitialized = 24,
        ERROR_FTP_WINSOCK_NotSocket = 25,
        ERROR_FTP_WINSOCK_OpCanceled = 26,
        ERROR_FTP_WINSOCK_OutOfMemory = 27,
        ERROR_FTP_WINSOCK_OutOfRange = 28,
        ERROR_FTP_WINSOCK_PortNotSupported = 29,
        ERROR_FTP_WINSOCK_SetNotSupported = 30,
        ERROR_FTP_WINSOCK_SocketShutdown = 31,
        /// <summary>
        /// Success is 32, not 0, and zero means AddressInUse. Test against this member instead of
        /// comparing a code with zero.
        /// </summary>
        ERROR_FTP_WINSOCK_Success = 32,
        ERROR_FTP_WINSOCK_Timedout = 33,
        ERROR_FTP_WINSOCK_Unsupported = 34,
        ERROR_FTP_WINSOCK_WouldBlock = 35,
        ERROR_FTP_WINSOCK_WrongProtocol = 36,
        /// <summary>
        /// From here to 57 the PROTOCOL names describe FTP reply conditions.
        /// </summary>
        ERROR_FTP_PROTOCOL_SERVICE_READY_IN_MINUTES = 37,
        ERROR_FTP_PROTOCOL_USER_NAME_OK_NEED_PASSWORD = 38,
        ERROR_FTP_PROTOCOL_NEED_ACCOUNT_FOR_LOGIN = 39,
        ERROR_FTP_PROTOCOL_REQUESTED_FILE_ACTION_PENDING_FURTHER_INFO = 40,
        ERROR_FTP_PROTOCOL_SERVICE_NOT_AVAILABLE_CLOSING_CONTROL_CONNECTION = 41,
        ERROR_FTP_PROTOCOL_CANNOT_OPEN_DATA_CONNECTION = 42,
        ERROR_FTP_PROTOCOL_CONNECTION_CLOSED_TRANSFER_ABORTED = 43,
        ERROR_FTP_PROTOCOL_REQUESTED_FILE_ACTION_NOT_TAKEN = 44,
        ERROR_FTP_PROTOCOL_REQUESTED_ACTION_ABORTED = 45,
        ERROR_FTP_PROTOCOL_REQUESTED_ACTION_NOT_TAKEN = 46,
        ERROR_FTP_PROTOCOL_SYNTAX_ERROR_COMMAND_UNRECOGNIZED = 47,
        ERROR_FTP_PROTOCOL_SYNTAX_ERROR_IN_PARAMETERS_OR_ARGUMENTS = 48,
        ERROR_FTP_PROTOCOL_COMMAND_NOT_IMPLEMENTED = 49,
        ERROR_FTP_PROTOCOL_BAD_SEQUENCE_OF_COMMANDS = 50,
        ERROR_FTP_PROTOCOL_COMMAND_NOT_IMPLEMENTED_FOR_THAT_PARAMETER = 51,
        ERROR_FTP_PROTOCOL_NOT_LOGGED_IN = 52,
        ERROR_FTP_PROTOCOL_NEED_ACCOUNT_FOR_STORING_FILES = 53,
        ERROR_FTP_PROTOCOL_REQUESTED_ACTION_NOT_TAKEN_FILE_UNAVAILABLE = 54,
        ERROR_FTP_PROTOCOL_REQUESTED_ACTION_ABORTED_PAGE_TYPE_UNKNOWN = 55,
        ERROR_FTP_PROTOCOL_REQUESTED_FILE_ACTION_ABORTED_EXCEEDED_STORAGE_ALLOCATION = 56,
        ERROR_FTP_PROTOCOL_REQUESTED_ACTION_NOT_TAKEN_FILE_NAME_NOT_ALLOWED = 57,
        /// <summary>
        /// The last two codes carry the USER prefix, not WINSOCK or PROTOCOL, and close the range
        /// at 59.
        /// </summary>
        ERROR_FTP_USER_TIMEOUT = 58,
        ERROR_FTP_USER_TRANSFER_IN_PROGRESS = 59,
    }
}
