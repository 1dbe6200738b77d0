' Stand-in for the VB6 compatibility library's DriveListBox (Microsoft.VisualBasic.Compatibility.VB6),
' which is not on this machine. It lists the drives of the machine folder (the working directory,
' where each Windows drive X: is a subfolder named "x:") the way a VB6 drive list shows them: "c:", ...
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class DriveListBox
        Inherits System.Windows.Forms.ComboBox

        Public Sub New()
            DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            For Each dossier As String In System.IO.Directory.GetDirectories(System.IO.Directory.GetCurrentDirectory())
                Dim nom As String = System.IO.Path.GetFileName(dossier)
                If nom.Length = 2 AndAlso nom.Chars(1) = ":"c AndAlso Char.IsLetter(nom.Chars(0)) Then Items.Add(nom.ToLower())
            Next
            Dim liste(Items.Count - 1) As Object
            Items.CopyTo(liste, 0)
            Array.Sort(liste)
            Items.Clear()
            Items.AddRange(liste)
            If Items.Count > 0 Then SelectedIndex = 0
        End Sub
    End Class
End Namespace
