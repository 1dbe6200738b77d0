// Stand-in for the MSForms type library interop (Microsoft.Vbe.Interop.Forms), which is not served here:
// only the interfaces and enums that Interop.RefEdit and AxInterop.RefEdit name.
namespace Microsoft.Vbe.Interop.Forms
{
    public interface DataObject { }
    public interface NewFont { }
    public enum fmAction { }
    public enum fmDropEffect { }
    public enum fmDragState { }
    public enum fmBackStyle { }
    public enum fmBorderStyle { }
    public enum fmDropButtonStyle { }
    public enum fmMousePointer { }
    public enum fmScrollBars { }
    public enum fmShowDropButtonWhen { }
    public enum fmSpecialEffect { }
    public enum fmTextAlign { }
    public enum fmIMEMode { }
    public enum fmEnterFieldBehavior { }
    public enum fmDragBehavior { }
    public enum fmDisplayStyle { }
    public enum fmLayoutEffect { }
    public enum fmZOrder { }
}
