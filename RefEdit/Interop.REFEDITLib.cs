/*
 * Receives the RefEvents callbacks of a COM event source and forwards each one to the delegate
 * field of the same event. A field left null turns its event into a no-op, so callers subscribe by
 * assigning only the delegates they need. The sink shares no state between events beyond these
 * public fields and the cookie integer. Arguments passed by reference travel both ways, letting a
 * handler's changes reach the event source.
 */
namespace RefEdit
{
    using System.Runtime.InteropServices;
    using Microsoft.Vbe.Interop.Forms;
    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the RefEvents interface this class implements,
    /// not a class interface built from its public members.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class RefEvents_SinkHelper : RefEvents
    {
        /// <summary>
        /// Each delegate may hold a combined chain of handlers, and all of them run on one
        /// callback. The fields are public so that code holding the sink can assign or combine
        /// handlers directly.
        /// </summary>
        public RefEvents_MouseUpEventHandler m_MouseUpDelegate;
        public RefEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public RefEvents_MouseDownEventHandler m_MouseDownDelegate;
        public RefEvents_KeyUpEventHandler m_KeyUpDelegate;
        public RefEvents_KeyPressEventHandler m_KeyPressDelegate;
        public RefEvents_KeyDownEventHandler m_KeyDownDelegate;
        public RefEvents_ErrorEventHandler m_ErrorDelegate;
        public RefEvents_DropButtonClickEventHandler m_DropButtonClickDelegate;
        public RefEvents_DblClickEventHandler m_DblClickDelegate;
        public RefEvents_ChangeEventHandler m_ChangeDelegate;
        public RefEvents_BeforeDropOrPasteEventHandler m_BeforeDropOrPasteDelegate;
        public RefEvents_BeforeDragOverEventHandler m_BeforeDragOverDelegate;
        /// <summary>
        /// Kept for whoever connects the sink; this class sets it to 0 and never reads it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Being internal, the constructor lets only this assembly create sinks. The explicit nulls
        /// and zero equal the field defaults, so the sink starts with no handlers.
        /// </summary>
        internal RefEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_ErrorDelegate = null;
            this.m_DropButtonClickDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ChangeDelegate = null;
            this.m_BeforeDropOrPasteDelegate = null;
            this.m_BeforeDragOverDelegate = null;
        }

        /// <summary>
        /// The cancel and effect values go by reference, so a handler's assignment reaches the drag
        /// source. With no handler, both return unchanged.
        /// </summary>
        public void BeforeDragOver(ref bool cancel, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, fmDragState dragState, ref fmDropEffect effect, short shift)
        {
            if (this.m_BeforeDragOverDelegate != null)
            {
                this.m_BeforeDragOverDelegate(ref cancel, data, x, y, dragState, ref effect, shift);
            }
        }

        public void BeforeDropOrPaste(ref bool cancel, fmAction action, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, ref fmDropEffect effect, short shift)
        {
            if (this.m_BeforeDropOrPasteDelegate != null)
            {
                this.m_BeforeDropOrPasteDelegate(ref cancel, action, data, x, y, ref effect, shift);
            }
        }

        public void Change()
        {
            if (this.m_ChangeDelegate != null)
            {
                this.m_ChangeDelegate();
            }
        }

        /// <summary>
        /// A handler can set cancel, and the new value flows back to the control.
        /// </summary>
        public void DblClick(ref bool cancel)
        {
            if (this.m_DblClickDelegate != null)
            {
                this.m_DblClickDelegate(ref cancel);
            }
        }

        public void DropButtonClick()
        {
            if (this.m_DropButtonClickDelegate != null)
            {
                this.m_DropButtonClickDelegate();
            }
        }

        /// <summary>
        /// Only description and cancelDisplay go by reference, so only those two can be changed by
        /// a handler. The other error details are passed in by value.
        /// </summary>
        public void Error(short number, ref string description, int scode, string source, string helpFile, int helpContext, ref bool cancelDisplay)
        {
            if (this.m_ErrorDelegate != null)
            {
                this.m_ErrorDelegate(number, ref description, scode, source, helpFile, helpContext, ref cancelDisplay);
            }
        }

        /// <summary>
        /// The key code goes by reference, so a handler can replace it before the control uses it.
        /// </summary>
        public void KeyDown(ref short keyCode, short shift)
        {
            if (this.m_KeyDownDelegate != null)
            {
                this.m_KeyDownDelegate(ref keyCode, shift);
            }
        }

        /// <summary>
        /// A handler may overwrite keyAscii, and the control sees the new character code.
        /// </summary>
        public void KeyPress(ref short keyAscii)
        {
            if (this.m_KeyPressDelegate != null)
            {
                this.m_KeyPressDelegate(ref keyAscii);
            }
        }

        public void KeyUp(ref short keyCode, short shift)
        {
            if (this.m_KeyUpDelegate != null)
            {
                this.m_KeyUpDelegate(ref keyCode, shift);
            }
        }

        /// <summary>
        /// The mouse events pass button, shift and position by value only, so handlers can observe
        /// them but send nothing back.
        /// </summary>
        public void MouseDown(short button, short shift, float x, float y)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(button, shift, x, y);
            }
        }

        public void MouseMove(short button, short shift, float x, float y)
        {
            if (this.m_MouseMoveDelegate != null)
            {
                this.m_MouseMoveDelegate(button, shift, x, y);
            }
        }

        public void MouseUp(short button, short shift, float x, float y)
        {
            if (this.m_MouseUpDelegate != null)
            {
                this.m_MouseUpDelegate(button, shift, x, y);
            }
        }
    }
}
