' Adds a rule row for the file picked in TreeView2 to whichever of ListView1, ListView19,
' ListView20 or ListView21 is visible, after checking it against that list's existing rows of the
' same name. placerint asks two yes/no questions and for a folder, then checks that the folder's
' first two characters match an entry of CheckedListBox11. Rows whose path lies under the new
' folder are gathered in ListView18, which is cleared and reused by each list's block, and are
' removed before the new row is appended. The CheckedListBox handlers keep at least one item
' checked in their lists.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Imports System.Web
Imports System.String
Imports System.Math
Imports Microsoft.VisualBasic
Imports System.Text.Encoding
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the user leaves nothing checked, item 0 is checked again, so the list always keeps at
    ''' least one choice; item 0 must exist or SetItemChecked throws.
    ''' </summary>
    Private Sub CheckedListBox29_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox29.MouseDown
        If Me.CheckedListBox29.CheckedIndices.Count = 0 Then
            Me.CheckedListBox29.SetItemChecked(0, True)
        End If
    End Sub


    ''' <summary>
    ''' Same rule as the MouseDown handlers: when no item is left checked, item 0 is re-checked.
    ''' </summary>
    Private Sub CheckedListBox30_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox30.SelectedIndexChanged
        If Me.CheckedListBox30.CheckedIndices.Count = 0 Then
            Me.CheckedListBox30.SetItemChecked(0, True)
        End If
    End Sub

    Private Sub CheckedListBox30_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox30.MouseDown

        If Me.CheckedListBox30.CheckedIndices.Count = 0 Then
            Me.CheckedListBox30.SetItemChecked(0, True)
        End If

    End Sub
    ''' <summary>
    ''' Builds pol1 as the subitems of the new row: (0) the answer to the first question, (1) the
    ''' chosen folder, (2) the answer to the second question, which also decides the nesting checks;
    ''' pol1(3) is never assigned. Every rejection shows a message and returns before any list is
    ''' changed in the block concerned.
    ''' </summary>
    Private Sub placerint()

        Dim pol1() As String
        Dim fls As Boolean


        Dim fil4 As IO.FileInfo

        ' A missing selected node or a path FileInfo cannot accept raises here and ends the add
        ' with the lng(526) message.
        Try
            fil4 = New IO.FileInfo(TreeView2.SelectedNode.FullPath)
        Catch ex As System.Exception
            MsgBox(lng(526))
            Exit Sub
        End Try

        Dim ch3 As FileAttributes = fil4.Attributes
        ' This matches the Directory bit alone, so any folder is rejected whatever its other
        ' attributes.
        Select Case (ch3 And FileAttributes.Directory)

            Case FileAttributes.Directory

                MsgBox(lng(256) + Chr(13) + lng(257) + Chr(13) + lng(258), MsgBoxStyle.Critical)
                Return

        End Select

        ' Four slots are needed because the whole array is later passed to SubItems.AddRange.
        ReDim pol1(3)

        ' The dialog starts in the node's parent folder: the node's own text is cut from the end
        ' of its full path, e.g. "C:\Tools\app.exe" minus "app.exe" gives "C:\Tools\".
        Me.FolderBrowserDialog3.SelectedPath = Mid(Me.TreeView2.SelectedNode.FullPath, 1, Len(Me.TreeView2.SelectedNode.FullPath) - Len(Me.TreeView2.SelectedNode.Text))
        If MsgBox(lng(536) + Chr(13) + lng(534), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then pol1(0) = lng(243) Else pol1(0) = lng(244)
        ' On cancel the add is abandoned.
        If Me.FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim s As String
        fls = False

        ' Only the first two characters are compared, case-insensitively, so "d:" in the list
        ' accepts "D:\Games\x". If no entry matches, the folder's drive is rejected.
        For Each s In Me.CheckedListBox11.Items


            If Mid(Me.FolderBrowserDialog3.SelectedPath, 1, 2).ToLower = Mid(s, 1, 2).ToLower Then

                fls = True
            End If

        Next

        If fls = False Then
            MsgBox(lng(533), MsgBoxStyle.Critical)

            Exit Sub
        End If

        pol1(1) = Me.FolderBrowserDialog3.SelectedPath

        ' A trailing "\" (a drive root such as "D:\", or the preset folder "C:\data\" given back as
        ' is) is trimmed, so stored paths never end in "\". The prefix checks below append "\"
        ' themselves.
        If Mid(pol1(1), Len(pol1(1)), 1) = "\" Then

            pol1(1) = Mid(pol1(1), 1, Len(pol1(1)) - 1)
        End If

        ' lng(177) here marks the new row as covering subfolders too, and the checks below compare
        ' against that same value in existing rows' fourth column.
        If MsgBox(lng(536) + Chr(13) + lng(535), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then pol1(2) = lng(177) Else pol1(2) = lng(176)


        ' The visible list gets the entry. The four blocks run in turn and do not depend on each
        ' other, so an exit in a later block leaves an add already made by an earlier one in
        ' place.
        If Me.ListView1.Visible = True Then

            ListView18.Items.Clear()


            ' A list of 100 rows or more rejects the add, so after the add a list holds at most
            ' 100 rows (99 + 1).
            If ListView1.Items.Count > 99 Then

                MsgBox(lng(532))
                Exit Sub


            End If

            Dim i, j As Integer
            Dim pathcons, codp As String

            ' Only rows with the same name as the selected node are checked against the new
            ' folder.
            For i = 0 To Me.ListView1.Items.Count - 1
                If ListView1.Items(i).Text = Me.TreeView2.SelectedNode.Text Then

                    ' Column 2 holds the stored folder and column 3 the subfolder marker, in the
                    ' same order as pol1(1) and pol1(2).
                    pathcons = Me.ListView1.Items(i).SubItems(2).Text

                    codp = Me.ListView1.Items(i).SubItems(3).Text
                    'если путь тот же 
                    If (pol1(1) & "\") = Mid(pathcons & "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) = Len(pathcons) Then

                        ' The same folder for the same name is refused. The check above compares
                        ' the new path plus "\" with the same number of characters of the stored
                        ' path plus "\", and also requires equal lengths, so it is true only for
                        ' equal strings.
                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(537) + Chr(13) + lng(538))
                        Exit Sub
                    End If

                    ' The new folder lies inside a stored folder whose row covers subfolders.
                    ' Appending "\" to both strings keeps siblings apart: stored "D:\Games"
                    ' matches new "D:\Games\X" ("D:\Games\" = "D:\Games\"), but not "D:\GamesOld"
                    ' ("D:\GamesO" differs).
                    If Mid(pol1(1) + "\", 1, Len(pathcons) + 1) = (pathcons + "\") And Len(pol1(1)) > Len(pathcons) _
                        And codp = lng(177) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    ' A stored row whose path equals lng(519) blocks any new row for this name,
                    ' with the same message as the nested case.
                    If pathcons = lng(519) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    ' The new folder contains a stored one and the new row covers subfolders. For
                    ' example, new "D:\Games" and stored "D:\Games\X" match, since "D:\Games\" is
                    ' the first 9 characters of "D:\Games\X\". OK queues the stored row for
                    ' removal, and Cancel abandons the whole add.
                    If (pol1(1) + "\") = Mid(pathcons + "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) < Len(pathcons) _
                        And pol1(2) = lng(177) Then

                        If MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then


                            ' The copied row keeps the original column layout, so column 2 of
                            ' ListView18 is the path used in the removal match.
                            Dim mass(2) As String
                            mass(0) = Me.ListView1.Items(i).SubItems(1).Text
                            mass(1) = Me.ListView1.Items(i).SubItems(2).Text
                            mass(2) = Me.ListView1.Items(i).SubItems(3).Text

                            Me.ListView18.Items.Add(Me.ListView1.Items(i).Text).SubItems.AddRange(mass)

                        Else
                            MsgBox(lng(546))
                            Exit Sub


                        End If
                    End If
                End If
            Next i


            ' Each queued row is removed from the list by name and path. This runs only after the
            ' scan is done, so indexes used during the scan stay valid.
            For j = 0 To Me.ListView18.Items.Count - 1

                ' i starts at -1 so that the first pass of the loop tests index 0. The loop end is
                ' checked against the count after each removal.
                i = -1
                Do
                    i += 1

                    If Me.ListView1.Items(i).Text = Me.ListView18.Items(j).Text _
                        And Me.ListView1.Items(i).SubItems(2).Text = Me.ListView18.Items(j).SubItems(2).Text _
                        Then


                        Me.ListView1.Items.RemoveAt(i)

                    End If
                Loop Until i >= Me.ListView1.Items.Count - 1

            Next j


            ' The new row is appended last: the node text first, then pol1 as columns 1 to 4.
            Me.ListView1.Items.Add(Me.TreeView2.SelectedNode.Text).SubItems.AddRange(pol1)


        End If

        ' Same checks and removal as the ListView1 block, applied to ListView19.
        If Me.ListView19.Visible = True Then

            Me.ListView18.Items.Clear()
            If ListView19.Items.Count > 99 Then

                MsgBox(lng(532))
                Exit Sub
            End If

            Dim i, j As Integer
            Dim pathcons2, codp2 As String

            ' The same four checks in the same order: equal path, inside a stored row that covers
            ' subfolders, lg(519) path, then containing a stored row.
            For i = 0 To Me.ListView19.Items.Count - 1
                If Me.ListView19.Items(i).Text = Me.TreeView2.SelectedNode.Text Then
                    'если путь тот же вывод ошибки
                    pathcons2 = Me.ListView19.Items(i).SubItems(2).Text
                    codp2 = Me.ListView19.Items(i).SubItems(3).Text
                    If (pol1(1) & "\") = Mid(pathcons2 & "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) = Len(pathcons2) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(537) + Chr(13) + lng(538))
                        Exit Sub
                    End If

                    If Mid(pol1(1) + "\", 1, Len(pathcons2) + 1) = (pathcons2 + "\") And Len(pol1(1)) > Len(pathcons2) _
                        And codp2 = lng(177) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If pathcons2 = lng(519) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If (pol1(1) + "\") = Mid(pathcons2 + "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) < Len(pathcons2) _
                        And pol1(2) = lng(177) Then

                        If MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then


                            Dim mass(2) As String
                            mass(0) = Me.ListView19.Items(i).SubItems(1).Text
                            mass(1) = Me.ListView19.Items(i).SubItems(2).Text
                            mass(2) = Me.ListView19.Items(i).SubItems(3).Text

                            Me.ListView18.Items.Add(Me.ListView19.Items(i).Text).SubItems.AddRange(mass)

                        Else
                            MsgBox(lng(546))

                            Exit Sub


                        End If
                    End If

                End If

            Next i

            ' Queued rows are matched on name and column 2 (path) and removed from ListView19
            ' before the new row is appended.
            For j = 0 To Me.ListView18.Items.Count - 1

                i = -1
                Do
                    i += 1

                    If Me.ListView19.Items(i).Text = Me.ListView18.Items(j).Text _
                        And Me.ListView19.Items(i).SubItems(2).Text = Me.ListView18.Items(j).SubItems(2).Text _
                        Then


                        Me.ListView19.Items.RemoveAt(i)

                    End If
                Loop Until i >= Me.ListView19.Items.Count - 1

            Next j


            ' The new row has the same column layout as in ListView1.
            Me.ListView19.Items.Add(Me.TreeView2.SelectedNode.Text).SubItems.AddRange(pol1)


        End If

        ' Same checks and removal as above, applied to ListView20. ListView18 is cleared first so
        ' that rows queued by an earlier block are not removed from this list.
        If Me.ListView20.Visible = True Then
            Me.ListView18.Items.Clear()
            If ListView20.Items.Count > 99 Then

                MsgBox(lng(532))
                Exit Sub
            End If

            Dim i, j As Integer
            Dim pathcons3, codp3 As String

            For i = 0 To Me.ListView20.Items.Count - 1
                If Me.ListView20.Items(i).Text = Me.TreeView2.SelectedNode.Text Then
                    'если путь тот же вывод ошибки
                    pathcons3 = Me.ListView20.Items(i).SubItems(2).Text
                    codp3 = Me.ListView20.Items(i).SubItems(3).Text
                    If (pol1(1) & "\") = Mid(pathcons3 & "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) = Len(pathcons3) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(537) + Chr(13) + lng(538))
                        Exit Sub
                    End If

                    If Mid(pol1(1) + "\", 1, Len(pathcons3) + 1) = (pathcons3 + "\") And Len(pol1(1)) > Len(pathcons3) _
                        And codp3 = lng(177) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If pathcons3 = lng(519) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If (pol1(1) + "\") = Mid(pathcons3 + "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) < Len(pathcons3) _
                        And pol1(2) = lng(177) Then

                        If MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then


                            Dim mass(2) As String
                            mass(0) = Me.ListView20.Items(i).SubItems(1).Text
                            mass(1) = Me.ListView20.Items(i).SubItems(2).Text
                            mass(2) = Me.ListView20.Items(i).SubItems(3).Text

                            Me.ListView18.Items.Add(Me.ListView20.Items(i).Text).SubItems.AddRange(mass)

                        Else
                            MsgBox(lng(546))
                            Exit Sub


                        End If
                    End If
                End If
            Next i


            For j = 0 To Me.ListView18.Items.Count - 1
                i = -1
                Do
                    i += 1

                    If Me.ListView20.Items(i).Text = Me.ListView18.Items(j).Text _
                        And Me.ListView20.Items(i).SubItems(2).Text = Me.ListView18.Items(j).SubItems(2).Text _
                        Then


                        Me.ListView20.Items.RemoveAt(i)

                    End If
                Loop Until i >= Me.ListView20.Items.Count - 1

            Next j


            Me.ListView20.Items.Add(Me.TreeView2.SelectedNode.Text).SubItems.AddRange(pol1)
        End If

        ' Same checks and removal as above, applied to ListView21, again starting from an empty
        ' ListView18.
        If Me.ListView21.Visible = True Then
            Me.ListView18.Items.Clear()
            If ListView21.Items.Count > 99 Then

                MsgBox(lng(532))
                Exit Sub
            End If

            Dim i, j As Integer
            Dim pathcons4, codp4 As String

            For i = 0 To Me.ListView21.Items.Count - 1
                If Me.ListView21.Items(i).Text = Me.TreeView2.SelectedNode.Text Then
                    'если путь тот же вывод ошибки
                    pathcons4 = Me.ListView21.Items(i).SubItems(2).Text
                    codp4 = Me.ListView21.Items(i).SubItems(3).Text
                    If (pol1(1) & "\") = Mid(pathcons4 & "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) = Len(pathcons4) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(537) + Chr(13) + lng(538))
                        Exit Sub
                    End If

                    If Mid(pol1(1) + "\", 1, Len(pathcons4) + 1) = (pathcons4 + "\") And Len(pol1(1)) > Len(pathcons4) _
                        And codp4 = lng(177) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If pathcons4 = lng(519) Then

                        MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(539) + Chr(13) + lng(540) + Chr(13) + lng(541))
                        Exit Sub
                    End If

                    If (pol1(1) + "\") = Mid(pathcons4 + "\", 1, Len(pol1(1)) + 1) And Len(pol1(1)) < Len(pathcons4) _
                        And pol1(2) = lng(177) Then

                        If MsgBox(lng(549) + Chr(32) + Chr(34) + Me.TreeView2.SelectedNode.Text + Chr(34) + Chr(32) + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then


                            Dim mass(2) As String
                            mass(0) = Me.ListView21.Items(i).SubItems(1).Text
                            mass(1) = Me.ListView21.Items(i).SubItems(2).Text
                            mass(2) = Me.ListView21.Items(i).SubItems(3).Text

                            Me.ListView18.Items.Add(Me.ListView21.Items(i).Text).SubItems.AddRange(mass)

                        Else
                            MsgBox(lng(546))
                            Exit Sub


                        End If
                    End If
                End If
            Next i


            For j = 0 To Me.ListView18.Items.Count - 1
                i = -1
                Do
                    i += 1

                    If Me.ListView21.Items(i).Text = Me.ListView18.Items(j).Text _
                        And Me.ListView21.Items(i).SubItems(2).Text = Me.ListView18.Items(j).SubItems(2).Text _
                        Then


                        Me.ListView21.Items.RemoveAt(i)

                    End If
                Loop Until i >= Me.ListView21.Items.Count - 1

            Next j


            ' Appended only if no check above exited and every queued containing row has been
            ' removed.
            Me.ListView21.Items.Add(Me.TreeView2.SelectedNode.Text).SubItems.AddRange(pol1)

        End If


    End Sub


End Class
