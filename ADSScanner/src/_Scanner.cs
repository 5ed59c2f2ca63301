/*
 * Declares delegate types for COM events and sealed provider classes that connect those delegates
 * to a COM object's connection point. Each provider wraps the object passed to its constructor as
 * a connection-point container. The first handler registration calls Init, which looks up the
 * connection point by interface id and creates the helper list. Every add creates a sink helper,
 * advises it on the connection point, stores the returned cookie and the handler in it, and
 * appends it to the one list shared by all event kinds of that provider. A remove finds the first
 * helper holding an equal delegate and unadvises its cookie; once the last helper goes, it
 * releases the connection point so a later add starts over. All adds and removes lock on the
 * provider instance.
 */
#pragma warning disable 1591

namespace ADSScanner {
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Collections;


    /// <summary>
    /// The Guid attribute gives each delegate type a fixed identity for COM interop; the parameters
    /// mirror the event's signature as the COM source passes it.
    /// </summary>
    [GuidAttribute("C52FA30D-191E-4659-8A8A-1D1558EFAEFD")]
    public delegate void __UserControl1_AutoPlayStatusChangedEventHandler(int ID, short Port, int Status, int Param);

    [GuidAttribute("8D05C67E-6D5D-48ED-96E8-9B9692DB1402")]
    public delegate void __UserControl1_NewCDVolumeEventHandler(int ID, short Port, int VolumeSerial);

    [GuidAttribute("E653BE89-DD04-44A0-ACF5-9164361F0951")]
    public delegate void __UserControl1_EjectDynEventHandler(int ID, int Blocked);

    /// <summary>
    /// Holds the connection-point container, the connection point and the sink-helper list for the
    /// UserControl1 event source; the connection point stays null until Init runs.
    /// </summary>
    [GuidAttribute("AA7715CB-422E-4C8A-A9DC-BC3415A4D9D8"), TypeLibType(TypeLibTypeFlags.FHidden)]
    internal sealed class __UserControl1_EventProvider : __UserControl1_Event, IDisposable {

        /// <summary>
        /// Looks up the connection point for the event interface whose id is built from the 16-byte
        /// array, then starts an empty helper list.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint pCP = null;
            Guid iid = new Guid((new byte[16] {
                    168,0x77,0x15,0x86,0xbc,0xd4,1,0x4b,0xa1,0xa9,0x89,0x57,150,0x7c,0,0x37
                }));
            // If this call throws, m_ConnectionPoint stays null and the list is not created, so
            // the next add that finds a null connection point runs Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, 
                out pCP);
            m_ConnectionPoint = (UCOMIConnectionPoint)pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// The container must be a COM object implementing the connection-point container
        /// interface, or the cast throws InvalidCastException; no connection is made until Init.
        /// </summary>
        public __UserControl1_EventProvider(object pContainer) {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)pContainer;
        }


        /// <summary>
        /// Set once by the constructor and read only by Init.
        /// </summary>
        UCOMIConnectionPointContainer m_ConnectionPointContainer;
        ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        #region IDisposable

        /// <summary>
        /// Invokes object's non-public Finalize method on this instance through reflection, then
        /// SuppressFinalize keeps the garbage collector from finalizing it again.
        /// </summary>
        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }

        #endregion
    }

    /// <summary>
    /// Both values are int, so byte counts and file lengths above int.MaxValue cannot be carried by
    /// this event.
    /// </summary>
    [GuidAttribute("EC08FD72-04BD-4F75-BE8F-562B7824CD31")]
    public delegate void __FTPDownload_TransferBytEventHandler(int nBytesTransfered, int nFileLen);

    [GuidAttribute("2E703569-49A0-43A4-B894-08E38BA18828")]
    public delegate void __FTPDownload_ProgressAdvEventHandler(int nStartPos, int nFileLen);

    [GuidAttribute("E5168F51-00AB-4744-BB65-D7621C866650")]
    public delegate void __FTPDownload_TraceMesajEventHandler(string TraceMessage);

    /// <summary>
    /// Provider for the FTPDownload source's three events; helpers for TransferByt, ProgressAdv and
    /// TraceMesaj all share one list and one connection point.
    /// </summary>
    [GuidAttribute("363F539A-2022-43CB-8D06-D6E85FD51E07"), TypeLibType(TypeLibTypeFlags.FHidden)]
    internal sealed class __FTPDownload_EventProvider : __FTPDownload_Event, IDisposable {

        /// <summary>
        /// Same lookup as the other Init methods, using this source's interface id.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint pCP = null;
            Guid iid = new Guid((new byte[16] {
                    54,0x3f,0x53,0x9a,0x20,0x22,0xcb,0x43,0x8d,6,0xd6,0xe8,0x5f,0xd5,30,7
                }));
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, 
                out pCP);
            m_ConnectionPoint = (UCOMIConnectionPoint)pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call adds a new helper with its own Advise cookie even if the same handler is
        /// already registered, so adding one handler twice leaves two helpers and two removes are
        /// needed to drop both.
        /// </summary>
        public void add_TransferByt(__FTPDownload_TransferBytEventHandler hander) {
            bool lockTaken = false;
            try {
                // Monitor.Enter sets lockTaken only once the lock is held, so the finally block
                // exits the monitor only if it was entered.
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    this.Init();
                }
                __FTPDownload_SinkHelper helper = new __FTPDownload_SinkHelper();
                int cookie = 0;
                // Advise registers the helper with the COM source and returns the cookie that
                // Unadvise later needs; storing it on the helper lets a remove pass it back.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_TransferBytDelegate = hander;
                // The list keeps every helper reachable, which is what lets a remove find one by
                // its delegate.
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        public void remove_TransferByt(__FTPDownload_TransferBytEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                // count is read before any removal and covers helpers of all three events, so it
                // is the total size on entry.
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                // When the helper list that Init creates does not exist, count is zero and the loop is
                // skipped. If no helper holds an equal delegate, nothing changes.
                if (index < count) {
                    do {
                        // Each entry carries only the delegate of the event it was added for; the
                        // null check skips helpers belonging to the other events.
                        __FTPDownload_SinkHelper helper = (__FTPDownload_SinkHelper)m_aEventSinkHelpers[index];
                        // Delegate Equals compares target and method, so a handler created anew
                        // for the same method and object still matches; only the first match is
                        // removed.
                        if (helper.m_TransferBytDelegate != null && helper.m_TransferBytDelegate.Equals(hander)) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                            // count is the size before RemoveAt, so count <= 1 means the list is
                            // now empty. Example: with one TransferByt and one TraceMesaj helper,
                            // count is 2 and removing TransferByt keeps the connection point;
                            // removing TraceMesaj next sees count 1 and releases it. Afterwards
                            // both fields are null, so the next add runs Init again.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Leaving right after RemoveAt keeps the loop from reading shifted
                            // entries with an index and count that no longer fit the list.
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_TransferByt, storing the handler in the helper's ProgressAdv slot;
        /// duplicates likewise produce separate helpers.
        /// </summary>
        public void add_ProgressAdv(__FTPDownload_ProgressAdvEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    this.Init();
                }
                __FTPDownload_SinkHelper helper = new __FTPDownload_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ProgressAdvDelegate = hander;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only helpers whose ProgressAdv delegate is set; the connection point is released
        /// under the same count rule as in remove_TransferByt.
        /// </summary>
        public void remove_ProgressAdv(__FTPDownload_ProgressAdvEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count) {
                    do {
                        __FTPDownload_SinkHelper helper = (__FTPDownload_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_ProgressAdvDelegate != null && helper.m_ProgressAdvDelegate.Equals(hander)) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_TransferByt, storing the handler in the helper's TraceMesaj slot.
        /// </summary>
        public void add_TraceMesaj(__FTPDownload_TraceMesajEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    this.Init();
                }
                __FTPDownload_SinkHelper helper = new __FTPDownload_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_TraceMesajDelegate = hander;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only helpers whose TraceMesaj delegate is set; releasing still depends on the
        /// total helper count across all three events.
        /// </summary>
        public void remove_TraceMesaj(__FTPDownload_TraceMesajEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count) {
                    do {
                        __FTPDownload_SinkHelper helper = (__FTPDownload_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_TraceMesajDelegate != null && helper.m_TraceMesajDelegate.Equals(hander)) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException for an object that does not implement the container
        /// interface.
        /// </summary>
        public __FTPDownload_EventProvider(object pContainer) {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)pContainer;
        }


        /// <summary>
        /// m_ConnectionPointContainer is set once by the constructor; the list and connection point
        /// are null before the first add and become null again when any remove takes out the last
        /// helper.
        /// </summary>
        UCOMIConnectionPointContainer m_ConnectionPointContainer;
        ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        #region IDisposable

        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }

        #endregion
    }

    /// <summary>
    /// Byte count, file size and status arrive as ints exactly as the COM event passes them.
    /// </summary>
    [GuidAttribute("C3E87227-415E-4521-8689-5225AE914CE8")]
    public delegate void __cFTP_FileTransferProgressEventHandler(int BytesCnt, int FileSize, int Status);

    [GuidAttribute("0F8221D6-E7E0-4E2C-AF17-7837C0A64E17")]
    public delegate void __cFTP_StateChangedEventHandler(int State);

    /// <summary>
    /// Provider for the cFTP source's two events, FileTransferProgress and StateChanged, which
    /// share one helper list and one connection point.
    /// </summary>
    [GuidAttribute("9ECB13BF-6E50-B345-B055-BF776186CC04"), TypeLibType(TypeLibTypeFlags.FHidden)]
    internal sealed class __cFTP_EventProvider : __cFTP_Event, IDisposable {

        /// <summary>
        /// Same lookup as the other Init methods, using this source's interface id.
        /// </summary>
        private void Init() {
            UCOMIConnectionPoint pCP = null;
            Guid iid = new Guid((new byte[16] {
                    158,0xcb,0x13,0xbf,0x6e,80,0xb3,0x45,0xb0,0x55,0xbf,0x77,0x61,0x86,0xcc,4
                }));
            m_ConnectionPointContainer.FindConnectionPoint(ref iid, 
                out pCP);
            m_ConnectionPoint = (UCOMIConnectionPoint)pCP;
            m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Registers a __cFTP_SinkHelper with its own cookie; repeated adds of one handler each
        /// create a helper.
        /// </summary>
        public void add_FileTransferProgress(__cFTP_FileTransferProgressEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    this.Init();
                }
                __cFTP_SinkHelper helper = new __cFTP_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_FileTransferProgressDelegate = hander;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// count spans both event kinds, so removing a FileTransferProgress handler while a
        /// StateChanged helper remains keeps the connection point alive.
        /// </summary>
        public void remove_FileTransferProgress(__cFTP_FileTransferProgressEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count) {
                    do {
                        __cFTP_SinkHelper helper = (__cFTP_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_FileTransferProgressDelegate != null && helper.m_FileTransferProgressDelegate.Equals(hander)) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                            // When this was the only helper, ReleaseComObject drops the runtime
                            // wrapper's reference to the connection point and both fields are
                            // reset, so no stale list survives to the next add.
                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_FileTransferProgress, storing the handler in the helper's StateChanged
        /// slot.
        /// </summary>
        public void add_StateChanged(__cFTP_StateChangedEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                if (m_ConnectionPoint == null) {
                    this.Init();
                }
                __cFTP_SinkHelper helper = new __cFTP_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_StateChangedDelegate = hander;
                m_aEventSinkHelpers.Add(helper);
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches only helpers whose StateChanged delegate is set and removes at most one per
        /// call.
        /// </summary>
        public void remove_StateChanged(__cFTP_StateChangedEventHandler hander) {
            bool lockTaken = false;
            try {
                System.Threading.Monitor.Enter(this, ref lockTaken);
                int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count) {
                    do {
                        __cFTP_SinkHelper helper = (__cFTP_SinkHelper)m_aEventSinkHelpers[index];
                        if (helper.m_StateChangedDelegate != null && helper.m_StateChangedDelegate.Equals(hander)) {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);

                            if (count <= 1) {
                                Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                        index++;
                    }
                    while (index < count);
                }
            }
            finally {
                if (lockTaken) System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException for an object that does not implement the container
        /// interface; Init is deferred to the first add.
        /// </summary>
        public __cFTP_EventProvider(object pContainer) {
            m_ConnectionPointContainer = (UCOMIConnectionPointContainer)pContainer;
        }


        UCOMIConnectionPointContainer m_ConnectionPointContainer;
        ArrayList m_aEventSinkHelpers;
        UCOMIConnectionPoint m_ConnectionPoint;

        #region IDisposable

        public void Dispose() {
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }

        #endregion
    }
}
