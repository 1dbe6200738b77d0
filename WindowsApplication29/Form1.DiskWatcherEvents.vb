Partial Public Class Form1

    ' Disk Watcher : un événement = une ligne de ListView4 (nom, chemin, événement, date, taille en Ko)
    Private Sub logchange1W(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        logW(e.FullPath, lng(185))
    End Sub

    Private Sub logchange2W(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        logW(e.FullPath, lng(187))
    End Sub

    Private Sub logchange3W(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        logW(e.FullPath, lng(188))
    End Sub

    Private Sub logrenameW(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        logW(e.FullPath, lng(189))
    End Sub

    ' Les watchers appellent depuis d'autres threads : le travail se fait sur celui de la fenêtre
    Private Sub logW(ByVal chem As String, ByVal evt As String)
        chem = chem.Replace("/", "\") ' Mono joint le nom au dossier surveillé par "/"
        If InvokeRequired Then
            BeginInvoke(New Action(Of String, String)(AddressOf logW), chem, evt)
            Return
        End If
        For Each chemin As String In ListBox6.Items
            If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower And Len(chem) >= Len(chemin) Then Return
        Next
        Dim f As New IO.FileInfo(chem)
        Dim taille As String = "0"
        If f.Exists Then
            taille = CStr(f.Length / 1024)
            Label1.Text = chem & " - " & taille & " Ko - " & evt & " : " & Now
            taillefich = taillefich + f.Length / 1024
        End If
        ListView4.Items.Add(IO.Path.GetFileName(chem)).SubItems.AddRange(New String() {chem, evt, CStr(Now), taille})
        Label2.Text = lng(166) & " : " & CStr(ListView4.Items.Count)
        Label3.Text = lng(186) & " : " & taillefich
        Label1.Update()
        Label2.Update()
        Label3.Update()
    End Sub

    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        suppr(CheckedListBox4, New ListView() {ListView10, ListView11, ListView12, ListView13})
    End Sub

    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        suppr(CheckedListBox10, New ListView() {ListView14, ListView15, ListView16, ListView17})
    End Sub

    ' Comme Button21 : Form7 reçoit les clés cochées et les chemins (SubItems(1)) des fichiers cochés
    Private Sub suppr(ByVal clb As CheckedListBox, ByVal lvs() As ListView)
        Dim fen As New Form7
        fen.Label6.Text = ComboBox2.SelectedItem
        fen.Label5.Text = nominstall
        For Each sel As String In clb.CheckedItems
            fen.ListBox4.Items.Add(sel)
        Next
        For Each lv As ListView In lvs
            For Each itemx As ListViewItem In lv.CheckedItems
                fen.ListBox5.Items.Add(itemx.SubItems(1).Text)
            Next
        Next
        fen.ShowDialog()
    End Sub

    ' Interdictions : seule la liste de règles du travail choisi est visible
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.SelectedIndex = -1 Then Exit Sub
        ListView1.Visible = ComboBox1.SelectedIndex = 0
        ListView19.Visible = ComboBox1.SelectedIndex = 1
        ListView20.Visible = ComboBox1.SelectedIndex = 2
        ListView21.Visible = ComboBox1.SelectedIndex = 3
    End Sub

End Class
