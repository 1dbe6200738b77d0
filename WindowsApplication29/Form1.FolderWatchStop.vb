' Stops the folder watchers for the list chosen by quoi, then saves a cleaned entry list and
' deletes files based on it. First, it detaches the Created, Deleted and Renamed handlers from as
' many watchfolder objects as the chosen CheckedListBox has items. It then prunes ListBox5 and
' writes the remaining lines, plus a terminator, to a file under imginst\disk beside the program,
' named from nominstall3. It reads that file back line by line. For lists 1 and 2, each recorded
' path is matched against the rows of ListView1 or ListView19, and matching files are deleted
' either directly or after a prompt through avert, avert2 or avert3, which reports back through
' shdb1. Files that remain are announced, added to envmod and flagged through todel, so quoi and
' nominstall3 must be set before the call.
Imports System
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ControlChars
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two stages that share quoi: watcher teardown, then saving and replaying ListBox5. It
    ''' returns early in three places: on the marker value in nominstall3, on a missing saved file
    ''' (after compmq3 and inibas), and on an empty saved file (without calling inibas).
    ''' </summary>
    Private Sub arretersurv()

        ' nbsurv takes the item count of the CheckedListBox picked by quoi; for any quoi outside 1
        ' to 4 it stays 0, so no watcher is touched.
        Dim nbsurv As Integer
        Select Case quoi
            Case 1
                nbsurv = CheckedListBox20.Items.Count
            Case 2
                nbsurv = CheckedListBox21.Items.Count
            Case 3
                nbsurv = CheckedListBox22.Items.Count
            Case 4
                nbsurv = CheckedListBox23.Items.Count
        End Select

        Dim w As Integer
        ' Watcher w is handled while w is below nbsurv, so 3 items stop watchfolder, watchfolder1
        ' and watchfolder2. Only indexes 0 through 25 have a branch, so items beyond the 26th stop
        ' nothing further.
        For w = 0 To nbsurv - 1
            If w = 0 Then
                ' Events are switched off before the three delegates are detached. If they stayed
                ' attached, re-adding them later would make each event call its handler twice.
                watchfolder.EnableRaisingEvents = False
                RemoveHandler watchfolder.Created, AddressOf logchange2
                RemoveHandler watchfolder.Deleted, AddressOf logchange3
                RemoveHandler watchfolder.Renamed, AddressOf logrename
            End If
            If w = 1 Then
                watchfolder1.EnableRaisingEvents = False
                RemoveHandler watchfolder1.Created, AddressOf logchange2
                RemoveHandler watchfolder1.Deleted, AddressOf logchange3
                RemoveHandler watchfolder1.Renamed, AddressOf logrename
            End If
            If w = 2 Then
                watchfolder2.EnableRaisingEvents = False
                RemoveHandler watchfolder2.Created, AddressOf logchange2
                RemoveHandler watchfolder2.Deleted, AddressOf logchange3
                RemoveHandler watchfolder2.Renamed, AddressOf logrename
            End If
            If w = 3 Then
                watchfolder3.EnableRaisingEvents = False
                RemoveHandler watchfolder3.Created, AddressOf logchange2
                RemoveHandler watchfolder3.Deleted, AddressOf logchange3
                RemoveHandler watchfolder3.Renamed, AddressOf logrename
            End If
            If w = 4 Then
                watchfolder4.EnableRaisingEvents = False
                RemoveHandler watchfolder4.Created, AddressOf logchange2
                RemoveHandler watchfolder4.Deleted, AddressOf logchange3
                RemoveHandler watchfolder4.Renamed, AddressOf logrename
            End If
            If w = 5 Then
                watchfolder5.EnableRaisingEvents = False
                RemoveHandler watchfolder5.Created, AddressOf logchange2
                RemoveHandler watchfolder5.Deleted, AddressOf logchange3
                RemoveHandler watchfolder5.Renamed, AddressOf logrename
            End If
            If w = 6 Then
                watchfolder6.EnableRaisingEvents = False
                RemoveHandler watchfolder6.Created, AddressOf logchange2
                RemoveHandler watchfolder6.Deleted, AddressOf logchange3
                RemoveHandler watchfolder6.Renamed, AddressOf logrename
            End If
            If w = 7 Then
                watchfolder7.EnableRaisingEvents = False
                RemoveHandler watchfolder7.Created, AddressOf logchange2
                RemoveHandler watchfolder7.Deleted, AddressOf logchange3
                RemoveHandler watchfolder7.Renamed, AddressOf logrename
            End If
            If w = 8 Then
                watchfolder8.EnableRaisingEvents = False
                RemoveHandler watchfolder8.Created, AddressOf logchange2
                RemoveHandler watchfolder8.Deleted, AddressOf logchange3
                RemoveHandler watchfolder8.Renamed, AddressOf logrename
            End If
            If w = 9 Then
                watchfolder9.EnableRaisingEvents = False
                RemoveHandler watchfolder9.Created, AddressOf logchange2
                RemoveHandler watchfolder9.Deleted, AddressOf logchange3
                RemoveHandler watchfolder9.Renamed, AddressOf logrename
            End If
            If w = 10 Then
                watchfolder10.EnableRaisingEvents = False
                RemoveHandler watchfolder10.Created, AddressOf logchange2
                RemoveHandler watchfolder10.Deleted, AddressOf logchange3
                RemoveHandler watchfolder10.Renamed, AddressOf logrename
            End If
            If w = 11 Then
                watchfolder11.EnableRaisingEvents = False
                RemoveHandler watchfolder11.Created, AddressOf logchange2
                RemoveHandler watchfolder11.Deleted, AddressOf logchange3
                RemoveHandler watchfolder11.Renamed, AddressOf logrename
            End If
            If w = 12 Then
                watchfolder12.EnableRaisingEvents = False
                RemoveHandler watchfolder12.Created, AddressOf logchange2
                RemoveHandler watchfolder12.Deleted, AddressOf logchange3
                RemoveHandler watchfolder12.Renamed, AddressOf logrename
            End If
            If w = 13 Then
                watchfolder13.EnableRaisingEvents = False
                RemoveHandler watchfolder13.Created, AddressOf logchange2
                RemoveHandler watchfolder13.Deleted, AddressOf logchange3
                RemoveHandler watchfolder13.Renamed, AddressOf logrename
            End If
            If w = 14 Then
                watchfolder14.EnableRaisingEvents = False
                RemoveHandler watchfolder14.Created, AddressOf logchange2
                RemoveHandler watchfolder14.Deleted, AddressOf logchange3
                RemoveHandler watchfolder14.Renamed, AddressOf logrename
            End If
            If w = 15 Then
                watchfolder15.EnableRaisingEvents = False
                RemoveHandler watchfolder15.Created, AddressOf logchange2
                RemoveHandler watchfolder15.Deleted, AddressOf logchange3
                RemoveHandler watchfolder15.Renamed, AddressOf logrename
            End If
            If w = 16 Then
                watchfolder16.EnableRaisingEvents = False
                RemoveHandler watchfolder16.Created, AddressOf logchange2
                RemoveHandler watchfolder16.Deleted, AddressOf logchange3
                RemoveHandler watchfolder16.Renamed, AddressOf logrename
            End If
            If w = 17 Then
                watchfolder17.EnableRaisingEvents = False
                RemoveHandler watchfolder17.Created, AddressOf logchange2
                RemoveHandler watchfolder17.Deleted, AddressOf logchange3
                RemoveHandler watchfolder17.Renamed, AddressOf logrename
            End If
            If w = 18 Then
                watchfolder18.EnableRaisingEvents = False
                RemoveHandler watchfolder18.Created, AddressOf logchange2
                RemoveHandler watchfolder18.Deleted, AddressOf logchange3
                RemoveHandler watchfolder18.Renamed, AddressOf logrename
            End If
            If w = 19 Then
                watchfolder19.EnableRaisingEvents = False
                RemoveHandler watchfolder19.Created, AddressOf logchange2
                RemoveHandler watchfolder19.Deleted, AddressOf logchange3
                RemoveHandler watchfolder19.Renamed, AddressOf logrename
            End If
            If w = 20 Then
                watchfolder20.EnableRaisingEvents = False
                RemoveHandler watchfolder20.Created, AddressOf logchange2
                RemoveHandler watchfolder20.Deleted, AddressOf logchange3
                RemoveHandler watchfolder20.Renamed, AddressOf logrename
            End If
            If w = 21 Then
                watchfolder21.EnableRaisingEvents = False
                RemoveHandler watchfolder21.Created, AddressOf logchange2
                RemoveHandler watchfolder21.Deleted, AddressOf logchange3
                RemoveHandler watchfolder21.Renamed, AddressOf logrename
            End If
            If w = 22 Then
                watchfolder22.EnableRaisingEvents = False
                RemoveHandler watchfolder22.Created, AddressOf logchange2
                RemoveHandler watchfolder22.Deleted, AddressOf logchange3
                RemoveHandler watchfolder22.Renamed, AddressOf logrename
            End If
            If w = 23 Then
                watchfolder23.EnableRaisingEvents = False
                RemoveHandler watchfolder23.Created, AddressOf logchange2
                RemoveHandler watchfolder23.Deleted, AddressOf logchange3
                RemoveHandler watchfolder23.Renamed, AddressOf logrename
            End If
            If w = 24 Then
                watchfolder24.EnableRaisingEvents = False
                RemoveHandler watchfolder24.Created, AddressOf logchange2
                RemoveHandler watchfolder24.Deleted, AddressOf logchange3
                RemoveHandler watchfolder24.Renamed, AddressOf logrename
            End If
            If w = 25 Then
                watchfolder25.EnableRaisingEvents = False
                RemoveHandler watchfolder25.Created, AddressOf logchange2
                RemoveHandler watchfolder25.Deleted, AddressOf logchange3
                RemoveHandler watchfolder25.Renamed, AddressOf logrename
            End If
        Next

        ' The literal "Exitsubonetwo" in nominstall3 stops the call after the teardown, skipping
        ' the save and the deletion pass.
        If nominstall3 = "Exitsubonetwo" Then Exit Sub

        Dim source As String
        Dim dir As String
        Dim pos As Integer
        Dim ech As String

        ' Splits StartupPath at its first colon. For "C:\Prog\App" the colon is at pos 2, so
        ' source becomes "C:\" and dir becomes Mid(path, 4, 9) = "Prog\App". If the path has no
        ' colon, both stay unassigned.
        For Each ech In Application.StartupPath
            pos = pos + 1
            If ech = ":" Then
                source = Mid(Application.StartupPath, 1, pos) + "\"
                dir = Mid(Application.StartupPath, pos + 2, Len(Application.StartupPath) - pos)
                Exit For
            End If
        Next

        Dim ajou As Boolean
        ajou = False
        Dim i As Integer
        ' Keeps an entry when the text from its eighth character on names an existing file or
        ' folder, or when its first character is "s"; every other entry is removed. The first
        ' seven characters are treated as a prefix here and again when the saved lines are read
        ' back.
        For i = 0 To ListBox5.Items.Count - 1
            ' The For bound is computed once from the starting count, so after removals i can pass
            ' the shrunken last index; this check ends the loop there.
            If i > ListBox5.Items.Count - 1 Then Exit For
            If IO.File.Exists(Mid(ListBox5.Items(i), 8)) Then ajou = True
            If IO.Directory.Exists(Mid(ListBox5.Items(i), 8)) Then ajou = True
            If Mid(ListBox5.Items(i), 1, 1) = "s" Then ajou = True

            If ajou = False Then
                ' Stepping i back after RemoveAt makes the next pass examine the item that slid
                ' into slot i, which would otherwise be skipped.
                ListBox5.Items.RemoveAt(i)
                i = i - 1
            End If
            ' Reset so that each entry is judged on its own tests alone.
            ajou = False
        Next


        ' Update forces Label1 to repaint right away, so the lng(190) text shows before the file
        ' work below runs on the same thread.
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = 100

        Label1.Text = lng(190)
        Label1.Update()

        ' quoi picks the extension, so each of the four lists gets its own file for the same
        ' nominstall3. For any other quoi, ext stays unassigned and the name gets no extension.
        Dim ext As String
        If quoi = 1 Then ext = ".dat1"
        If quoi = 2 Then ext = ".dat2"
        If quoi = 3 Then ext = ".dat3"
        If quoi = 4 Then ext = ".dat4"

        ' CreateSubdirectory builds the whole dir\imginst\disk chain under the drive root and does
        ' not fail if it already exists, so CreateText below has a folder to write into.
        Dim c As New DirectoryInfo(source)
        c.CreateSubdirectory(dir + "\imginst\disk")
        ' c.FullName is the drive root, such as "C:\", so the path reads
        ' "C:\Prog\App\imginst\disk\" followed by nominstall3 and ext.
        Dim b As New FileInfo(c.FullName + dir + "\imginst\disk\" + nominstall3 + ext)

        Dim sw As StreamWriter
        ' CreateText replaces any earlier file of that name, so the file holds only the current
        ' ListBox5 contents.
        sw = b.CreateText()
        Dim line As String

        ' Each entry ends in a lone carriage return. StreamReader.ReadLine accepts CR as a line
        ' end, so the read loop gets the entries back one per call.
        For Each line In ListBox5.Items
            sw.Write(line + vbCr)
        Next

        ' "Tend////" is the line the read loop stops on. It is written only when at least one
        ' entry exists, so an empty list produces a zero-length file.
        If ListBox5.Items.Count > 0 Then sw.Write("Tend////")
        sw.Close()

        Dim chem_fin As String
        ' Points to the same file as b, but builds the path straight from StartupPath instead of
        ' from source and dir.
        chem_fin = Application.StartupPath + "\imginst\disk\" + nominstall3 + ext


        Dim streamfich As StreamReader

        Dim lig As String

        Dim fich As FileInfo


        Dim lnum As Integer = 0

        Dim j As Integer

        fich = New FileInfo(chem_fin)

        ' If the file is absent, compmq3 and inibas run in place of the deletion pass.
        If fich.Exists = False Then
            compmq3()
            inibas()
            Exit Sub
        End If

        ' A zero-length file has no terminator line for the Do loop to stop on, so the method
        ' returns before reading; inibas is not called on this path.
        If fich.Length = 0 Then
            Exit Sub
        End If

        streamfich = New StreamReader(chem_fin)

        ' The Until test runs after the body, so the "Tend////" line itself passes through the
        ' Select once before the loop ends.
        Do
            lig = streamfich.ReadLine()
            lnum = lnum + 1


            ' Only lists 1 and 2 act on the lines; for 3 and 4 the file is simply read through to
            ' the terminator.
            Select Case quoi
                Case 1


                    Dim flitem As FileInfo
                    ' Mid(lig, 8) strips the seven-character prefix, the same cut used when
                    ' ListBox5 was pruned.
                    flitem = New FileInfo(Mid(lig, 8))
                    ' Forward slashes become backslashes so the folder can compare equal to the
                    ' backslash paths held in column 2 of the rows.
                    Dim dossier As String = Replace(IO.Path.GetDirectoryName(Mid(lig, 8)), "/", "\") ' DirectoryName donne ici le chemin complet de Linux

                    ' Every row is checked, so a file named in several rows is processed once per
                    ' matching row.
                    For j = 0 To ListView1.Items.Count - 1
                        ' Rows are first matched on file name, ignoring case; columns 1 to 3 of
                        ' the row then decide how the deletion happens.
                        If flitem.Name.ToLower = ListView1.Items(j).Text.ToLower Then
                            ' When column 3 equals lng(176), the row names one exact folder: the
                            ' file's folder must equal column 2, ignoring case.
                            If ListView1.Items(j).SubItems(3).Text = lng(176) Then
                                If ListView1.Items(j).SubItems(2).Text.ToLower = dossier.ToLower Then


                                    ' Column 1 equal to lng(243) sends the decision through avert
                                    ' first; otherwise the file is deleted without a prompt.
                                    If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                        ' shdb1 is cleared before the prompt, so only a 1 present
                                        ' after avert returns lets the deletion go ahead; a value
                                        ' left from an earlier prompt cannot carry over.
                                        shdb1 = 0
                                        avert(flitem.Name, ListView1.Items(j).SubItems(2).Text)
                                        If shdb1 = 1 Then
                                            Try
                                                ' Resetting the attributes to Normal clears flags
                                                ' such as read-only that could make Kill fail.
                                                flitem.Attributes = FileAttributes.Normal
                                                ' Any exception from Kill is swallowed. Success is
                                                ' judged afterwards by whether the file still
                                                ' exists.
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            ' A file still present is reported in a message box,
                                            ' its full path is appended to envmod and todel is
                                            ' set.
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True
                                            End If
                                        End If
                                    Else
                                        ' The no-prompt branch uses the same attribute reset,
                                        ' silent Kill and existence check as the prompted one.
                                        Try
                                            flitem.Attributes = FileAttributes.Normal
                                            Kill(flitem.FullName)
                                        Catch ex As FileNotFoundException
                                        Catch ex As Exception
                                        End Try
                                        If flitem.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(flitem.FullName)
                                            todel = True
                                        End If
                                    End If
                                End If
                            Else

                                ' Otherwise column 2 is a folder prefix, compared with the first
                                ' Len(column 2) characters of the file's folder. With column 2
                                ' "C:\Data" and a file in "C:\Data\Sub", Mid gives "C:\Data", so
                                ' files in that folder and below match.
                                If ListView1.Items(j).SubItems(2).Text.ToLower = Mid(dossier, 1, Len(ListView1.Items(j).SubItems(2).Text)).ToLower Then


                                    ' Prompted deletions in the prefix case go through avert2
                                    ' instead of avert.
                                    If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                        shdb1 = 0
                                        avert2(flitem.Name, ListView1.Items(j).SubItems(2).Text)
                                        If shdb1 = 1 Then
                                            Try
                                                flitem.Attributes = FileAttributes.Normal
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True
                                            End If
                                        End If
                                    Else
                                        Try
                                            flitem.Attributes = FileAttributes.Normal
                                            Kill(flitem.FullName)
                                        Catch ex As FileNotFoundException
                                        Catch ex As Exception
                                        End Try
                                        If flitem.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(flitem.FullName)
                                            todel = True
                                        End If
                                    End If

                                End If

                                ' Separately from the prefix test, a column 2 equal to lng(519),
                                ' ignoring case, matches the file wherever it lies, with prompts
                                ' through avert3.
                                If ListView1.Items(j).SubItems(2).Text.ToLower = (lng(519).ToLower) Then


                                    If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                        shdb1 = 0
                                        avert3(flitem.Name, ListView1.Items(j).SubItems(2).Text)
                                        If shdb1 = 1 Then
                                            Try
                                                flitem.Attributes = FileAttributes.Normal
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True
                                            End If
                                        Else
                                        End If
                                    Else
                                        Try
                                            flitem.Attributes = FileAttributes.Normal
                                            Kill(flitem.FullName)
                                        Catch ex As FileNotFoundException
                                        Catch ex As Exception
                                        End Try
                                        If flitem.Exists = True Then
                                            MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                            envmod.Add(flitem.FullName)
                                            todel = True
                                        End If
                                    End If

                                End If
                            End If

                        End If

                    Next

                Case 2


                    ' Unlike list 1, list 2 skips lines starting with "s"; the pruning step kept
                    ' those without checking that they exist on disk.
                    If Mid(lig, 1, 1) <> "s" Then
                        Dim flitem As FileInfo
                        flitem = New FileInfo(Mid(lig, 8))
                        Dim dossier As String = Replace(IO.Path.GetDirectoryName(Mid(lig, 8)), "/", "\") ' DirectoryName donne ici le chemin complet de Linux

                        ' Same matching rules as list 1, applied to the rows of ListView19.
                        For j = 0 To ListView19.Items.Count - 1

                            If flitem.Name.ToLower = ListView19.Items(j).Text.ToLower Then
                                ' Column 3 equal to lng(176) again means an exact folder match on
                                ' column 2, with avert for the prompt.
                                If ListView19.Items(j).SubItems(3).Text = lng(176) Then

                                    If ListView19.Items(j).SubItems(2).Text.ToLower = dossier.ToLower Then


                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert(flitem.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    flitem.Attributes = FileAttributes.Normal
                                                    Kill(flitem.FullName)

                                                Catch ex As FileNotFoundException
                                                Catch ex As Exception
                                                End Try
                                                If flitem.Exists = True Then
                                                    MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                    envmod.Add(flitem.FullName)
                                                    todel = True

                                                End If
                                            Else
                                            End If
                                        Else
                                            Try
                                                flitem.Attributes = FileAttributes.Normal
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                Else

                                    ' Prefix match on the file's folder, as in list 1, with
                                    ' prompts through avert2.
                                    If ListView19.Items(j).SubItems(2).Text.ToLower = Mid(dossier, 1, Len(ListView19.Items(j).SubItems(2).Text)).ToLower Then


                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert2(flitem.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    flitem.Attributes = FileAttributes.Normal
                                                    Kill(flitem.FullName)
                                                Catch ex As FileNotFoundException
                                                Catch ex As Exception
                                                End Try
                                                If flitem.Exists = True Then
                                                    MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                    envmod.Add(flitem.FullName)
                                                    todel = True

                                                End If
                                            Else
                                            End If
                                        Else
                                            Try
                                                flitem.Attributes = FileAttributes.Normal
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True

                                            End If
                                        End If

                                    End If

                                    ' Column 2 equal to lng(519) matches regardless of folder,
                                    ' with prompts through avert3, as in list 1.
                                    If ListView19.Items(j).SubItems(2).Text.ToLower = (lng(519).ToLower) Then


                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert3(flitem.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    flitem.Attributes = FileAttributes.Normal
                                                    Kill(flitem.FullName)
                                                Catch ex As FileNotFoundException
                                                Catch ex As Exception
                                                End Try
                                                If flitem.Exists = True Then
                                                    MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                    envmod.Add(flitem.FullName)
                                                    todel = True

                                                End If
                                            Else
                                            End If
                                        Else
                                            Try
                                                flitem.Attributes = FileAttributes.Normal
                                                Kill(flitem.FullName)
                                            Catch ex As FileNotFoundException
                                            Catch ex As Exception
                                            End Try
                                            If flitem.Exists = True Then
                                                MsgBox(lng(515) + " " + Chr(34) + flitem.Name + Chr(34) + " " + lng(527) + Chr(13) + lng(516) + Chr(13) + lng(517))
                                                envmod.Add(flitem.FullName)
                                                todel = True

                                            End If
                                        End If

                                    End If

                                End If

                            End If

                        Next
                    End If
            End Select
        Loop Until lig = ("Tend////")
        ' After the terminator is reached, the reader is closed and inibas runs, as it does on the
        ' missing-file path.
        streamfich.Close()
        inibas()


    End Sub
End Class
