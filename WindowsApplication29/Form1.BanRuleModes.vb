' Three button handlers apply the same edits to whichever of ListView1, ListView19, ListView20 and
' ListView21 are visible, using one identical block per list and visiting them in that fixed
' order. Each list row holds a name in Text and three subitems, with column 2 a
' backslash-separated path. Button122 marks the selected rows with lng(177) in column 3. It then
' collects, after an OK confirmation, every row with the same name whose path lies beneath the
' selected path into ListView18, and removes those rows from the list. Button124 and Button125
' only write lng(243) or lng(244) into column 1 of the selected rows. A visible list with no
' selection shows lng(526) and ends the handler, so changes already made to lists visited earlier
' remain.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in two passes per visible list: first it marks selected rows and stages their nested
    ''' same-name rows in ListView18, then it deletes every staged row from that list.
    ''' </summary>
    Private Sub Button122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button122.Click 'Ekle
        Dim xx, i As Integer
        Dim ii As Integer
        Dim metalistte, sabitlikdizi As String
        Dim diz As String
        Dim etadizi As String
        ' ListView18 is cleared only here, so it gathers staged rows from all four blocks during
        ' one click and keeps them on screen afterwards.
        ListView18.Items.Clear()
        ' The visibility tests are independent, so if more than one list is visible each one is
        ' processed in turn.
        If ListView1.Visible = True Then
            ' Leaving here skips the remaining lists, but the marks and removals already applied
            ' to lists earlier in the order are kept.
            If ListView1.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each xx In ListView1.SelectedIndices
                ' Column 3 is set before it is read back into diz, so the diz = lng(177) test
                ' below holds for every row scanned for this selection.
                ListView1.Items.Item(xx).SubItems(3).Text = lng(177)
                sabitlikdizi = ListView1.Items.Item(xx).SubItems(2).Text
                diz = ListView1.Items.Item(xx).SubItems(3).Text

                ' The scan also visits the selected row itself and any rows with the same path;
                ' the length test below rules those out.
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Text = ListView1.Items(xx).Text Then
                        metalistte = ListView1.Items(i).SubItems(2).Text
                        etadizi = ListView1.Items(i).SubItems(3).Text
                        ' Matches only rows whose path lies strictly beneath the selected path at
                        ' a backslash boundary. With a selected path of "C:\A", the row "C:\A\B"
                        ' gives Mid("C:\A\B\",1,5) = "C:\A\", which matches, and 4 < 6. The row
                        ' "C:\AB" gives "C:\AB", which does not match. Mid returns a shorter
                        ' string rather than failing when the row path is short.
                        If sabitlikdizi + "\" = Mid(metalistte + "\", 1, Len(sabitlikdizi) + 1) And Len(sabitlikdizi) < Len(metalistte) And diz = lng(177) Then
                            Dim answer As MsgBoxResult
                            Dim kar() As String
                            ' One prompt is shown for each nested row found, with the selected
                            ' row's name quoted and the lng texts separated by Chr(13).
                            answer = MsgBox(lng(549) + " " + """" + ListView1.Items.Item(xx).Text + """" + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(547), MsgBoxStyle.OkCancel)
                            If answer = MsgBoxResult.Ok Then
                                ' kar holds columns 1 to 3, so the staged row mirrors all four
                                ' columns of the source row, including the path that the removal
                                ' pass compares.
                                ReDim kar(2)
                                kar(0) = ListView1.Items.Item(i).SubItems(1).Text
                                kar(1) = ListView1.Items.Item(i).SubItems(2).Text
                                kar(2) = ListView1.Items.Item(i).SubItems(3).Text
                                ListView18.Items.Add(ListView1.Items.Item(i).Text).SubItems.AddRange(kar)
                            Else
                                ' On Cancel, the selected row's column 3 is changed to lng(176).
                                ' Exit For ends only this row's scan, so nested rows staged before
                                ' the Cancel stay in ListView18 and are still removed, and the
                                ' outer loop goes on with the next selection.
                                MsgBox(lng(548))
                                ListView1.Items.Item(xx).SubItems(3).Text = lng(176)
                                Exit For
                            End If
                        End If
                    End If
                Next


            Next
            ' Removal waits until all selections are handled, because removing items inside the
            ' loop above would shift the indices held in SelectedIndices and xx. Every ListView18
            ' entry is matched against this list by both text and path.
            For xx = 0 To ListView18.Items.Count - 1
                ii = ListView1.Items.Count - 1
                ' Walking from the last index down means RemoveAt only shifts rows already
                ' visited. Every row equal in name and path to a staged entry is removed,
                ' duplicates included, and so is any row matching an entry staged from a list
                ' visited earlier.
                For i = ListView1.Items.Count - 1 To 0 Step -1
                    If ListView1.Items.Item(i).Text = ListView18.Items.Item(xx).Text And ListView1.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(xx).SubItems(2).Text Then
                        ListView1.Items.RemoveAt(i)
                    End If
                Next
            Next
        End If

        ' Same steps as for ListView1. If both lists are visible, ListView18 already holds rows
        ' staged from ListView1, and the removal pass below also compares against them.
        If ListView19.Visible = True Then
            If ListView19.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each xx In ListView19.SelectedIndices
                ListView19.Items.Item(xx).SubItems(3).Text = lng(177)
                sabitlikdizi = ListView19.Items.Item(xx).SubItems(2).Text
                diz = ListView19.Items.Item(xx).SubItems(3).Text
                For i = 0 To ListView19.Items.Count - 1
                    If ListView19.Items(i).Text = ListView19.Items(xx).Text Then
                        metalistte = ListView19.Items(i).SubItems(2).Text
                        etadizi = ListView19.Items(i).SubItems(3).Text
                        If sabitlikdizi + "\" = Mid(metalistte + "\", 1, Len(sabitlikdizi) + 1) And Len(sabitlikdizi) < Len(metalistte) And diz = lng(177) Then
                            Dim answer As MsgBoxResult
                            Dim kar() As String
                            answer = MsgBox(lng(549) + " " + """" + ListView19.Items.Item(xx).Text + """" + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(547), MsgBoxStyle.OkCancel)
                            If answer = MsgBoxResult.Ok Then
                                ReDim kar(2)
                                kar(0) = ListView19.Items.Item(i).SubItems(1).Text
                                kar(1) = ListView19.Items.Item(i).SubItems(2).Text
                                kar(2) = ListView19.Items.Item(i).SubItems(3).Text
                                ListView18.Items.Add(ListView19.Items.Item(i).Text).SubItems.AddRange(kar)
                            Else
                                MsgBox(lng(548))
                                ListView19.Items.Item(xx).SubItems(3).Text = lng(176)
                                Exit For
                            End If
                        End If
                    End If
                Next


            Next
            ' Reverse scan for the same reason as in the ListView1 block, compared against every
            ' ListView18 entry gathered so far.
            For xx = 0 To ListView18.Items.Count - 1
                ii = ListView19.Items.Count - 1
                For i = ListView19.Items.Count - 1 To 0 Step -1
                    If ListView19.Items.Item(i).Text = ListView18.Items.Item(xx).Text And ListView19.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(xx).SubItems(2).Text Then
                        ListView19.Items.RemoveAt(i)
                    End If
                Next
            Next
        End If

        ' Same steps again for ListView20, with ListView18 still carrying the entries from the
        ' blocks before it.
        If ListView20.Visible = True Then
            If ListView20.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each xx In ListView20.SelectedIndices
                ListView20.Items.Item(xx).SubItems(3).Text = lng(177)
                sabitlikdizi = ListView20.Items.Item(xx).SubItems(2).Text
                diz = ListView20.Items.Item(xx).SubItems(3).Text
                For i = 0 To ListView20.Items.Count - 1
                    If ListView20.Items(i).Text = ListView20.Items(xx).Text Then
                        metalistte = ListView20.Items(i).SubItems(2).Text
                        etadizi = ListView20.Items(i).SubItems(3).Text
                        If sabitlikdizi + "\" = Mid(metalistte + "\", 1, Len(sabitlikdizi) + 1) And Len(sabitlikdizi) < Len(metalistte) And diz = lng(177) Then
                            Dim answer As MsgBoxResult
                            Dim kar() As String
                            answer = MsgBox(lng(549) + " " + """" + ListView20.Items.Item(xx).Text + """" + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(547), MsgBoxStyle.OkCancel)
                            If answer = MsgBoxResult.Ok Then
                                ReDim kar(2)
                                kar(0) = ListView20.Items.Item(i).SubItems(1).Text
                                kar(1) = ListView20.Items.Item(i).SubItems(2).Text
                                kar(2) = ListView20.Items.Item(i).SubItems(3).Text
                                ListView18.Items.Add(ListView20.Items.Item(i).Text).SubItems.AddRange(kar)
                            Else
                                MsgBox(lng(548))
                                ListView20.Items.Item(xx).SubItems(3).Text = lng(176)
                                Exit For
                            End If
                        End If
                    End If
                Next


            Next
            For xx = 0 To ListView18.Items.Count - 1
                ii = ListView20.Items.Count - 1
                For i = ListView20.Items.Count - 1 To 0 Step -1
                    If ListView20.Items.Item(i).Text = ListView18.Items.Item(xx).Text And ListView20.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(xx).SubItems(2).Text Then
                        ListView20.Items.RemoveAt(i)
                    End If
                Next
            Next
        End If
        ' Last block, for ListView21. Its removal pass compares against every ListView18 entry
        ' staged during this click.
        If ListView21.Visible = True Then
            If ListView21.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each xx In ListView21.SelectedIndices
                ListView21.Items.Item(xx).SubItems(3).Text = lng(177)
                sabitlikdizi = ListView21.Items.Item(xx).SubItems(2).Text
                diz = ListView21.Items.Item(xx).SubItems(3).Text
                For i = 0 To ListView21.Items.Count - 1
                    If ListView21.Items(i).Text = ListView21.Items(xx).Text Then
                        metalistte = ListView21.Items(i).SubItems(2).Text
                        etadizi = ListView21.Items(i).SubItems(3).Text
                        If sabitlikdizi + "\" = Mid(metalistte + "\", 1, Len(sabitlikdizi) + 1) And Len(sabitlikdizi) < Len(metalistte) And diz = lng(177) Then
                            Dim answer As MsgBoxResult
                            Dim kar() As String
                            answer = MsgBox(lng(549) + " " + """" + ListView21.Items.Item(xx).Text + """" + " " + lng(542) + Chr(13) + lng(543) + Chr(13) + lng(544) + Chr(13) + lng(547), MsgBoxStyle.OkCancel)
                            If answer = MsgBoxResult.Ok Then
                                ReDim kar(2)
                                kar(0) = ListView21.Items.Item(i).SubItems(1).Text
                                kar(1) = ListView21.Items.Item(i).SubItems(2).Text
                                kar(2) = ListView21.Items.Item(i).SubItems(3).Text
                                ListView18.Items.Add(ListView21.Items.Item(i).Text).SubItems.AddRange(kar)
                            Else
                                MsgBox(lng(548))
                                ListView21.Items.Item(xx).SubItems(3).Text = lng(176)
                                Exit For
                            End If
                        End If
                    End If
                Next


            Next
            For xx = 0 To ListView18.Items.Count - 1
                ii = ListView21.Items.Count - 1
                For i = ListView21.Items.Count - 1 To 0 Step -1
                    If ListView21.Items.Item(i).Text = ListView18.Items.Item(xx).Text And ListView21.Items.Item(i).SubItems(2).Text = ListView18.Items.Item(xx).SubItems(2).Text Then
                        ListView21.Items.RemoveAt(i)
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes lng(243) into column 1 of each selected row in every visible list. Column 3 and
    ''' ListView18 are left untouched.
    ''' </summary>
    Private Sub Button124_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button124.Click
        Dim asd As Integer
        ' Lists are checked in the same fixed order as in Button122_Click. A visible list with
        ' nothing selected stops the handler after the lists before it have been changed.
        If ListView1.Visible = True Then
            If ListView1.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView1.SelectedIndices
                ListView1.Items.Item(asd).SubItems(1).Text = lng(243)
            Next
        End If

        If ListView19.Visible = True Then
            If ListView19.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView19.SelectedIndices
                ListView19.Items.Item(asd).SubItems(1).Text = lng(243)
            Next
        End If

        If ListView20.Visible = True Then
            If ListView20.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView20.SelectedIndices
                ListView20.Items.Item(asd).SubItems(1).Text = lng(243)
            Next
        End If

        If ListView21.Visible = True Then
            If ListView21.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView21.SelectedIndices
                ListView21.Items.Item(asd).SubItems(1).Text = lng(243)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Mirrors Button124_Click but writes lng(244) into column 1, so the two buttons switch
    ''' selected rows between those two values.
    ''' </summary>
    Private Sub Button125_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button125.Click
        Dim asd As Integer
        ' The empty-selection exit works as in the other handlers: a later visible list with no
        ' selection does not undo the edits made here.
        If ListView1.Visible = True Then
            If ListView1.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView1.SelectedIndices
                ListView1.Items.Item(asd).SubItems(1).Text = lng(244)
            Next
        End If

        If ListView19.Visible = True Then
            If ListView19.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView19.SelectedIndices
                ListView19.Items.Item(asd).SubItems(1).Text = lng(244)
            Next
        End If

        If ListView20.Visible = True Then
            If ListView20.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView20.SelectedIndices
                ListView20.Items.Item(asd).SubItems(1).Text = lng(244)
            Next
        End If

        If ListView21.Visible = True Then
            If ListView21.SelectedIndices.Count = 0 Then
                MsgBox(lng(526))
                Exit Sub
            End If
            For Each asd In ListView21.SelectedIndices
                ListView21.Items.Item(asd).SubItems(1).Text = lng(244)
            Next
        End If
    End Sub

End Class
