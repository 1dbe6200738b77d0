/*
 * Declares the dispatch event interface of a RefEdit control and a matching delegate type for each
 * of its twelve events. A COM source raises an event by calling IDispatch on a sink with that
 * event's DispId, and the runtime routes the call to the RefEvents method carrying the same
 * DispId. The ids, not the method names or their order, decide which method a call reaches. Each
 * delegate repeats its method's parameters and marshaling attributes, so a handler of that type
 * accepts the same arguments. Parameters marked In, Out are by reference, so values a handler
 * writes go back to the caller.
 */
namespace RefEdit
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using stdole;
    using Microsoft.Vbe.Interop.Forms;

    /// <summary>
    /// Implement this interface to receive events from a COM component.
    /// </summary>
    [ComImport, Guid("8BD21D12-EC42-11CE-9E0D-00AA006002F3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface RefEvents
    {
        /// <summary>
        /// Cancel and Effect are written back after the call returns, so a handler can veto or
        /// change the drag. x and y are floats in container coordinates, as the OLE_XPOS_CONTAINER
        /// and OLE_YPOS_CONTAINER aliases state.
        /// </summary>
        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void BeforeDragOver([In, Out] ref bool Cancel, [In, MarshalAs(UnmanagedType.Interface)] DataObject Data, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y, [In] fmDragState DragState, [In, Out] ref fmDropEffect Effect, [In] short Shift);

        /// <summary>
        /// Uses the same by-reference Cancel and Effect pattern as BeforeDragOver, but takes an
        /// fmAction where BeforeDragOver takes a DragState, and the parameter order differs.
        /// </summary>
        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void BeforeDropOrPaste([In, Out] ref bool Cancel, [In] fmAction Action, [In, MarshalAs(UnmanagedType.Interface)] DataObject Data, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y, [In, Out] ref fmDropEffect Effect, [In] short Shift);

        [DispId(2)]
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall)]
        void Change();

        /// <summary>
        /// The negative ids from -601 to -608 are the standard OLE stock event DispIds, so changing
        /// one stops that event from being matched.
        /// </summary>
        [DispId(-601)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void DblClick([In, Out] ref bool Cancel);

        [DispId(2002)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void DropButtonClick();

        /// <summary>
        /// Description and CancelDisplay are the only by-reference parameters, so a handler can
        /// return only these two values to the control.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall), DispId(-608)]
        void Error([In] short Number, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Description, [In] int SCode, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string HelpFile, [In] int HelpContext, [In, Out] ref bool CancelDisplay);

        /// <summary>
        /// KeyCode is by reference, so a value the handler assigns replaces the one the control
        /// passed in.
        /// </summary>
        [DispId(-602)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void KeyDown([In, Out] ref short KeyCode, [In] short Shift);

        /// <summary>
        /// KeyAscii is the only parameter and is also returned by reference.
        /// </summary>
        [PreserveSig, DispId(-603), MethodImpl(MethodImplOptions.InternalCall)]
        void KeyPress([In, Out] ref short KeyAscii);

        [PreserveSig, DispId(-604), MethodImpl(MethodImplOptions.InternalCall)]
        void KeyUp([In, Out] ref short KeyCode, [In] short Shift);

        /// <summary>
        /// MouseDown, MouseMove and MouseUp share one by-value signature, so these handlers cannot
        /// pass anything back.
        /// </summary>
        [DispId(-605)]
        [MethodImpl(MethodImplOptions.InternalCall), PreserveSig]
        void MouseDown([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);

        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall), DispId(-606)]
        void MouseMove([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);

        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall), DispId(-607)]
        void MouseUp([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);
    }

    /// <summary>
    /// ComVisible(false) keeps the delegates out of the COM type information. Each delegate's
    /// parameter list, including its ref modifiers, must match the RefEvents method of the same
    /// name.
    /// </summary>
    [ComVisible(false)]
    public delegate void RefEvents_BeforeDragOverEventHandler([In, Out] ref bool Cancel, [In, MarshalAs(UnmanagedType.Interface)] DataObject Data, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y, [In] fmDragState DragState, [In, Out] ref fmDropEffect Effect, [In] short Shift);

    [ComVisible(false)]
    public delegate void RefEvents_BeforeDropOrPasteEventHandler([In, Out] ref bool Cancel, [In] fmAction Action, [In, MarshalAs(UnmanagedType.Interface)] DataObject Data, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y, [In, Out] ref fmDropEffect Effect, [In] short Shift);

    [ComVisible(false)]
    public delegate void RefEvents_ChangeEventHandler();

    [ComVisible(false)]
    public delegate void RefEvents_DblClickEventHandler([In, Out] ref bool Cancel);

    [ComVisible(false)]
    public delegate void RefEvents_DropButtonClickEventHandler();

    /// <summary>
    /// Marshals the three strings as BSTRs, as the Error method does, so a handler sees the same
    /// values the sink method receives.
    /// </summary>
    [ComVisible(false)]
    public delegate void RefEvents_ErrorEventHandler([In] short Number, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string Description, [In] int SCode, [In, MarshalAs(UnmanagedType.BStr)] string Source, [In, MarshalAs(UnmanagedType.BStr)] string HelpFile, [In] int HelpContext, [In, Out] ref bool CancelDisplay);

    [ComVisible(false)]
    public delegate void RefEvents_KeyDownEventHandler([In, Out] ref short KeyCode, [In] short Shift);

    [ComVisible(false)]
    public delegate void RefEvents_KeyPressEventHandler([In, Out] ref short KeyAscii);

    [ComVisible(false)]
    public delegate void RefEvents_KeyUpEventHandler([In, Out] ref short KeyCode, [In] short Shift);

    [ComVisible(false)]
    public delegate void RefEvents_MouseDownEventHandler([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);

    [ComVisible(false)]
    public delegate void RefEvents_MouseMoveEventHandler([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);

    /// <summary>
    /// This is the last delegate, and it repeats the MouseUp signature exactly.
    /// </summary>
    [ComVisible(false)]
    public delegate void RefEvents_MouseUpEventHandler([In] short Button, [In] short Shift, [In, ComAliasName("stdole.OLE_XPOS_CONTAINER")] float x, [In, ComAliasName("stdole.OLE_YPOS_CONTAINER")] float y);
}
