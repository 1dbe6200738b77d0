' Resets the selected rows of whichever of four lists is visible, and handles a few focus and key
' events on Form1. For each selected row, the click handler writes lng(519) and lng(177) into the
' row's third and fourth columns. It then asks the user to confirm each other row that has the
' same first-column text but a different third column, and copies each confirmed row into
' ListView18. Last, it deletes from the source list every row that matches a ListView18 entry on
' both its first and third columns. The avert routines fill a Form6 dialog with text from lng and
' show it modally.
Imports System
Imports System.security
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.Timers


Partial Public Class Form1

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four blocks run in turn, so every visible list is processed. ListView18 is cleared only
    ''' here, so its entries build up across all selected rows and all blocks, and each later
    ''' removal pass also matches rows gathered earlier.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        ListView18.Items.Clear()
        If ListView1.Visible = True Then
            ' With nothing selected, the message is shown and the whole handler stops, so the
            ' lists checked after this one are skipped too.
            If ListView1.SelectedIndices.Count = 0 Then MsgBox(lng(526)) : Exit Sub
            Dim sta As String = lng(519)
            ' sta is the final value of the selected row's third column. A three-character value
            ' whose last character is a backslash loses it, so "ab\" becomes "ab". Any other value
            ' is kept as it is.
            If Len(sta) = 3 And Mid(sta, 3, 1) = "\" Then sta = Mid(sta, 1, 2)
            ' The selected rows are taken before the first pass, and each row's index is read when its
            ' turn comes, as a pass may remove rows. A removed row has index -1, and the Catch skips it.
            For Each sel As ListViewItem In New ArrayList(ListView1.SelectedItems)
                Dim Selection As Integer = sel.Index
                Try
                    ' The selected row is given lng(519) before the scan, so the scan sees its
                    ' third column as equal to lng(519) and never copies the row into ListView18.
                    ListView1.Items(Selection).SubItems(2).Text = lng(519)
                    ListView1.Items(Selection).SubItems(3).Text = lng(177)
                    Dim f As String = ListView1.Items(Selection).SubItems(3).Text
                    Dim dossier As String = ListView1.Items(Selection).Text
                    ' Every row with the same first-column text is checked, the selected row
                    ' included. Each one whose third column differs from lng(519) needs its own
                    ' confirmation prompt.
                    For i As Integer = 0 To ListView1.Items.Count - 1
                        If ListView1.Items(i).Text = dossier Then
                            Dim x As String = ListView1.Items(i).SubItems(2).Text
                            Dim y As String = ListView1.Items(i).SubItems(3).Text
                            If x <> lng(519) Then
                                If MsgBox(lng(549) + " " + Chr(34) + dossier + Chr(34) + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                                    Dim s(2) As String
                                    s(0) = ListView1.Items(i).SubItems(1).Text
                                    s(1) = ListView1.Items(i).SubItems(2).Text
                                    s(2) = ListView1.Items(i).SubItems(3).Text
                                    ' The row text plus the three strings in s give ListView18 the
                                    ' same four columns as the source row.
                                    ListView18.Items.Add(ListView1.Items(i).Text).SubItems.AddRange(s)
                                Else
                                    ' Cancel ends the whole handler at once. The selected row
                                    ' keeps the lng(519) and lng(177) already written, sta is not
                                    ' applied, and no rows are removed for this selection or any
                                    ' later one.
                                    MsgBox(lng(546)) : Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ' The third column gets sta only after every conflict has been confirmed. sta
                    ' differs from lng(519) only when the backslash was trimmed.
                    ListView1.Items(Selection).SubItems(2).Text = sta
                    For a As Integer = 0 To ListView18.Items.Count - 1
                        ' The loop walks backward so that RemoveAt does not shift rows that are
                        ' still to be checked. For example, a ListView18 entry (docs, P) removes
                        ' every docs row whose third column is P.
                        For z As Integer = ListView1.Items.Count - 1 To 0 Step -1
                            If ListView1.Items(z).Text = ListView18.Items(a).Text And ListView1.Items(z).SubItems(2).Text = ListView18.Items(a).SubItems(2).Text Then
                                ListView1.Items.RemoveAt(z)
                            End If
                        Next
                    Next
                Catch ex As Exception
                End Try
            Next
        End If


        ' Same steps as the ListView1 block, applied to ListView19; confirmed rows go into the
        ' shared ListView18.
        If ListView19.Visible = True Then
            If ListView19.SelectedIndices.Count = 0 Then MsgBox(lng(526)) : Exit Sub
            Dim sta As String = lng(519)
            If Len(sta) = 3 And Mid(sta, 3, 1) = "\" Then sta = Mid(sta, 1, 2)
            For Each sel As ListViewItem In New ArrayList(ListView19.SelectedItems)
                Dim Selection As Integer = sel.Index
                Try
                    ListView19.Items(Selection).SubItems(2).Text = lng(519)
                    ListView19.Items(Selection).SubItems(3).Text = lng(177)
                    Dim f As String = ListView19.Items(Selection).SubItems(3).Text
                    Dim dossier As String = ListView19.Items(Selection).Text
                    For i As Integer = 0 To ListView19.Items.Count - 1
                        If ListView19.Items(i).Text = dossier Then
                            Dim x As String = ListView19.Items(i).SubItems(2).Text
                            Dim y As String = ListView19.Items(i).SubItems(3).Text
                            If x <> lng(519) Then
                                If MsgBox(lng(549) + " " + Chr(34) + dossier + Chr(34) + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                                    Dim s(2) As String
                                    s(0) = ListView19.Items(i).SubItems(1).Text
                                    s(1) = ListView19.Items(i).SubItems(2).Text
                                    s(2) = ListView19.Items(i).SubItems(3).Text
                                    ListView18.Items.Add(ListView19.Items(i).Text).SubItems.AddRange(s)
                                Else
                                    ' As above, Cancel here also skips the ListView20 and
                                    ' ListView21 blocks.
                                    MsgBox(lng(546)) : Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ListView19.Items(Selection).SubItems(2).Text = sta

                    For a As Integer = 0 To ListView18.Items.Count - 1
                        For z As Integer = ListView19.Items.Count - 1 To 0 Step -1
                            If ListView19.Items(z).Text = ListView18.Items(a).Text And ListView19.Items(z).SubItems(2).Text = ListView18.Items(a).SubItems(2).Text Then
                                ListView19.Items.RemoveAt(z)
                            End If
                        Next
                    Next
                Catch ex As Exception

                End Try
            Next
        End If
        'ListView20

        If ListView20.Visible = True Then
            ' Same steps again for ListView20, still adding to ListView18 without clearing it.
            If ListView20.SelectedIndices.Count = 0 Then MsgBox(lng(526)) : Exit Sub
            Dim sta As String = lng(519)
            If Len(sta) = 3 And Mid(sta, 3, 1) = "\" Then sta = Mid(sta, 1, 2)
            For Each sel As ListViewItem In New ArrayList(ListView20.SelectedItems)
                Dim Selection As Integer = sel.Index
                Try
                    ListView20.Items(Selection).SubItems(2).Text = lng(519)
                    ListView20.Items(Selection).SubItems(3).Text = lng(177)
                    Dim f As String = ListView20.Items(Selection).SubItems(3).Text
                    Dim dossier As String = ListView20.Items(Selection).Text
                    For i As Integer = 0 To ListView20.Items.Count - 1
                        If ListView20.Items(i).Text = dossier Then
                            Dim x As String = ListView20.Items(i).SubItems(2).Text
                            Dim y As String = ListView20.Items(i).SubItems(3).Text
                            If x <> lng(519) Then
                                If MsgBox(lng(549) + " " + Chr(34) + dossier + Chr(34) + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                                    Dim s(2) As String
                                    s(0) = ListView20.Items(i).SubItems(1).Text
                                    s(1) = ListView20.Items(i).SubItems(2).Text
                                    s(2) = ListView20.Items(i).SubItems(3).Text
                                    ListView18.Items.Add(ListView20.Items(i).Text).SubItems.AddRange(s)
                                Else
                                    MsgBox(lng(546)) : Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ListView20.Items(Selection).SubItems(2).Text = sta


                    For a As Integer = 0 To ListView18.Items.Count - 1
                        For z As Integer = ListView20.Items.Count - 1 To 0 Step -1
                            If ListView20.Items(z).Text = ListView18.Items(a).Text And ListView20.Items(z).SubItems(2).Text = ListView18.Items(a).SubItems(2).Text Then
                                ListView20.Items.RemoveAt(z)
                            End If
                        Next
                    Next
                Catch ex As Exception

                End Try
            Next
        End If

        ' Same steps for ListView21, the last list checked.
        If ListView21.Visible = True Then
            If ListView21.SelectedIndices.Count = 0 Then MsgBox(lng(526)) : Exit Sub
            Dim sta As String = lng(519)
            If Len(sta) = 3 And Mid(sta, 3, 1) = "\" Then sta = Mid(sta, 1, 2)
            For Each sel As ListViewItem In New ArrayList(ListView21.SelectedItems)
                Dim Selection As Integer = sel.Index
                Try
                    ListView21.Items(Selection).SubItems(2).Text = lng(519)
                    ListView21.Items(Selection).SubItems(3).Text = lng(177)
                    Dim f As String = ListView21.Items(Selection).SubItems(3).Text
                    Dim dossier As String = ListView21.Items(Selection).Text
                    For i As Integer = 0 To ListView21.Items.Count - 1
                        If ListView21.Items(i).Text = dossier Then
                            Dim x As String = ListView21.Items(i).SubItems(2).Text
                            Dim y As String = ListView21.Items(i).SubItems(3).Text
                            If x <> lng(519) Then
                                If MsgBox(lng(549) + " " + Chr(34) + dossier + Chr(34) + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                                    Dim s(2) As String
                                    s(0) = ListView21.Items(i).SubItems(1).Text
                                    s(1) = ListView21.Items(i).SubItems(2).Text
                                    s(2) = ListView21.Items(i).SubItems(3).Text
                                    ListView18.Items.Add(ListView21.Items(i).Text).SubItems.AddRange(s)
                                Else
                                    MsgBox(lng(546)) : Exit Sub
                                End If
                            End If
                        End If
                    Next
                    ListView21.Items(Selection).SubItems(2).Text = sta


                    For a As Integer = 0 To ListView18.Items.Count - 1
                        For z As Integer = ListView21.Items.Count - 1 To 0 Step -1
                            If ListView21.Items(z).Text = ListView18.Items(a).Text And ListView21.Items(z).SubItems(2).Text = ListView18.Items(a).SubItems(2).Text Then
                                ListView21.Items.RemoveAt(z)
                            End If
                        Next
                    Next
                Catch ex As Exception

                End Try
            Next
        End If

    End Sub
    ''' <summary>
    ''' Fills a new Form6 with lng text and shows it on top as a modal dialog. TextBox1 names
    ''' nomfich in quotes, and TextBox3, placed at 72 with height 72, gives chem in quotes.
    ''' </summary>
    Private Sub avert(ByVal nomfich As Object, ByVal chem As Object)
        Dim fo6 As New Form6
        fo6.TextBox3.Top = 72
        fo6.TextBox3.Height = 72
        fo6.Label1.Text = lng(528)
        ' & turns the Object arguments into text, and Chr(34) wraps them in double quotes.
        fo6.TextBox1.Text = lng(510) & " " & Chr(34) & nomfich & Chr(34) & " " & lng(511)

        fo6.TextBox3.Text = lng(512) & " : " & Chr(34) & chem & Chr(34)
        fo6.TextBox4.Text = lng(513)
        fo6.TextBox5.Text = lng(530)
        fo6.TextBox6.Text = lng(531)
        fo6.Button1.Text = lng(205)
        fo6.Button10.Text = lng(287)


        ' TextBox7 and Button13 are hidden only while the dialog is open.
        fo6.TextBox7.Visible = False
        fo6.Button13.Visible = False
        fo6.TextBox8.Text = lng(207)
        fo6.TopMost = True
        ' ShowDialog blocks until the dialog closes. Its result is not read, so every way of
        ' closing the dialog continues the same way.
        fo6.ShowDialog()
        ' This runs after the dialog has closed and restores the two controls on the same
        ' instance.
        fo6.TextBox7.Visible = True
        fo6.Button13.Visible = True


    End Sub
    ''' <summary>
    ''' Same dialog as avert, except that the TextBox3 line adds lng(514) after the quoted chem.
    ''' </summary>
    Private Sub avert2(ByVal nomfich As Object, ByVal chem As Object)
        Dim fo6 As New Form6
        fo6.TextBox3.Top = 72
        fo6.TextBox3.Height = 72
        fo6.Label1.Text = lng(528)
        fo6.TextBox1.Text = lng(510) & " " & Chr(34) & nomfich & Chr(34) & " " & lng(511)
        fo6.TextBox3.Text = lng(512) & " : " & Chr(34) & chem & Chr(34) & " " & lng(514)
        fo6.TextBox4.Text = lng(513)
        fo6.TextBox5.Text = lng(530)
        fo6.TextBox6.Text = lng(531)
        fo6.Button1.Text = lng(205)
        fo6.Button10.Text = lng(287)

        fo6.TextBox7.Visible = False
        fo6.Button13.Visible = False
        fo6.TextBox8.Text = lng(207)
        fo6.TopMost = True
        ' As in avert, the hidden controls are shown again once the modal dialog returns.
        fo6.ShowDialog()
        fo6.TextBox7.Visible = True
        fo6.Button13.Visible = True

    End Sub
    ''' <summary>
    ''' Same dialog as avert, but TextBox3 holds only lng(521), so chem does not appear in any text.
    ''' </summary>
    Private Sub avert3(ByVal nomfich As Object, ByVal chem As Object)
        Dim fo6 As New Form6
        fo6.TextBox3.Top = 72
        fo6.TextBox3.Height = 72
        fo6.Label1.Text = lng(528)
        fo6.TextBox1.Text = lng(510) & " " & Chr(34) & nomfich & Chr(34) & " " & lng(511)
        fo6.TextBox3.Text = lng(521)
        fo6.TextBox4.Text = lng(513)
        fo6.TextBox5.Text = lng(530)
        fo6.TextBox6.Text = lng(531)
        fo6.Button1.Text = lng(205)
        fo6.Button10.Text = lng(287)

        fo6.TextBox7.Visible = False
        fo6.Button13.Visible = False
        fo6.TextBox8.Text = lng(207)
        fo6.TopMost = True
        fo6.ShowDialog()
        fo6.TextBox7.Visible = True
        fo6.Button13.Visible = True

    End Sub


    ''' <summary>
    ''' When TabPage17 or TabPage20 becomes the selected tab, its text box gets focus with all its
    ''' text selected, so typing replaces the old entry.
    ''' </summary>
    Private Sub TabControl5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl5.SelectedIndexChanged
        If TabControl5.SelectedTab Is TabPage17 Then
            TextBox1.Focus()
            TextBox1.SelectAll()
        End If
        If TabControl5.SelectedTab Is TabPage20 Then
            TextBox2.Focus()
            TextBox2.SelectAll()
        End If

    End Sub

    ''' <summary>
    ''' Enter runs Button127's click handler as if the button had been clicked. Selecting all
    ''' afterwards lets the next entry overwrite the text.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button127.PerformClick()
            TextBox1.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Same as TextBox1, but Enter runs Button128's click handler.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button128.PerformClick()
            TextBox2.SelectAll()
        End If
    End Sub
End Class
