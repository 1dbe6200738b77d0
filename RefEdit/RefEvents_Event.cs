namespace RefEdit
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The RefEvents source interface seen from .NET: RefEvents_EventProvider connects each
    /// handler to the control's RefEvents connection point.
    /// </summary>
    [ComEventInterface(typeof(RefEvents), typeof(RefEvents_EventProvider))]
    public interface RefEvents_Event
    {
        void add_MouseUp(RefEvents_MouseUpEventHandler handler);
        void remove_MouseUp(RefEvents_MouseUpEventHandler handler);
        void add_MouseMove(RefEvents_MouseMoveEventHandler handler);
        void remove_MouseMove(RefEvents_MouseMoveEventHandler handler);
        void add_MouseDown(RefEvents_MouseDownEventHandler handler);
        void remove_MouseDown(RefEvents_MouseDownEventHandler handler);
        void add_KeyUp(RefEvents_KeyUpEventHandler handler);
        void remove_KeyUp(RefEvents_KeyUpEventHandler handler);
        void add_KeyPress(RefEvents_KeyPressEventHandler handler);
        void remove_KeyPress(RefEvents_KeyPressEventHandler handler);
        void add_KeyDown(RefEvents_KeyDownEventHandler handler);
        void remove_KeyDown(RefEvents_KeyDownEventHandler handler);
        void add_Error(RefEvents_ErrorEventHandler handler);
        void remove_Error(RefEvents_ErrorEventHandler handler);
        void add_DropButtonClick(RefEvents_DropButtonClickEventHandler handler);
        void remove_DropButtonClick(RefEvents_DropButtonClickEventHandler handler);
        void add_DblClick(RefEvents_DblClickEventHandler handler);
        void remove_DblClick(RefEvents_DblClickEventHandler handler);
        void add_Change(RefEvents_ChangeEventHandler handler);
        void remove_Change(RefEvents_ChangeEventHandler handler);
        void add_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler);
        void remove_BeforeDropOrPaste(RefEvents_BeforeDropOrPasteEventHandler handler);
        void add_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler);
        void remove_BeforeDragOver(RefEvents_BeforeDragOverEventHandler handler);
    }
}
