/*
 * Turns callbacks from a RefEdit control's RefEvents interface into .NET-style events on an
 * AxRefEdit wrapper. AxRefEditEventMulticaster receives each callback, packs its arguments into a
 * matching RefEvents_*Event object and hands it with the parent to one of the parent's Raise
 * methods. For callbacks with ref parameters, it copies chosen fields back from the event object
 * once that call returns, so changes made to the object go back to the caller. Callbacks with no
 * arguments use a plain System.EventArgs, and the delegate types at the end give handler
 * signatures for each argument class.
 */
namespace AxRefEdit
{


    //------------------------
    /// <summary>Event class for MouseUp</summary>
    public class RefEvents_MouseUpEvent
{
        /// <summary>
        /// The fields are public and writable, unlike typical EventArgs properties, but the
        /// multicaster reads nothing back from a mouse event, so changes here never reach the
        /// caller.
        /// </summary>
        public short button;
        public short shift;
        public float x;
        public float y;

        /// <summary>Construct new event</summary>
        public RefEvents_MouseUpEvent(short button, short shift, float x, float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    //------------------------
    /// <summary>Event class for MouseMove</summary>
    public class RefEvents_MouseMoveEvent
{
        /// <summary>
        /// Same layout as the MouseUp class; the multicaster only builds and passes it along, with
        /// no copy-back.
        /// </summary>
        public short button;
        public short shift;
        public float x;
        public float y;

        /// <summary>Construct new event</summary>
        public RefEvents_MouseMoveEvent(short button, short shift, float x, float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    //------------------------
    /// <summary>Event class for MouseDown</summary>
    public class RefEvents_MouseDownEvent
{
        /// <summary>
        /// Same layout as the MouseUp class; it is passed to RaiseOnMouseDownEvent and its fields
        /// are not read afterwards.
        /// </summary>
        public short button;
        public short shift;
        public float x;
        public float y;

        /// <summary>Construct new event</summary>
        public RefEvents_MouseDownEvent(short button, short shift, float x, float y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    //------------------------
    /// <summary>Event class for KeyUp</summary>
    public class RefEvents_KeyUpEvent
{
        /// <summary>
        /// keyCode is copied back to the caller's ref parameter after the raise call; shift is not.
        /// </summary>
        public short keyCode;
        public short shift;

        /// <summary>Construct new event</summary>
        public RefEvents_KeyUpEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    //------------------------
    /// <summary>Event class for KeyPress</summary>
    public class RefEvents_KeyPressEvent
{
        /// <summary>
        /// The only field, and it is copied back into the KeyPress ref parameter, so a value
        /// written here replaces the caller's keyAscii.
        /// </summary>
        public short keyAscii;

        /// <summary>Construct new event</summary>
        public RefEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }

    //------------------------
    /// <summary>Event class for KeyDown</summary>
    public class RefEvents_KeyDownEvent
{
        /// <summary>
        /// As with KeyUp, only keyCode flows back out through the ref parameter; shift is input
        /// only.
        /// </summary>
        public short keyCode;
        public short shift;

        /// <summary>Construct new event</summary>
        public RefEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }

    //------------------------
    /// <summary>Event class for Error</summary>
    public class RefEvents_ErrorEvent
{
        /// <summary>
        /// Of these seven fields, the multicaster copies back only description and cancelDisplay;
        /// changes to the others stay on this object.
        /// </summary>
        public short number;
        public string description;
        public int sCode;
        public string source;
        public string helpFile;
        public int helpContext;
        /// <summary>
        /// Starts as the value the caller passed and is written back to the caller's ref flag after
        /// the raise call.
        /// </summary>
        public bool cancelDisplay;

        /// <summary>Construct new event</summary>
        public RefEvents_ErrorEvent(short number, string description, int sCode, string source, string helpFile, int helpContext, bool cancelDisplay)
        {
            this.number = number;
            this.description = description;
            this.sCode = sCode;
            this.source = source;
            this.helpFile = helpFile;
            this.helpContext = helpContext;
            this.cancelDisplay = cancelDisplay;
        }
    }

    //------------------------
    /// <summary>Event class for DblClick</summary>
    public class RefEvents_DblClickEvent
{
        /// <summary>
        /// Copied back into the DblClick ref parameter, so a handler's value replaces the caller's
        /// flag.
        /// </summary>
        public bool cancel;

        /// <summary>Construct new event</summary>
        public RefEvents_DblClickEvent(bool cancel)
        {
            this.cancel = cancel;
        }
    }

    //------------------------
    /// <summary>Event class for BeforeDropOrPaste</summary>
    public class RefEvents_BeforeDropOrPasteEvent
{
        /// <summary>
        /// Only cancel and effect are copied back after the raise call; action, data, x, y and
        /// shift are input only.
        /// </summary>
        public bool cancel;
        public Microsoft.Vbe.Interop.Forms.fmAction action;
        public Microsoft.Vbe.Interop.Forms.DataObject data;
        public float x;
        public float y;
        public Microsoft.Vbe.Interop.Forms.fmDropEffect effect;
        public short shift;

        /// <summary>Construct new event</summary>
        public RefEvents_BeforeDropOrPasteEvent(bool cancel, Microsoft.Vbe.Interop.Forms.fmAction action, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, Microsoft.Vbe.Interop.Forms.fmDropEffect effect, short shift)
        {
            this.cancel = cancel;
            this.action = action;
            this.data = data;
            this.x = x;
            this.y = y;
            this.effect = effect;
            this.shift = shift;
        }
    }

    //------------------------
    /// <summary>Event class for BeforeDragOver</summary>
    public class RefEvents_BeforeDragOverEvent
{
        /// <summary>
        /// Only cancel and effect are copied back; data, x, y, dragState and shift are input only.
        /// </summary>
        public bool cancel;
        public Microsoft.Vbe.Interop.Forms.DataObject data;
        public float x;
        public float y;
        public Microsoft.Vbe.Interop.Forms.fmDragState dragState;
        public Microsoft.Vbe.Interop.Forms.fmDropEffect effect;
        public short shift;

        /// <summary>Construct new event</summary>
        public RefEvents_BeforeDragOverEvent(bool cancel, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, Microsoft.Vbe.Interop.Forms.fmDragState dragState, Microsoft.Vbe.Interop.Forms.fmDropEffect effect, short shift)
        {
            this.cancel = cancel;
            this.data = data;
            this.x = x;
            this.y = y;
            this.dragState = dragState;
            this.effect = effect;
            this.shift = shift;
        }
    }

    //------------------------
    public class AxRefEditEventMulticaster : RefEdit.RefEvents
    {
        /// <summary>
        /// The wrapper whose Raise methods receive every translated callback; it is set once in the
        /// constructor and is also passed as the sender.
        /// </summary>
        private AxRefEdit parent;

        /// <summary>
        /// No null check is made here, so a null parent leads to a failure on the first callback,
        /// not at construction.
        /// </summary>
        public AxRefEditEventMulticaster(AxRefEdit parent)
        {
            this.parent = parent;
        }

        //---------
        /// <summary>Delegate for handling MouseUp events from RefEdit control</summary>
        public virtual void MouseUp(short button, short shift, float x, float y)
        {
            // A new event object is made per callback, so state never carries over between calls.
            RefEvents_MouseUpEvent e = new RefEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }

        //---------
        /// <summary>Delegate for handling MouseMove events from RefEdit control</summary>
        public virtual void MouseMove(short button, short shift, float x, float y)
        {
            RefEvents_MouseMoveEvent e = new RefEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }

        //---------
        /// <summary>Delegate for handling MouseDown events from RefEdit control</summary>
        public virtual void MouseDown(short button, short shift, float x, float y)
        {
            RefEvents_MouseDownEvent e = new RefEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }

        //---------
        /// <summary>Delegate for handling KeyUp events from RefEdit control</summary>
        public virtual void KeyUp(ref short keyCode, short shift)
        {
            // The ref keyCode is copied into the event object by value, so a change made during
            // the raise call only shows up through the copy-back below.
            RefEvents_KeyUpEvent e = new RefEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent, e);
            // Must run after the raise call; for example, if the caller passes keyCode 65 and a
            // handler sets e.keyCode to 0 during RaiseOnKeyUpEvent, the caller's keyCode becomes
            // 0.
            keyCode = e.keyCode;
        }

        //---------
        /// <summary>Delegate for handling KeyPress events from RefEdit control</summary>
        public virtual void KeyPress(ref short keyAscii)
        {
            // Same pattern as KeyUp: wrap, raise, then copy the one ref value back.
            RefEvents_KeyPressEvent e = new RefEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
            // If the caller passes 97 and a handler writes 0 to e.keyAscii, the caller sees 0; if
            // nothing changes the field, 97 is written back unchanged.
            keyAscii = e.keyAscii;
        }

        //---------
        /// <summary>Delegate for handling KeyDown events from RefEdit control</summary>
        public virtual void KeyDown(ref short keyCode, short shift)
        {
            // Same wrap, raise and copy-back order as KeyUp, but sent to RaiseOnKeyDownEvent.
            RefEvents_KeyDownEvent e = new RefEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent, e);
            keyCode = e.keyCode;
        }

        //---------
        /// <summary>Delegate for handling Error events from RefEdit control</summary>
        public virtual void Error(short number, ref string description, int sCode, string source, string helpFile,
                          int helpContext, ref bool cancelDisplay)
        {
            // All seven arguments go into one object; only the two ref parameters are written back
            // afterwards.
            RefEvents_ErrorEvent e = new RefEvents_ErrorEvent(number, description, sCode, source, helpFile, helpContext, cancelDisplay);
            parent.RaiseOnError(parent, e);
            // description and cancelDisplay are the ref parameters, so these are the only two
            // values the caller sees changed; writes to number, source or the other fields are
            // ignored.
            description = e.description;
            cancelDisplay = e.cancelDisplay;
        }

        //---------
        /// <summary>Delegate for handling DropButtonClick events from RefEdit control</summary>
        public virtual void DropButtonClick()
        {
            // Change and DropButtonClick carry no arguments, so a new empty System.EventArgs is
            // passed and nothing is copied back.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnDropButtonClick(parent, e);
        }

        //---------
        /// <summary>Delegate for handling DblClick events from RefEdit control</summary>
        public virtual void DblClick(ref bool cancel)
        {
            // cancel is the only argument and it is both read and returned.
            RefEvents_DblClickEvent e = new RefEvents_DblClickEvent(cancel);
            parent.RaiseOnDblClick(parent, e);
            // Writing back after the raise call lets a handler that sets e.cancel change the
            // caller's flag.
            cancel = e.cancel;
        }

        //---------
        /// <summary>Delegate for handling Change events from RefEdit control</summary>
        public virtual void Change()
        {
            // Same as DropButtonClick: an argument-less callback, raised with an empty EventArgs.
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnChange(parent, e);
        }

        //---------
        /// <summary>Delegate for handling BeforeDropOrPaste events from RefEdit control</summary>
        public virtual void BeforeDropOrPaste(ref bool cancel, Microsoft.Vbe.Interop.Forms.fmAction action, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, ref Microsoft.Vbe.Interop.Forms.fmDropEffect effect, short shift)
        {
            // The ref effect value goes in alongside the input-only arguments; the same object
            // carries both in and out.
            RefEvents_BeforeDropOrPasteEvent e = new RefEvents_BeforeDropOrPasteEvent(cancel, action, data, x, y, effect, shift);
            parent.RaiseOnBeforeDropOrPaste(parent, e);
            // These two assignments match the two ref parameters; for example, a handler that sets
            // e.cancel to true and e.effect to another fmDropEffect value makes the caller see
            // both new values.
            cancel = e.cancel;
            effect = e.effect;
        }

        //---------
        /// <summary>Delegate for handling BeforeDragOver events from RefEdit control</summary>
        public virtual void BeforeDragOver(ref bool cancel, Microsoft.Vbe.Interop.Forms.DataObject data, float x, float y, Microsoft.Vbe.Interop.Forms.fmDragState dragState, ref Microsoft.Vbe.Interop.Forms.fmDropEffect effect, short shift)
        {
            // Mirrors BeforeDropOrPaste, with dragState in place of action, and goes to
            // RaiseOnBeforeDragOver.
            RefEvents_BeforeDragOverEvent e = new RefEvents_BeforeDragOverEvent(cancel, data, x, y, dragState, effect, shift);
            parent.RaiseOnBeforeDragOver(parent, e);
            // cancel and effect are the only fields copied back, matching the two ref parameters
            // of this callback.
            cancel = e.cancel;
            effect = e.effect;
        }
    }

    //------------------------
    /// <summary>Delegate for handling MouseUp events</summary>
    public delegate void RefEvents_MouseUpEventHandler(object sender,
                                    RefEvents_MouseUpEvent e);

    //------------------------
    /// <summary>Delegate for handling MouseMove events</summary>
    public delegate void RefEvents_MouseMoveEventHandler(object sender,
                                    RefEvents_MouseMoveEvent e);

    //------------------------
    /// <summary>Delegate for handling MouseDown events</summary>
    public delegate void RefEvents_MouseDownEventHandler(object sender,
                                    RefEvents_MouseDownEvent e);

    //------------------------
    /// <summary>Delegate for handling KeyUp events</summary>
    public delegate void RefEvents_KeyUpEventHandler(object sender,
                                    RefEvents_KeyUpEvent e);

    //------------------------
    /// <summary>Delegate for handling KeyPress events</summary>
    public delegate void RefEvents_KeyPressEventHandler(object sender,
                                    RefEvents_KeyPressEvent e);

    //------------------------
    /// <summary>Delegate for handling KeyDown events</summary>
    public delegate void RefEvents_KeyDownEventHandler(object sender,
                                    RefEvents_KeyDownEvent e);

    //------------------------
    /// <summary>Delegate for handling Error events</summary>
    public delegate void RefEvents_ErrorEventHandler(object sender,
                                    RefEvents_ErrorEvent e);

    //------------------------
    /// <summary>Delegate for handling DblClick events</summary>
    public delegate void RefEvents_DblClickEventHandler(object sender,
                                    RefEvents_DblClickEvent e);

    //------------------------
    /// <summary>Delegate for handling BeforeDropOrPaste events</summary>
    public delegate void RefEvents_BeforeDropOrPasteEventHandler(object sender,
                                    RefEvents_BeforeDropOrPasteEvent e);

    //------------------------
    /// <summary>Delegate for handling BeforeDragOver events</summary>
    public delegate void RefEvents_BeforeDragOverEventHandler(object sender,
                                    RefEvents_BeforeDragOverEvent e);
}
