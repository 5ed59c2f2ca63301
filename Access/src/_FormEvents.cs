/*
 * Declares the managed side of a COM event interface for forms: hidden, non-COM-visible delegate
 * types that describe handler signatures, and the ComImport interface _FormEvents, whose methods
 * the COM side calls to raise events. A sink class implementing _FormEvents receives each event as
 * a method call, and the delegates give matching signatures for exposing those calls as .NET
 * events. Parameters declared out or [In, Out] ref carry values back to the caller, which is how a
 * handler cancels an action or changes key, mouse or status values. No state is kept here; binding
 * depends only on the GUID, the interface type and the order in which methods are declared.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace Access
{
    /// <summary>
    /// TypeLibType 16 is TypeLibTypeFlags.FHidden, and ComVisible(false) keeps the delegate out of
    /// COM type information; every delegate below carries both attributes, so these handler types
    /// serve managed code only.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_ActivateEventHandler();

    /// <summary>
    /// The ADODB connection arrives by reference as a COM interface pointer, but the parameter is
    /// marked [In] only, so a handler that assigns a different object to it should not expect the
    /// caller to see that object.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterBeginTransactionEventHandler([In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterCommitTransactionEventHandler([In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);

    /// <summary>
    /// Status is [In, Out] ref, so the handler reads the caller's value and whatever it stores is
    /// marshaled back when it returns.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterDelConfirmEventHandler([In, Out] ref short Status);

    /// <summary>
    /// Marshaled as IDispatch, the draw object has no static type here, so its members are reached
    /// through late binding such as dynamic or reflection.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterFinalRenderEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterInsertEventHandler();

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterLayoutEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterRenderEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject, [In, MarshalAs(UnmanagedType.IDispatch)] object chartObject);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_AfterUpdateEventHandler();

    /// <summary>
    /// C# requires a handler to assign the out Cancel on every path before returning, even when it
    /// does not mean to cancel; ApplyType is both readable and writable.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_ApplyFilterEventHandler(out short Cancel, [In, Out] ref short ApplyType);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeBeginTransactionEventHandler(out short Cancel, [In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeCommitTransactionEventHandler(out short Cancel, [In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);

    /// <summary>
    /// Both Cancel and Response are out, so each handler must assign both before returning, even if
    /// it only cares about one.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeDelConfirmEventHandler(out short Cancel, out short Response);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeInsertEventHandler(out short Cancel);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeQueryEventHandler();

    /// <summary>
    /// Here Cancel is an IDispatch object passed in rather than an out short, so a handler signals
    /// cancellation through that object's members, not by assigning the parameter.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeRenderEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject, [In, MarshalAs(UnmanagedType.IDispatch)] object chartObject, [In, MarshalAs(UnmanagedType.IDispatch)] object Cancel);

    /// <summary>
    /// ScreenTipText is an object rather than a string and is passed in only, so any change to the
    /// tip text has to go through the object's own members.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeScreenTipEventHandler([In, MarshalAs(UnmanagedType.IDispatch)] object ScreenTipText, [In, MarshalAs(UnmanagedType.IDispatch)] object SourceObject);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeforeUpdateEventHandler(out short Cancel);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_BeginBatchEditEventHandler(out short Cancel);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_ClickEventHandler();

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CloseEventHandler();

    /// <summary>
    /// UnmanagedType.Struct on an object parameter marshals it as a VARIANT, so Command can arrive
    /// as whatever boxed value the VARIANT holds, for example an int or a string.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CommandBeforeExecuteEventHandler([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Cancel);

    /// <summary>
    /// Checked is an in-only IDispatch object, so a handler reports its answer through the object
    /// rather than through a return value or by reassigning the parameter.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CommandCheckedEventHandler([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Checked);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CommandEnabledEventHandler([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Enabled);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CommandExecuteEventHandler([In, MarshalAs(UnmanagedType.Struct)] object Command);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_CurrentEventHandler();

    /// <summary>
    /// Reason is passed by value, so a handler's changes to it never reach the caller.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DataChangeEventHandler([In] int Reason);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DataSetChangeEventHandler();

    /// <summary>
    /// As with every out Cancel in this file, the handler must assign a value before it returns.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DblClickEventHandler(out short Cancel);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DeactivateEventHandler();

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DeleteEventHandler(out short Cancel);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_DirtyEventHandler(out short Cancel);

    /// <summary>
    /// DataErr is read and writable because it is [In, Out] ref, while Response is out and must be
    /// assigned by the handler.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_ErrorEventHandler([In, Out] ref short DataErr, out short Response);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_FilterEventHandler(out short Cancel, [In, Out] ref short FilterType);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_GotFocusEventHandler();

    /// <summary>
    /// KeyCode and Shift are both [In, Out] ref, so any value a handler writes to either is passed
    /// back to the caller.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_KeyDownEventHandler([In, Out] ref short KeyCode, [In, Out] ref short Shift);

    /// <summary>
    /// KeyAscii is [In, Out] ref; a value the handler stores replaces the caller's value once the
    /// call returns.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_KeyPressEventHandler([In, Out] ref short KeyAscii);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_KeyUpEventHandler([In, Out] ref short KeyCode, [In, Out] ref short Shift);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_LoadEventHandler();

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_LostFocusEventHandler();

    /// <summary>
    /// Button and Shift are shorts and X and Y are floats, all [In, Out] ref, so all four can be
    /// changed by the handler and marshaled back.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_MouseDownEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_MouseMoveEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_MouseUpEventHandler([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);

    /// <summary>
    /// Page and Count are passed by value, so this handler cannot send anything back to the caller.
    /// </summary>
    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_MouseWheelEventHandler([In] bool Page, [In] int Count);

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_OnConnectEventHandler();

    [TypeLibType((short)16), ComVisible(false)]
    public delegate void _FormEvents_OnDisconnectEventHandler();


    /// <summary>
    /// The GUID has to match the interface ID the COM side uses. InterfaceType 1 is
    /// ComInterfaceType.InterfaceIsIUnknown, so calls bind to vtable slots in declaration order
    /// after IUnknown's three methods. Inserting, removing or reordering a method shifts every
    /// later slot, and the COM side would then invoke the wrong member.
    /// </summary>
    [Guid("331FDCFB-CF31-11CD-8701-00AA003F0F07"), ComImport, TypeLibType((short)16), InterfaceType((short)1)]
    public interface _FormEvents
    {
        /// <summary>
        /// Each method carries InternalCall and has no body; the declarations fix slot positions
        /// and signatures, and a sink class supplies the behavior.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Load();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Current();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeInsert(out short Cancel);

        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterInsert();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeUpdate(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterUpdate();
        /// <summary>
        /// The handler must assign Cancel before returning.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Delete(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeDelConfirm(out short Cancel, out short Response);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterDelConfirm([In, Out] ref short Status);
        /// <summary>
        /// Open takes only an out Cancel, so a handler must assign it on every path.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Open(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Resize();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Unload(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Close();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Activate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Deactivate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GotFocus();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void LostFocus();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Click();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DblClick(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MouseDown([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MouseMove([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MouseUp([In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float X, [In, Out] ref float Y);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void KeyDown([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void KeyPress([In, Out] ref short KeyAscii);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void KeyUp([In, Out] ref short KeyCode, [In, Out] ref short Shift);
        /// <summary>
        /// Same shape as the Error delegate: DataErr is both read and written, while Response is
        /// output only.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Error([In, Out] ref short DataErr, out short Response);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Timer();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Filter(out short Cancel, [In, Out] ref short FilterType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ApplyFilter(out short Cancel, [In, Out] ref short ApplyType);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Dirty(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Undo(out short Cancel);
        /// <summary>
        /// TypeLibFunc 64 is TypeLibFuncFlags.FHidden; it marks this method and the seven that
        /// follow, through RollbackTransaction, as hidden, yet each still occupies a vtable slot
        /// and keeps its position in the order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void RecordExit(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void BeginBatchEdit(out short Cancel);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void UndoBatchEdit(out short Cancel);
        /// <summary>
        /// Cancel is out, while the connection is an in-only interface reference passed by ref, as
        /// in the matching delegate.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void BeforeBeginTransaction(out short Cancel, [In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void AfterBeginTransaction([In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void BeforeCommitTransaction(out short Cancel, [In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void AfterCommitTransaction([In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);
        /// <summary>
        /// Unlike the before-begin and before-commit methods, this one has no Cancel parameter, so
        /// a handler cannot stop the rollback through this signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short)64)]
        void RollbackTransaction([In, MarshalAs(UnmanagedType.Interface)] ref ADODB.Connection Connection);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnConnect();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void OnDisconnect();
        /// <summary>
        /// Reason is an int passed by value, as in ViewChange and DataChange below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PivotTableChange([In] int Reason);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Query();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeQuery();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SelectionChange();
        /// <summary>
        /// Command is marshaled as a VARIANT and Cancel as an in-only IDispatch object, so any
        /// cancellation goes through that object's members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandBeforeExecute([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandChecked([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Checked);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandEnabled([In, MarshalAs(UnmanagedType.Struct)] object Command, [In, MarshalAs(UnmanagedType.IDispatch)] object Enabled);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void CommandExecute([In, MarshalAs(UnmanagedType.Struct)] object Command);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DataSetChange();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeScreenTip([In, MarshalAs(UnmanagedType.IDispatch)] object ScreenTipText, [In, MarshalAs(UnmanagedType.IDispatch)] object SourceObject);
        /// <summary>
        /// All three arguments are IDispatch objects passed in; Cancel is an object here, not an
        /// out short as in the earlier form methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void BeforeRender([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject, [In, MarshalAs(UnmanagedType.IDispatch)] object chartObject, [In, MarshalAs(UnmanagedType.IDispatch)] object Cancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterRender([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject, [In, MarshalAs(UnmanagedType.IDispatch)] object chartObject);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterFinalRender([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AfterLayout([In, MarshalAs(UnmanagedType.IDispatch)] object drawObject);
        /// <summary>
        /// MouseWheel passes Page and Count by value, unlike the mouse button methods above, whose
        /// arguments are all [In, Out] ref.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MouseWheel([In] bool Page, [In] int Count);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ViewChange([In] int Reason);
        /// <summary>
        /// DataChange is the last declared method, so it occupies the final vtable slot of the
        /// interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DataChange([In] int Reason);
    }
}
