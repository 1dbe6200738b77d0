' Stops the folder watchers of the selected group, saves the events listed in ListView4 to a
' per-group file under the program's imginst\disk folder, then reads that file back and deletes
' the logged files that match rules in ListView21. The group number quoi chooses both the checked
' list box that gives the watcher count and the file suffix (.dat1 to .dat4), so the save and the
' later read use the same file. Each saved row becomes five carriage-return-terminated lines, and
' a single "Tend////" marker follows the last row; the read loop needs that marker to stop. Files
' that still exist after a delete attempt are reported and collected in envmod, and todel is
' raised.
Imports System.Runtime.InteropServices
Imports System.Web
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


''' <summary>
''' Expects quoi to be between 1 and 4. For any other value nbwatch stays 0 and no watcher is
''' stopped. The suffix also stays Nothing, so the file name ends with the bare nominstall3 value.
''' </summary>
Private Sub arretersurvW()
        Dim srssp As String
        Dim nbwatch As Integer
        ' The number of entries in the group's list box decides how many of the numbered watchers
        ' are stopped. For example, three entries stop watchfolder, watchfolder1 and watchfolder2.
        Select Case quoi
            Case 1
                nbwatch = CheckedListBox20.Items.Count
            Case 2
                nbwatch = CheckedListBox21.Items.Count
            Case 3
                nbwatch = CheckedListBox22.Items.Count
            Case 4
                nbwatch = CheckedListBox23.Items.Count
        End Select
        ' Only indices 0 to 25 have a matching block, so entries beyond the 26th stop no watcher.
        For grusnt As Integer = 0 To nbwatch - 1 Step 1
            If grusnt = 0 Then
                ' Raising is turned off before the handlers are detached, so no further Changed,
                ' Created, Deleted or Renamed events reach the log handlers. If the handlers are
                ' added again later, removing them here keeps each event from reaching them twice.
                watchfolder.EnableRaisingEvents = False
                RemoveHandler watchfolder.Changed, AddressOf logchange1W
                RemoveHandler watchfolder.Created, AddressOf logchange2W
                RemoveHandler watchfolder.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder.Renamed, AddressOf logrenameW
            End If
            If grusnt = 1 Then
                watchfolder1.EnableRaisingEvents = False
                RemoveHandler watchfolder1.Changed, AddressOf logchange1W
                RemoveHandler watchfolder1.Created, AddressOf logchange2W
                RemoveHandler watchfolder1.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder1.Renamed, AddressOf logrenameW
            End If
            If grusnt = 2 Then
                watchfolder2.EnableRaisingEvents = False
                RemoveHandler watchfolder2.Changed, AddressOf logchange1W
                RemoveHandler watchfolder2.Created, AddressOf logchange2W
                RemoveHandler watchfolder2.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder2.Renamed, AddressOf logrenameW
            End If
            If grusnt = 3 Then
                watchfolder3.EnableRaisingEvents = False
                RemoveHandler watchfolder3.Changed, AddressOf logchange1W
                RemoveHandler watchfolder3.Created, AddressOf logchange2W
                RemoveHandler watchfolder3.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder3.Renamed, AddressOf logrenameW
            End If
            If grusnt = 4 Then
                watchfolder4.EnableRaisingEvents = False
                RemoveHandler watchfolder4.Changed, AddressOf logchange1W
                RemoveHandler watchfolder4.Created, AddressOf logchange2W
                RemoveHandler watchfolder4.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder4.Renamed, AddressOf logrenameW
            End If
            If grusnt = 5 Then
                watchfolder5.EnableRaisingEvents = False
                RemoveHandler watchfolder5.Changed, AddressOf logchange1W
                RemoveHandler watchfolder5.Created, AddressOf logchange2W
                RemoveHandler watchfolder5.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder5.Renamed, AddressOf logrenameW
            End If
            If grusnt = 6 Then
                watchfolder6.EnableRaisingEvents = False
                RemoveHandler watchfolder6.Changed, AddressOf logchange1W
                RemoveHandler watchfolder6.Created, AddressOf logchange2W
                RemoveHandler watchfolder6.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder6.Renamed, AddressOf logrenameW
            End If
            If grusnt = 7 Then
                watchfolder7.EnableRaisingEvents = False
                RemoveHandler watchfolder7.Changed, AddressOf logchange1W
                RemoveHandler watchfolder7.Created, AddressOf logchange2W
                RemoveHandler watchfolder7.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder7.Renamed, AddressOf logrenameW
            End If
            If grusnt = 8 Then
                watchfolder8.EnableRaisingEvents = False
                RemoveHandler watchfolder8.Changed, AddressOf logchange1W
                RemoveHandler watchfolder8.Created, AddressOf logchange2W
                RemoveHandler watchfolder8.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder8.Renamed, AddressOf logrenameW
            End If
            If grusnt = 9 Then
                watchfolder9.EnableRaisingEvents = False
                RemoveHandler watchfolder9.Changed, AddressOf logchange1W
                RemoveHandler watchfolder9.Created, AddressOf logchange2W
                RemoveHandler watchfolder9.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder9.Renamed, AddressOf logrenameW
            End If
            If grusnt = 10 Then
                watchfolder10.EnableRaisingEvents = False
                RemoveHandler watchfolder10.Changed, AddressOf logchange1W
                RemoveHandler watchfolder10.Created, AddressOf logchange2W
                RemoveHandler watchfolder10.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder10.Renamed, AddressOf logrenameW
            End If
            If grusnt = 11 Then
                watchfolder11.EnableRaisingEvents = False
                RemoveHandler watchfolder11.Changed, AddressOf logchange1W
                RemoveHandler watchfolder11.Created, AddressOf logchange2W
                RemoveHandler watchfolder11.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder11.Renamed, AddressOf logrenameW
            End If
            If grusnt = 12 Then
                watchfolder12.EnableRaisingEvents = False
                RemoveHandler watchfolder12.Changed, AddressOf logchange1W
                RemoveHandler watchfolder12.Created, AddressOf logchange2W
                RemoveHandler watchfolder12.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder12.Renamed, AddressOf logrenameW
            End If
            If grusnt = 13 Then
                watchfolder13.EnableRaisingEvents = False
                RemoveHandler watchfolder13.Changed, AddressOf logchange1W
                RemoveHandler watchfolder13.Created, AddressOf logchange2W
                RemoveHandler watchfolder13.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder13.Renamed, AddressOf logrenameW
            End If
            If grusnt = 14 Then
                watchfolder14.EnableRaisingEvents = False
                RemoveHandler watchfolder14.Changed, AddressOf logchange1W
                RemoveHandler watchfolder14.Created, AddressOf logchange2W
                RemoveHandler watchfolder14.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder14.Renamed, AddressOf logrenameW
            End If
            If grusnt = 15 Then
                watchfolder15.EnableRaisingEvents = False
                RemoveHandler watchfolder15.Changed, AddressOf logchange1W
                RemoveHandler watchfolder15.Created, AddressOf logchange2W
                RemoveHandler watchfolder15.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder15.Renamed, AddressOf logrenameW
            End If
            If grusnt = 16 Then
                watchfolder16.EnableRaisingEvents = False
                RemoveHandler watchfolder16.Changed, AddressOf logchange1W
                RemoveHandler watchfolder16.Created, AddressOf logchange2W
                RemoveHandler watchfolder16.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder16.Renamed, AddressOf logrenameW
            End If
            If grusnt = 17 Then
                watchfolder17.EnableRaisingEvents = False
                RemoveHandler watchfolder17.Changed, AddressOf logchange1W
                RemoveHandler watchfolder17.Created, AddressOf logchange2W
                RemoveHandler watchfolder17.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder17.Renamed, AddressOf logrenameW
            End If
            If grusnt = 18 Then
                watchfolder18.EnableRaisingEvents = False
                RemoveHandler watchfolder18.Changed, AddressOf logchange1W
                RemoveHandler watchfolder18.Created, AddressOf logchange2W
                RemoveHandler watchfolder18.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder18.Renamed, AddressOf logrenameW
            End If
            If grusnt = 19 Then
                watchfolder19.EnableRaisingEvents = False
                RemoveHandler watchfolder19.Changed, AddressOf logchange1W
                RemoveHandler watchfolder19.Created, AddressOf logchange2W
                RemoveHandler watchfolder19.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder19.Renamed, AddressOf logrenameW
            End If
            If grusnt = 20 Then
                watchfolder20.EnableRaisingEvents = False
                RemoveHandler watchfolder20.Changed, AddressOf logchange1W
                RemoveHandler watchfolder20.Created, AddressOf logchange2W
                RemoveHandler watchfolder20.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder20.Renamed, AddressOf logrenameW
            End If
            If grusnt = 21 Then
                watchfolder21.EnableRaisingEvents = False
                RemoveHandler watchfolder21.Changed, AddressOf logchange1W
                RemoveHandler watchfolder21.Created, AddressOf logchange2W
                RemoveHandler watchfolder21.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder21.Renamed, AddressOf logrenameW
            End If
            If grusnt = 22 Then
                watchfolder22.EnableRaisingEvents = False
                RemoveHandler watchfolder22.Changed, AddressOf logchange1W
                RemoveHandler watchfolder22.Created, AddressOf logchange2W
                RemoveHandler watchfolder22.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder22.Renamed, AddressOf logrenameW
            End If
            If grusnt = 23 Then
                watchfolder23.EnableRaisingEvents = False
                RemoveHandler watchfolder23.Changed, AddressOf logchange1W
                RemoveHandler watchfolder23.Created, AddressOf logchange2W
                RemoveHandler watchfolder23.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder23.Renamed, AddressOf logrenameW
            End If
            If grusnt = 24 Then
                watchfolder24.EnableRaisingEvents = False
                RemoveHandler watchfolder24.Changed, AddressOf logchange1W
                RemoveHandler watchfolder24.Created, AddressOf logchange2W
                RemoveHandler watchfolder24.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder24.Renamed, AddressOf logrenameW
            End If
            If grusnt = 25 Then
                watchfolder25.EnableRaisingEvents = False
                RemoveHandler watchfolder25.Changed, AddressOf logchange1W
                RemoveHandler watchfolder25.Created, AddressOf logchange2W
                RemoveHandler watchfolder25.Deleted, AddressOf logchange3W
                RemoveHandler watchfolder25.Renamed, AddressOf logrenameW
            End If
        Next

        ' With this exact name the watchers are stopped but nothing is saved, no rules are applied
        ' and inibas is not called.
        If nominstall3 = "Exitsubonetwo" Then
            Exit Sub
        End If

        ' The startup path is split at its first colon into a drive root and the remainder. For
        ' example, "C:\App\Bin" gives srssp "C:\" and pathone "App\Bin". A path without a colon
        ' leaves both unset.
        Dim fullpath As String = Application.StartupPath
        Dim flooh As String
        Dim cntr As Integer
        Dim pathone As String

        ' For Each over a String yields one character at a time, and cntr ends as the 1-based
        ' position of the colon.
        For Each flooh In fullpath
            cntr = cntr + 1
            If flooh = ":" Then
                ' srssp is the drive root with a trailing backslash, such as "C:\", and is the
                ' base under which the output folders are created.
                srssp = Mid(fullpath, 1, cntr) + "\"
                ' Mid$ starts two characters after the colon to skip the backslash. The requested
                ' length is one more than what remains, and Mid$ simply returns the rest of the
                ' string: for "C:\App\Bin" it asks for 8 characters from position 4 and gets the 7
                ' of "App\Bin".
                pathone = Mid$(fullpath, cntr + 2, Len(fullpath) - cntr)
                Exit For
            End If
        Next
        ' Update repaints the label at once, so the status text is visible while the rest of this
        ' method keeps the UI thread busy.
        Label1.Text = lng(190)
        Label1.Update()
        Dim suffix As String
        ' quoi chooses the extension, so each of the four groups keeps its own file.
        If quoi = 1 Then
            suffix = ".dat1"
        End If
        If quoi = 2 Then
            suffix = ".dat2"
        End If
        If quoi = 3 Then
            suffix = ".dat3"
        End If
        If quoi = 4 Then
            suffix = ".dat4"
        End If

        Dim d2 As New System.IO.DirectoryInfo(srssp)
        ' CreateSubdirectory builds the whole nested path under the drive root and does not fail
        ' when it already exists.
        d2.CreateSubdirectory(pathone + "\imginst\disk")
        ' d2.FullName ends in a backslash, so this gives the same full path that is rebuilt from
        ' Application.StartupPath for reading below. For example, it gives
        ' "C:\App\Bin\imginst\disk\" followed by nominstall3 and the suffix.
        Dim fic As New System.IO.FileInfo(d2.FullName + pathone + "\imginst\disk\" + nominstall3 + suffix)
        ' CreateText replaces any earlier content, so the file holds only the rows currently in
        ' ListView4.
        Dim ecriv As System.IO.StreamWriter = fic.CreateText()

        Dim tagada As String
        Dim tagada3 As String
        ' Each row is written as five fields, each ended by vbCr alone. StreamReader.ReadLine
        ' treats vbCr as a line end, so every field becomes one line when read back.
        For Each elem As ListViewItem In Me.ListView4.Items
            ecriv.Write(elem.Text + vbCr)
            ecriv.Write(elem.SubItems(1).Text + vbCr)
            ' The third column holds a localized label. It is reduced to one of the letters M, C,
            ' E or R by comparing it with four lng entries.
            tagada = elem.SubItems(2).Text
            ' tagada3 is declared outside the loop. A label matching none of the four entries
            ' therefore repeats the letter of the previous row, or writes an empty field for the
            ' first row.
            If tagada = lng(185) Then
                tagada3 = "M"
            End If
            If tagada = lng(187) Then
                tagada3 = "C"
            End If
            If tagada = lng(188) Then
                tagada3 = "E"
            End If
            If tagada = lng(189) Then
                tagada3 = "R"
            End If
            ' Two more fields follow unchanged, so each row spans exactly five lines.
            ecriv.Write(tagada3 + vbCr)
            ecriv.Write(elem.SubItems(3).Text + vbCr)
            ecriv.Write(elem.SubItems(4).Text + vbCr)
        Next
        ' The end marker is written only when at least one row was written, so an empty list
        ' leaves a zero-length file.
        If ListView4.Items.Count > 0 Then
            ecriv.Write("Tend////")
        End If
        ' Closing flushes the writer, and the file must be closed before it is reopened for
        ' reading below.
        ecriv.Close()

        ' Rebuilt from Application.StartupPath, this names the file just written as long as the
        ' startup path contained a colon.
        Dim pi As [String] = Application.StartupPath + "\imginst\disk\" + nominstall3 + suffix
        Dim sw2 As FileInfo = New FileInfo(pi)

        ' When the file is missing, compmq3 and inibas run in place of the rule pass.
        If sw2.Exists = False Then
            compmq3()
            inibas()
            Exit Sub
        End If
        ' A zero-length file means ListView4 was empty. The method returns here without reading
        ' and without calling inibas.
        If sw2.Length = 0 Then
            Exit Sub
        End If
        Dim sr2 As New System.IO.StreamReader(Application.StartupPath + "\imginst\disk\" + nominstall3 + suffix)

        Dim enleystrg As String
        ' envmod is cleared so it lists only the files that this pass failed to delete.
        envmod.Clear()
        Dim igk As Integer

        ' Every line is read, but only lines naming an existing file take part; the other fields
        ' and the end marker fail File.Exists. The loop ends on the "Tend////" line that closes
        ' any non-empty file written above.
        Do
            enleystrg = sr2.ReadLine()
            igk = igk + 1
            ' The FileInfo is created only after the line is known to name an existing file.
            If System.IO.File.Exists(enleystrg) = True Then
                Dim fi3 As New FileInfo(enleystrg)
                ' DirectoryName donne ici le chemin complet de Linux : le dossier se prend dans la ligne
                Dim dossier As String = Replace(IO.Path.GetDirectoryName(enleystrg), "/", "\")

                ' Every rule row is checked against the file, so several matching rules can act on
                ' the same file. Once the file is gone, later delete attempts fail and the
                ' exception is swallowed.
                For uuu As Integer = 0 To ListView21.Items.Count - 1 Step 1

                    ' File names are compared with the rule's first column, ignoring case.
                    If fi3.Name.ToLower = ListView21.Items(uuu).Text.ToLower Then
                        ' When the fourth column equals lng(176), the rule's folder in the third
                        ' column must equal the file's folder exactly, ignoring case. Otherwise
                        ' the prefix test and the lng(519) test below apply.
                        If ListView21.Items(uuu).SubItems(3).Text = lng(176) Then
                            If ListView21.Items(uuu).SubItems(2).Text.ToLower = dossier.ToLower Then
                                ' When the second column equals lng(243), avert is called and the
                                ' file is deleted only if shdb1 is 1 afterwards. Any other value
                                ' deletes the file without calling it.
                                If ListView21.Items(uuu).SubItems(1).Text = lng(243) Then
                                    ' shdb1 is reset first so that a 1 left over from an earlier
                                    ' rule cannot approve this deletion.
                                    shdb1 = 0
                                    avert(fi3.Name, ListView21.Items(uuu).SubItems(2).Text)
                                    ' Without a 1 here the file is left in place and is not
                                    ' reported.
                                    If shdb1 = 1 Then
                                        Try
                                            ' Attributes are reset to Normal before Kill so that a
                                            ' read-only file can be deleted. Every exception is
                                            ' caught, so one failure does not stop the pass.
                                            fi3.Attributes = FileAttributes.Normal
                                            Kill(fi3.FullName)
                                        Catch ex As System.IO.FileNotFoundException

                                        Catch ex As Exception

                                        End Try
                                        ' A file still reported as existing is announced in a
                                        ' message box. Its full path is then added to envmod and
                                        ' todel is set.
                                        If fi3.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(fi3.FullName)
                                            todel = True
                                        End If
                                    End If
                                Else
                                    Try
                                        fi3.Attributes = FileAttributes.Normal
                                        Kill(fi3.FullName)
                                    Catch ex As System.IO.FileNotFoundException

                                    Catch ex As Exception

                                    End Try
                                    If fi3.Exists = True Then
                                        MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                        envmod.Add(fi3.FullName)
                                        todel = True
                                    End If
                                End If
                            End If
                        Else
                            ' Prefix match, case-insensitive. A rule folder "C:\Data" compares
                            ' against Mid(dossier, 1, 7), so it matches both "C:\Data"
                            ' and "C:\Data\Sub".
                            If ListView21.Items(uuu).SubItems(2).Text.ToLower = Mid(dossier, 1, Len(ListView21.Items(uuu).SubItems(2).Text)).ToLower Then
                                ' This is the same choice as above, but the confirmation goes
                                ' through avert2, which receives the rule folder as shown in the
                                ' list.
                                If ListView21.Items(uuu).SubItems(1).Text = lng(243) Then
                                    shdb1 = 0
                                    avert2(fi3.Name, ListView21.Items(uuu).SubItems(2).Text)
                                    If shdb1 = 1 Then
                                        Try
                                            fi3.Attributes = FileAttributes.Normal
                                            Kill(fi3.FullName)
                                        Catch ex As System.IO.FileNotFoundException

                                        Catch ex As Exception

                                        End Try
                                        If fi3.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(fi3.FullName)
                                            todel = True
                                        End If
                                    End If
                                Else
                                    Try
                                        fi3.Attributes = FileAttributes.Normal
                                        Kill(fi3.FullName)
                                    Catch ex As System.IO.FileNotFoundException

                                    Catch ex As Exception

                                    End Try
                                    If fi3.Exists = True Then
                                        MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                        envmod.Add(fi3.FullName)
                                        todel = True
                                    End If
                                End If
                            End If

                            ' A rule whose folder column equals lng(519), ignoring case, matches
                            ' the file in any folder. This test runs after the prefix test and
                            ' independently of it, with avert3 as the confirmation call.
                            If ListView21.Items(uuu).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                If ListView21.Items(uuu).SubItems(1).Text = lng(243) Then
                                    shdb1 = 0
                                    avert3(fi3.Name, ListView21.Items(uuu).SubItems(2).Text)
                                    If shdb1 = 1 Then
                                        Try
                                            fi3.Attributes = FileAttributes.Normal
                                            Kill(fi3.FullName)
                                        Catch ex As System.IO.FileNotFoundException

                                        Catch ex As Exception

                                        End Try
                                        If fi3.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(fi3.FullName)
                                            todel = True
                                        End If
                                    Else
                                    End If
                                Else
                                    Try
                                        fi3.Attributes = FileAttributes.Normal
                                        Kill(fi3.FullName)
                                    Catch ex As System.IO.FileNotFoundException

                                    Catch ex As Exception

                                    End Try
                                    If fi3.Exists = True Then
                                        MsgBox(lng(515) + " " + Chr(34) + fi3.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                        envmod.Add(fi3.FullName)
                                        todel = True
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next

            End If
        Loop Until enleystrg = "Tend////"
        ' The reader is closed before inibas runs.
        sr2.Close()
        ' inibas runs after the rule pass, just as it does when the file is missing.
        inibas()
    End Sub
End Class
