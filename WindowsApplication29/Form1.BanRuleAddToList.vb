' Adds a file-name rule to one of four rule lists, chosen by tarnuts, after asking the user for a
' folder and two yes/no choices. The new row is checked against the target list's existing rows
' with the same name. Exact duplicates, or folders that an existing lng(177) row already covers,
' are refused. Existing rows nested under the new folder can be replaced, if the user agrees.
' Replaced rows are first staged in ListView18 and only deleted after every check has passed, so
' an early exit leaves the target list unchanged.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' fulpat is the full path of the chosen file and nam44 its file name, which must be the tail
    ''' of fulpat. tarnuts picks the target list: 0 for ListView1, 1 for ListView19, 2 for
    ''' ListView20 and 3 for ListView21. Any other value still runs all the dialogs but changes no
    ''' list.
    ''' </summary>
    Public Function placerint2(ByRef fulpat As Object, ByRef nam44 As Object, ByRef tarnuts As Object) As Object

        ' Holds the row being built, whose elements become subitems 1 to 4. Element 0 is the first
        ' yes/no answer, 1 is the folder, 2 is the second yes/no answer, and 3 is never set. The
        ' checks below read a row's folder from SubItems(2) and its answer from SubItems(3),
        ' matching this layout.
        Dim paths(3) As String
        Dim pat As New System.IO.FileInfo(fulpat)
        Dim ch5 As Boolean
        Dim indx1 As Integer
        Dim regdrv As String
        Dim regpath As String
        Dim my10 As Integer
        Dim my11() As String
        Dim my12 As Integer
        Dim me1 As Integer
        Dim my1() As String
        Dim my2 As Integer
        Dim my3 As Integer
        Dim meu1 As Integer
        Dim meuz() As String
        Dim my6 As Integer
        Dim my7 As Integer
        Dim me20 As Integer
        Dim we11() As String
        Dim pl20 As Integer
        Dim o1 As Integer

        ' The Select matches the Directory bit alone, so any folder is refused whatever its other
        ' attributes.
        Dim patro = pat.Attributes
        Select Case patro And FileAttributes.Directory
            Case FileAttributes.Directory
                ' Refusing here skips all dialogs, so ListView18 keeps whatever the previous call
                ' left in it.
                MsgBox(lng(256) + vbCr + lng(257) + vbCr + lng(258), MsgBoxStyle.Critical)
            Case Else
                ReDim paths(3)
                ' ListView18 is the staging list for rows to be replaced. Clearing it first means
                ' the removal pass below sees only rows staged in this call.
                ListView18.Items.Clear()
                ' Opens the browser at the file's own folder by cutting off the name:
                ' "C:\Games\x.exe" minus "x.exe" gives "C:\Games\".
                FolderBrowserDialog3.SelectedPath = Mid(fulpat, 1, Len(fulpat) - Len(nam44))
                If MsgBox(lng(536) + vbCr + lng(534), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    paths(0) = lng(243)
                Else
                    paths(0) = lng(244)
                End If
                ' On cancel the add is abandoned.
                If FolderBrowserDialog3.ShowDialog() <> DialogResult.OK Then Exit Function
                ch5 = False
                Dim chkdrv As String
                '-------------------------------------------------
                For Each chkdrv In CheckedListBox11.Items
                    If StrComp(Mid(FolderBrowserDialog3.SelectedPath, 1, 2).ToLower, Mid(chkdrv, 1, 2).ToLower) = 0 Then
                        ch5 = True
                    End If
                Next
                If ch5 = False Then
                    MsgBox(lng(533), MsgBoxStyle.Critical)
                    Exit Function
                End If
                '-------------------------------------------------
                paths(1) = FolderBrowserDialog3.SelectedPath
                ' Turns a drive root such as "C:\" into "C:". Every stored folder then lacks a
                ' trailing backslash, which the prefix tests below rely on when they add one back.
                If Len(paths(1)) = 3 And Mid(paths(1), 3, 1) = "\" Then
                    paths(1) = Mid(paths(1), 1, 2)
                End If
                If MsgBox(lng(536) + vbCr + lng(535), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    paths(2) = lng(177)
                Else
                    paths(2) = lng(176)
                End If
                '--------------------------------------------------------------------
                If tarnuts = 0 Then
                    ' The size limit is tested before any rows are removed, so a list already
                    ' holding 100 rows refuses the add even if the new row would replace some of
                    ' them.
                    If ListView1.Items.Count > 99 Then
                        MsgBox(lng(532))
                        Exit Function
                    End If
                    ' Only rows whose text equals nam44 are examined. The first three tests below
                    ' abort the whole add, while the fourth may stage the row and lets the scan go
                    ' on, so several rows can be staged.
                    For indx1 = 0 To ListView1.Items.Count - 1
                        If ListView1.Items.Item(indx1).Text = nam44 Then
                            regdrv = ListView1.Items(indx1).SubItems(2).Text
                            regpath = ListView1.Items(indx1).SubItems(3).Text
                            ' The test is true only for the same folder. Both sides get a "\" and
                            ' the stored one is cut to the new length plus one: "C:\Games" against
                            ' "C:\Games" compares "C:\Games\" with "C:\Games\", and the
                            ' equal-length test rules out a longer stored path.
                            If StrComp(paths(1) & "" + "\", Mid(regdrv + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) = Len(regdrv) Then ' if selected volume root and same as registered volume root
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(537) & Chr(13) & lng(538))
                                Exit Function
                            ElseIf StrComp(Mid(paths(1) & "" + "\", 1, Len(regdrv) + 1), regdrv & "" + "\") = 0 And Len(paths(1)) > Len(regdrv) And regpath = lng(177) Then ' if selected path is subfolder of drive root and drive root is already registered as recursive
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf regdrv = lng(519) Then
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf StrComp(paths(1) & "" + "\", Mid(regdrv & "" + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) < Len(regdrv) And paths(2) = lng(177) Then ' if selected path is not a subfolder of one of  drive root, in which subfolder resides(is registered), but a parent folder and if recursive for selected path and parent path
                                ' OK copies the existing row into ListView18 for later removal.
                                ' Cancel ends the add without touching the target list, though
                                ' rows staged earlier stay in ListView18.
                                If (MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(542) & Chr(13) & lng(543) & Chr(13) & lng(544) & Chr(13) & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                                    ReDim my11(2)
                                    my11(0) = ListView1.Items(indx1).SubItems(1).Text
                                    my11(1) = ListView1.Items(indx1).SubItems(2).Text
                                    my11(2) = ListView1.Items(indx1).SubItems(3).Text
                                    ListView18.Items.Add(ListView1.Items(indx1).Text).SubItems.AddRange(my11)
                                Else
                                    MsgBox(lng(546))
                                    Exit Function
                                End If
                            End If
                        Else
                        End If
                    Next
                    ' For each staged row, deletes every target row with the same name and the
                    ' same folder. The inner loop runs backwards, so RemoveAt does not shift rows
                    ' that have not yet been visited.
                    For my10 = 0 To ListView18.Items.Count - 1
                        For my12 = ListView1.Items.Count - 1 To 0 Step -1
                            If StrComp(ListView1.Items(my12).Text, ListView18.Items(my10).Text) = 0 And StrComp(ListView1.Items(my12).SubItems(2).Text, ListView18.Items(my10).SubItems(2).Text) = 0 Then
                                ListView1.Items.RemoveAt(my12)
                            End If
                        Next

                    Next
                    'attatch new line
                    ListView1.Items.Add(nam44).SubItems.AddRange(paths)
                End If
                '-------------------------
                If tarnuts = 1 Then
                    ' Same limit as the ListView1 branch, applied to ListView19.
                    If ListView19.Items.Count > 99 Then
                        MsgBox(lng(532))
                        Exit Function
                    End If
                    ' Same four tests as the ListView1 branch, run over ListView19 rows with the
                    ' same name. Staged rows still go to the shared ListView18.
                    For me1 = 0 To ListView19.Items.Count - 1
                        If ListView19.Items.Item(me1).Text = nam44 Then
                            regdrv = ListView19.Items(me1).SubItems(2).Text
                            regpath = ListView19.Items(me1).SubItems(3).Text
                            If StrComp(paths(1) & "" + "\", Mid(regdrv + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) = Len(regdrv) Then ' if selected volume root and same as registered volume root
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(537) & Chr(13) & lng(538))
                                Exit Function
                            ElseIf StrComp(Mid(paths(1) & "" + "\", 1, Len(regdrv) + 1), regdrv & "" + "\") = 0 And Len(paths(1)) > Len(regdrv) And regpath = lng(177) Then ' if selected path is subfolder of drive root and drive root is already registered as recursive
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf regdrv = lng(519) Then
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf StrComp(paths(1) & "" + "\", Mid(regdrv & "" + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) < Len(regdrv) And paths(2) = lng(177) Then ' if selected path is not a subfolder of one of  drive root, in which subfolder resides(is registered), but a parent folder and if recursive for selected path and parent path
                                If (MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(542) & Chr(13) & lng(543) & Chr(13) & lng(544) & Chr(13) & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                                    ReDim my1(2)
                                    my1(0) = ListView19.Items(me1).SubItems(1).Text
                                    my1(1) = ListView19.Items(me1).SubItems(2).Text
                                    my1(2) = ListView19.Items(me1).SubItems(3).Text
                                    ListView18.Items.Add(ListView19.Items(me1).Text).SubItems.AddRange(my1)
                                Else
                                    MsgBox(lng(546))
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                    ' Removes staged rows from ListView19 by name and folder, counting down for
                    ' the same index reason as above.
                    For my2 = 0 To ListView18.Items.Count - 1
                        For my3 = ListView19.Items.Count - 1 To 0 Step -1
                            If StrComp(ListView19.Items(my3).Text, ListView18.Items(my2).Text) = 0 And StrComp(ListView19.Items(my3).SubItems(2).Text, ListView18.Items(my2).SubItems(2).Text) = 0 Then ' delete  dublicates
                                ListView19.Items.RemoveAt(my3)
                            End If
                        Next

                    Next
                    'attatch new line
                    ListView19.Items.Add(nam44).SubItems.AddRange(paths)
                End If
                '-------------------------
                If tarnuts = 2 Then
                    ' Same limit as the ListView1 branch, applied to ListView20.
                    If ListView20.Items.Count > 99 Then
                        MsgBox(lng(532))
                        Exit Function
                    End If
                    ' Same four tests as the ListView1 branch, run over ListView20 rows with the
                    ' same name.
                    For meu1 = 0 To ListView20.Items.Count - 1
                        If ListView20.Items.Item(meu1).Text = nam44 Then
                            regdrv = ListView20.Items(meu1).SubItems(2).Text
                            regpath = ListView20.Items(meu1).SubItems(3).Text
                            If StrComp(paths(1) & "" + "\", Mid(regdrv + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) = Len(regdrv) Then ' if selected volume root and same as registered volume root
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(537) & Chr(13) & lng(538))
                                Exit Function
                            ElseIf StrComp(Mid(paths(1) & "" + "\", 1, Len(regdrv) + 1), regdrv & "" + "\") = 0 And Len(paths(1)) > Len(regdrv) And regpath = lng(177) Then ' if selected path is subfolder of drive root and drive root is already registered as recursive
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf regdrv = lng(519) Then
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf StrComp(paths(1) & "" + "\", Mid(regdrv & "" + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) < Len(regdrv) And paths(2) = lng(177) Then ' if selected path is not a subfolder of one of  drive root, in which subfolder resides(is registered), but a parent folder and if recursive for selected path and parent path
                                If (MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(542) & Chr(13) & lng(543) & Chr(13) & lng(544) & Chr(13) & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                                    ReDim meuz(2)
                                    meuz(0) = ListView20.Items(meu1).SubItems(1).Text
                                    meuz(1) = ListView20.Items(meu1).SubItems(2).Text
                                    meuz(2) = ListView20.Items(meu1).SubItems(3).Text
                                    ListView18.Items.Add(ListView20.Items(meu1).Text).SubItems.AddRange(meuz)
                                Else
                                    MsgBox(lng(546))
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                    ' Removes staged rows from ListView20 by name and folder, counting down so
                    ' removals do not skip rows.
                    For my6 = 0 To ListView18.Items.Count - 1
                        For my7 = ListView20.Items.Count - 1 To 0 Step -1
                            If StrComp(ListView20.Items(my7).Text, ListView18.Items(my6).Text) = 0 And StrComp(ListView20.Items(my7).SubItems(2).Text, ListView18.Items(my6).SubItems(2).Text) = 0 Then ' delete  dublicates
                                ListView20.Items.RemoveAt(my7)
                            End If
                        Next

                    Next
                    'attatch new line
                    ListView20.Items.Add(nam44).SubItems.AddRange(paths)
                End If
                '-------------------------
                If tarnuts = 3 Then
                    ' Same limit as the ListView1 branch, applied to ListView21.
                    If ListView21.Items.Count > 99 Then
                        MsgBox(lng(532))
                        Exit Function
                    End If
                    ' Same four tests as the ListView1 branch, run over ListView21 rows with the
                    ' same name.
                    For me20 = 0 To ListView21.Items.Count - 1

                        If ListView21.Items.Item(me20).Text = nam44 Then
                            regdrv = ListView21.Items(me20).SubItems(2).Text
                            regpath = ListView21.Items(me20).SubItems(3).Text
                            If StrComp(paths(1) & "" + "\", Mid(regdrv + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) = Len(regdrv) Then ' if selected volume root and same as registered volume root
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(537) & Chr(13) & lng(538))
                                Exit Function
                            ElseIf StrComp(Mid(paths(1) & "" + "\", 1, Len(regdrv) + 1), regdrv & "" + "\") = 0 And Len(paths(1)) > Len(regdrv) And regpath = lng(177) Then ' if selected path is subfolder of drive root and drive root is already registered as recursive
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf regdrv = lng(519) Then
                                MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(539) & Chr(13) & lng(540) & Chr(13) & lng(541))
                                Exit Function
                            ElseIf StrComp(paths(1) & "" + "\", Mid(regdrv & "" + "\", 1, Len(paths(1)) + 1)) = 0 And Len(paths(1)) < Len(regdrv) And paths(2) = lng(177) Then ' if selected path is not a subfolder of one of  drive root, in which subfolder resides(is registered), but a parent folder and if recursive for selected path and parent path
                                If (MsgBox(lng(549) & " " & Chr(34) & nam44 & Chr(34) & " " & lng(542) & Chr(13) & lng(543) & Chr(13) & lng(544) & Chr(13) & lng(545), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok) Then
                                    ReDim we11(2)
                                    we11(0) = ListView21.Items(me20).SubItems(1).Text
                                    we11(1) = ListView21.Items(me20).SubItems(2).Text
                                    we11(2) = ListView21.Items(me20).SubItems(3).Text
                                    ListView18.Items.Add(ListView21.Items(me20).Text).SubItems.AddRange(we11)
                                Else
                                    MsgBox(lng(546))
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                    ' Removes staged rows from ListView21 by name and folder before the new row is
                    ' appended. The new row itself can never be removed here, because it is added
                    ' after this loop.
                    For pl20 = 0 To ListView18.Items.Count - 1
                        For o1 = ListView21.Items.Count - 1 To 0 Step -1
                            If StrComp(ListView21.Items(o1).Text, ListView18.Items(pl20).Text) = 0 And StrComp(ListView21.Items(o1).SubItems(2).Text, ListView18.Items(pl20).SubItems(2).Text) = 0 Then ' delete  dublicates
                                ListView21.Items.RemoveAt(o1)
                            End If
                        Next

                    Next
                    'attatch new line
                    ListView21.Items.Add(nam44).SubItems.AddRange(paths)
                End If
        End Select
    End Function

End Class
