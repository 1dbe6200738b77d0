namespace RefEdit
{
    using Microsoft.Vbe.Interop.Forms;

    /// <summary>
    /// The RefEdit control's interface, with the members that the AxRefEdit wrapper calls on it.
    /// </summary>
    public interface IRefDummy
    {
        bool AutoSize { get; set; }
        bool AutoTab { get; set; }
        bool AutoWordSelect { get; set; }
        int BackColor { get; set; }
        fmBackStyle BackStyle { get; set; }
        int BorderColor { get; set; }
        fmBorderStyle BorderStyle { get; set; }
        bool BordersSuppress { get; set; }
        bool CanPaste { get; }
        int CurLine { get; set; }
        int CurTargetX { get; }
        int CurTargetY { get; }
        int CurX { get; set; }
        int CurY { get; set; }
        fmDropButtonStyle DropButtonStyle { get; set; }
        bool EnterKeyBehavior { get; set; }
        bool Enabled { get; set; }
        NewFont _Font_Reserved { set; }
        NewFont Font { get; set; }
        bool FontBold { get; set; }
        bool FontItalic { get; set; }
        string FontName { get; set; }
        decimal FontSize { get; set; }
        bool FontStrikethru { get; set; }
        bool FontUnderline { get; set; }
        short FontWeight { get; set; }
        int ForeColor { get; set; }
        bool HideSelection { get; set; }
        bool IntegralHeight { get; set; }
        int LineCount { get; }
        bool Locked { get; set; }
        int MaxLength { get; set; }
        stdole.StdPicture MouseIcon { get; set; }
        fmMousePointer MousePointer { get; set; }
        bool MultiLine { get; set; }
        string PasswordChar { get; set; }
        fmScrollBars ScrollBars { get; set; }
        bool SelectionMargin { get; set; }
        int SelLength { get; set; }
        int SelStart { get; set; }
        string SelText { get; set; }
        fmShowDropButtonWhen ShowDropButtonWhen { get; set; }
        fmSpecialEffect SpecialEffect { get; set; }
        bool TabKeyBehavior { get; set; }
        string Text { get; set; }
        fmTextAlign TextAlign { get; set; }
        int TextLength { get; }
        bool Valid { get; }
        bool WordWrap { get; set; }
        fmIMEMode IMEMode { get; set; }
        fmEnterFieldBehavior EnterFieldBehavior { get; set; }
        fmDragBehavior DragBehavior { get; set; }
        fmDisplayStyle DisplayStyle { get; }
        bool Cancel { get; set; }
        string ControlSource { get; set; }
        string ControlTipText { get; set; }
        bool Default { get; set; }
        float Height { get; set; }
        int HelpContextID { get; set; }
        bool InSelection { get; set; }
        fmLayoutEffect LayoutEffect { get; }
        float Left { get; set; }
        string Name { get; set; }
        float OldHeight { get; }
        float OldLeft { get; }
        float OldTop { get; }
        float OldWidth { get; }
        object Object { get; }
        object Parent { get; }
        string RowSource { get; set; }
        short RowSourceType { get; set; }
        short TabIndex { get; set; }
        bool TabStop { get; set; }
        string Tag { get; set; }
        float Top { get; set; }
        bool Visible { get; set; }
        float Width { get; set; }
        object BoundValue { get; }
        object Value { get; }
        void _ZOrder(fmZOrder zPosition);
        void _Move(int left, int top, int width, int height);
        int _GetID();
        int _GethWnd();
        void SetFocus();
        void Select(bool selectInGroup);
        void ZOrder(object zPosition);
        void Move(object left, object top, object width, object height, object layout);
        void _GetWidth(out int width);
        void _SetWidth(int width);
        void _GetTop(out int top);
        void _SetTop(int top);
        void _GetOldWidth(out int oldWidth);
        void _GetOldTop(out int oldTop);
        void _GetOldLeft(out int oldLeft);
        void _GetOldHeight(out int oldHeight);
        void _GetLeft(out int left);
        void _SetLeft(int left);
        void _GetHeight(out int height);
        void _SetHeight(int height);
        void Paste();
        void Cut();
        void Copy();
    }
}
