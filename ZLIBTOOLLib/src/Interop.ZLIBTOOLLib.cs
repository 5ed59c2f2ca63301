/*
 * Declares COM interop bindings for a dispatch-based control that compresses and decompresses,
 * reports progress through an event interface, and takes a compression level from 0 to 9.
 * ZlibToolClass binds its extern methods to the control's members by DispId, and _DZlibTool
 * repeats the same DispIds, so the two must stay in step. Progress callbacks arrive through
 * _DZlibToolEvents, where the sink helper forwards each one to a managed delegate.
 */
namespace ZLIBTOOLLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DZlibToolEvents_SinkHelper : _DZlibToolEvents
    {
        /// <summary>
        /// Starts null, so a callback that arrives before a handler is attached is dropped.
        /// </summary>
        public _DZlibToolEvents_ProgressEventHandler m_ProgressDelegate;
        public int m_dwCookie;

        internal _DZlibToolEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ProgressDelegate = null;
        }

        /// <summary>
        /// Passes the percentage to the delegate unchanged and does nothing when no handler is set.
        /// </summary>
        public void Progress(short a)
        {
            if (this.m_ProgressDelegate != null)
            {
                this.m_ProgressDelegate(a);
            }
        }
    }

    /// <summary>
    /// ComSourceInterfaces names _DZlibToolEvents as the event source, which ties this class to the
    /// sink interface below.
    /// </summary>
    [ComImport, Guid("E88121A3-9FA9-11CF-9D9F-00AA003A3AA3"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComSourceInterfaces("ZLIBTOOLLib._DZlibToolEvents\0\0"), ClassInterface(ClassInterfaceType.None)]
    public class ZlibToolClass : _DZlibTool, ZlibTool, _DZlibToolEvents_Event
    {
        /// <summary>
        /// The runtime supplies these extern bodies and routes each call to the COM object, and
        /// PreserveSig returns the short result as it is.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short Compress();
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern short Decompress();
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Abort();
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("E88121A1-9FA9-11CF-9D9F-00AA003A3AA3"), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DZlibTool
    {
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short Compress();
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        short Decompress();
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Abort();
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    [ComImport, Guid("E88121A2-9FA9-11CF-9D9F-00AA003A3AA3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DZlibToolEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Progress(short percent_complete);
    }

    [ComVisible(false)]
    public delegate void _DZlibToolEvents_ProgressEventHandler(short percent_complete);

    /// <summary>
    /// Members are listed out of numeric order, with Standard at 6 and Fast at 3.
    /// </summary>
    public enum enumCompressionLevel
    {
        Fast = 3,
        Fastest = 1,
        Level2 = 2,
        Level4 = 4,
        Level5 = 5,
        Level7 = 7,
        Level8 = 8,
        Maximum = 9,
        None = 0,
        Standard = 6
    }
}
