' Searches recorded snapshot files for names matching a user pattern and lists the hits in list
' views. Button127_Click reads the disk records under imginst\disk and fills ListView2;
' Button128_Click reads the registry records in five fixed subfolders of imginst\reg and fills
' ListView3. Both handlers use the same pattern forms: exact, trailing *, or leading *, with
' Button127 also accepting * at both ends. Both run on the UI thread, forcing label repaints and
' polling the mouse position so the user can cancel. The CheckedListBox handlers keep at least one
' item checked.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Declarations"

    ''' <summary>
    ''' Lists every recorded file entry whose name matches TextBox1, reading each record file line
    ''' by line until the "Tend////" marker or end of file.
    ''' </summary>
    Private Sub Button127_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button127.Click
        Dim qu As String
        Dim cppregle As String
        Dim a As Integer
        Dim p As String
        Dim v As Integer
        Dim t As Integer


        ' Both checks run before inibas and the list clear, so a refused search leaves the
        ' previous results visible.
        If CheckedListBox28.CheckedIndices.Count = 0 Then
            VB.MsgBox(lng(245) + Chr(13) + lng(246))
            Exit Sub
        End If

        If TextBox1.Text = "" Then
            VB.MsgBox(lng(247) + Chr(13) + lng(248))
            Exit Sub
        End If

        inibas()
        ' The list must start empty because v counts rows from zero and is used as the index of
        ' the row just added.
        ListView2.Items.Clear()

        Dim files As Array = IO.Directory.GetFiles(Application.StartupPath + "\imginst\disk")

        t = 0
        Dim ih As Integer = 0

        Dim fichier As String
        For Each fichier In files

            ' a counts every file, including empty and prov files that are skipped, and is what
            ' Label3 shows.
            a += 1
            Dim monstreamread As StreamReader = New StreamReader(fichier)
            Dim d As New IO.FileInfo(fichier)

            Label2.Text = lng(255) + " : " + Path.GetFileName(fichier)
            ' Update forces a repaint because the loop never returns to the message loop during
            ' the search.
            Label2.Update()


            ' Mid from position Len gives the single last character of the file name, for example
            ' "3" for a file named "disk3".
            Dim disk = Mid(Path.GetFileName(fichier), Len(Path.GetFileName(fichier)))
            ' Skipped files are still opened here and closed after the End If.
            If d.Length > 0 And Path.GetFileName(fichier) <> "prov1.dat" And Path.GetFileName(fichier) <> "prov2.dat" Then

                qu = lng(251)
                ' Label2 ends with the file name, so its last character is the same as disk. Any
                ' character other than 1 to 4 leaves qu at lng(251), and the loop then exits on
                ' its first line.
                If Mid(Label2.Text, Len(Label2.Text), 1) = "1" Then qu = lng(603)
                If Mid(Label2.Text, Len(Label2.Text), 1) = "2" Then qu = lng(27)
                If Mid(Label2.Text, Len(Label2.Text), 1) = "3" Then qu = lng(112)
                If Mid(Label2.Text, Len(Label2.Text), 1) = "4" Then qu = lng(54)
                Label5.Text = lng(249) + " : " + qu
                Label5.Update()
                Label3.Text = lng(250) + " : " + CStr(a)
                Label3.Update()

                Do
                    Dim lecap As String = monstreamread.ReadLine()
                    Dim cfics As String
                    ' If GetFileName throws for a line, that line yields an empty name but is
                    ' still counted for progress.
                    Try
                        cfics = Path.GetFileName(lecap)
                    Catch ex As Exception
                        cfics = ""
                    End Try
                    ' "Tend////" or the end of the file ends the recorded entries. Lines after the
                    ' marker are ignored.
                    If lecap = "Tend////" Or lecap Is Nothing Then Exit Do
                    ' An unchecked disk exits on the first line, so the whole file is skipped.
                    If CheckedListBox28.GetItemChecked(0) = False And disk = "1" Then Exit Do
                    If CheckedListBox28.GetItemChecked(1) = False And disk = "2" Then Exit Do
                    If CheckedListBox28.GetItemChecked(2) = False And disk = "3" Then Exit Do
                    If CheckedListBox28.GetItemChecked(3) = False And disk = "4" Then Exit Do

                    If qu = lng(251) Then Exit Do
                    ' The pattern is lowered so the prefix, suffix and exact branches compare
                    ' case-insensitively against the lowered name.
                    cppregle = TextBox1.Text.ToLower
                    Dim contenu As String

                    Dim x As Boolean
                    ' Trailing-star prefix match: "set*" compares the first three characters of
                    ' the name with "set", so "Setup.exe" matches.
                    If Mid(cppregle, Len(cppregle), 1) = "*" And Mid(cppregle, 1, 1) <> "*" Then
                        If Mid(cfics.ToLower, 1, Len(cppregle) - 1) = Mid(cppregle, 1, Len(cppregle) - 1) Then

                            ' Disk 4 lines hold the path as is. Other disks drop the first seven
                            ' characters. The row is added only when that path differs from the
                            ' bare name, so a disk 4 line with no directory part is never listed.
                            If disk = "4" Then
                                p = lecap
                            Else
                                p = Mid(lecap, 8, Len(lecap))
                            End If

                            If cfics <> p Then
                                Dim f As New FileInfo(Application.StartupPath + "\imginst\disk\" + Path.GetFileName(fichier))
                                ' Columns: name, path, path creation time, record file name, disk
                                ' label, and record file creation time. Items(v) is the row just
                                ' added.
                                ListView2.Items.Add(cfics).SubItems.Add(p)

                                Dim b As New FileInfo(p)
                                ' "--/--/----" shows when the recorded path no longer exists.
                                If b.Exists = True Then
                                    ListView2.Items(v).SubItems.Add(CStr(b.CreationTime))
                                Else
                                    ListView2.Items(v).SubItems.Add("--/--/----")
                                End If
                                ListView2.Items(v).SubItems.Add(Path.GetFileName(fichier))
                                ListView2.Items(v).SubItems.Add(qu)
                                ListView2.Items(v).SubItems.Add(CStr(f.CreationTime))
                                ListView2.Update()
                                v += 1
                            End If
                        End If
                    End If
                    ' Leading-star suffix match. For "*.exe" (length 5) and "setup.exe" (length
                    ' 9), Mid starts at 9-5+2=6 and gives ".exe", which equals the pattern after
                    ' its star.
                    If Mid(cppregle, 1, 1) = "*" And Len(cfics) >= Len(cppregle) And Mid(cppregle, Len(cppregle), 1) <> "*" Then
                        If Mid(cfics.ToLower(), Len(cfics) - Len(cppregle) + 2, Len(cppregle)) = Mid(cppregle, 2, Len(cppregle)) Then

                            If disk = "4" Then
                                contenu = lecap
                            Else
                                contenu = Mid(lecap, 8, Len(lecap))
                            End If
                            If cfics <> contenu Then
                                Dim o As New FileInfo(Application.StartupPath + "\imginst\disk\" + Path.GetFileName(fichier))
                                ListView2.Items.Add(cfics).SubItems.Add(contenu)

                                Dim b As New FileInfo(contenu)
                                If b.Exists = True Then
                                    ListView2.Items(v).SubItems.Add(CStr(b.CreationTime))
                                Else
                                    ListView2.Items(v).SubItems.Add("--/--/----")
                                End If
                                ListView2.Items(v).SubItems.Add(Path.GetFileName(fichier))
                                ListView2.Items(v).SubItems.Add(qu)
                                ListView2.Items(v).SubItems.Add(CStr(o.CreationTime))
                                ListView2.Update()
                                v += 1
                            End If
                        End If

                    End If

                    x = False
                    ' Star at both ends: the inner text is searched at every position of the name.
                    ' The name is used in its original case here, against the lowered pattern. x
                    ' becomes True on any hit and stays True.
                    If Mid(cppregle, 1, 1) = "*" And Len(cfics) > Len(cppregle) And Mid(cppregle, Len(cppregle), 1) = "*" Then

                        x = False
                        For i = 1 To Len(cfics)
                            ' Near the end of the name, Mid returns a shorter piece, so those
                            ' positions cannot equal a longer inner text.
                            Dim chaine = Mid(cfics, i, Len(Mid(cppregle, 2, Len(cppregle) - 2)))
                            If chaine = Mid(cppregle, 2, Len(cppregle) - 2) Then
                                x = True
                            End If
                        Next i

                        If x = True Then

                            If disk = "4" Then
                                contenu = lecap
                            Else
                                contenu = Mid(lecap, 8, Len(lecap))
                            End If

                            If cfics <> contenu Then
                                Dim [of] As New FileInfo(Application.StartupPath + "\imginst\disk\" + Path.GetFileName(fichier))
                                ListView2.Items.Add(cfics).SubItems.Add(contenu)

                                Dim ob As New FileInfo(contenu)
                                If ob.Exists = True Then
                                    ListView2.Items(v).SubItems.Add(CStr(ob.CreationTime))
                                Else
                                    ListView2.Items(v).SubItems.Add("--/--/----")
                                End If
                                ListView2.Items(v).SubItems.Add(Path.GetFileName(fichier))
                                ListView2.Items(v).SubItems.Add(qu)
                                ListView2.Items(v).SubItems.Add(CStr([of].CreationTime))
                                ListView2.Update()
                                v += 1
                            End If
                        End If
                    End If

                    ' Exact match on the whole lowered name. It runs after the wildcard branches,
                    ' independent of them.
                    If cfics.ToLower = cppregle Then
                        If disk = "4" Then
                            p = lecap
                        Else
                            p = Mid(lecap, 8, Len(lecap))
                        End If
                        If cfics <> p Then
                            Dim g As New FileInfo(Application.StartupPath + "\imginst\disk\" + Path.GetFileName(fichier))
                            ListView2.Items.Add(cfics).SubItems.Add(p)

                            Dim b As New FileInfo(p)
                            If b.Exists = True Then
                                ListView2.Items(v).SubItems.Add(CStr(b.CreationTime))
                            Else
                                ListView2.Items(v).SubItems.Add("--/--/----")
                            End If
                            ListView2.Items(v).SubItems.Add(Path.GetFileName(fichier))
                            ListView2.Items(v).SubItems.Add(qu)
                            ListView2.Items(v).SubItems.Add(CStr(g.CreationTime))
                            ListView2.Update()
                            v += 1
                        End If

                    End If
                    ' ih counts lines across all files. Labels refresh when ih passes t+500: at
                    ' 501, then 1002, and so on.
                    ih += 1
                    If ih > t + 500 Then
                        t = ih
                        Label1.Text = cfics
                        Label6.Text = lng(252) + " : " + CStr(ih)
                        Label1.Update()
                        Label6.Update()
                    End If
                    ' Cancel is detected by the cursor lying between 21 and 139 pixels right of
                    ' the form's Left and 464 to 515 below its Top. It is polled once per line
                    ' read.
                    If MousePosition.X - Left > 20 And MousePosition.X - Left < 140 And MousePosition.Y - Top > 463 And MousePosition.Y - Top < 516 Then
                        annuler()

                        ' The answer is read from responseannuler after annuler returns. On Yes,
                        ' the reader is closed and the flag reset before leaving.
                        If responseannuler = MsgBoxResult.Yes Then
                            inibas()
                            monstreamread.Close()
                            responseannuler = 0
                            Exit Sub
                        End If
                    End If

                Loop

            End If
            ' Closes the reader for every file, including skipped ones.
            monstreamread.Close()
        Next fichier
    End Sub


    ''' <summary>
    ''' Lists registry entries whose last path segment matches TextBox2. It is filtered by record
    ''' category (CheckedListBox29) and by entry type letter (CheckedListBox30).
    ''' </summary>
    Private Sub Button128_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button128.Click
        Dim x, stocklecture As String, inc As Byte, v As Integer
        Dim a, t, yu As Integer
        Dim fichier As String


        If CheckedListBox29.CheckedIndices.Count = 0 Then
            VB.MsgBox(lng(245) + Chr(13) + lng(246))
            Exit Sub
        End If
        If CheckedListBox30.CheckedIndices.Count = 0 Then
            VB.MsgBox(lng(253) + Chr(13) + lng(254))
            Exit Sub
        End If
        If TextBox2.Text = "" Then
            VB.MsgBox(lng(247) + Chr(13) + lng(248))
            Exit Sub
        End If
        inibas()
        Dim querfic As String
        Dim ok, ok2, ou As Boolean
        ListView3.Items.Clear()
        ' The five subfolders are read in this fixed order, so rows appear grouped by folder.
        For inc = 0 To 4
            Select Case inc
                Case 0 : x = "cla"
                Case 1 : x = "cus"
                Case 2 : x = "lma"
                Case 3 : x = "use"
                Case 4 : x = "ccf"
            End Select
            Dim files As Array = IO.Directory.GetFiles(Application.StartupPath + "\imginst\reg\" + x)
            yu = 0
            t = 0
            ok = True

            For Each fichier In files
                ' v counts files across all five folders and is not reset per folder.
                v = v + 1
                Dim d As New IO.FileInfo(fichier)
                Dim monstreamread As StreamReader = New StreamReader(fichier)
                Label2.Text = lng(255) + " : " + Path.GetFileName(fichier)
                Label2.Update()
                ' Takes the last five characters, for example ".dat2" from "snap.dat2". Only .dat1
                ' to .dat4 clear ok; any other file leaves ok True and its loop ends before
                ' reading.
                stocklecture = Mid(Path.GetFileName(fichier), Len(Path.GetFileName(fichier)) - 4, 5)
                querfic = lng(251)
                ok = True
                If stocklecture = ".dat1" Then
                    querfic = lng(262)
                    ok = False
                End If
                If stocklecture = ".dat2" Then
                    querfic = lng(27)
                    ok = False
                End If
                If stocklecture = ".dat3" Then
                    querfic = lng(112)
                    ok = False
                End If
                If stocklecture = ".dat4" Then
                    querfic = lng(54)
                    ok = False
                End If
                Label5.Text = lng(249) + " : " + querfic
                Label5.Update()
                Label3.Text = lng(250) + " : " + CStr(v)
                Label3.Update()
                ou = False

                Do


                    If d.Length = 0 Then Exit Do
                    If ok = True Then Exit Do
                    Dim lecture As String = monstreamread.ReadLine()
                    ' In Visual Basic, comparing a string with Nothing treats Nothing as empty, so
                    ' an empty line ends the file just like end of file does.
                    If lecture = Nothing Then Exit Do
                    If lecture = "Tend////" Then Exit Do
                    Dim contenu As String
                    ok2 = False
                    contenu = ""
                    ' An unchecked category exits at the first line, skipping the file.
                    If CheckedListBox29.GetItemChecked(0) = False And stocklecture = ".dat1" Then Exit Do
                    If CheckedListBox29.GetItemChecked(1) = False And stocklecture = ".dat2" Then Exit Do
                    If CheckedListBox29.GetItemChecked(2) = False And stocklecture = ".dat3" Then Exit Do
                    If CheckedListBox29.GetItemChecked(3) = False And stocklecture = ".dat4" Then Exit Do

                    ou = True
                    ' The first character selects the entry type. k, v and d need CheckedListBox30
                    ' items 0, 1 and 2 checked. N always passes, and any other letter is skipped.
                    If CheckedListBox30.GetItemChecked(2) = False And Mid(lecture, 1, 1) = "d" Then ou = False
                    If CheckedListBox30.GetItemChecked(1) = False And Mid(lecture, 1, 1) = "v" Then ou = False
                    If CheckedListBox30.GetItemChecked(0) = False And Mid(lecture, 1, 1) = "k" Then ou = False
                    If Mid(lecture, 1, 1) <> "k" And Mid(lecture, 1, 1) <> "v" And Mid(lecture, 1, 1) <> "d" And Mid(lecture, 1, 1) <> "N" Then ou = False
                    If ou = True Then
                        Dim smi As String
                        ' Each backslash empties contenu, so it ends up holding the text after the
                        ' last backslash. For example, "k.....Software\Run" gives "Run".
                        For Each smi In lecture
                            contenu = contenu + smi
                            If smi = "\" Then ok2 = True
                            If ok2 = True Then
                                contenu = ""
                                ok2 = False
                            End If
                        Next smi

                        ' For N and d lines, the first character of the collected text is dropped.
                        If Mid(lecture, 1, 1) = "N" Or Mid(lecture, 1, 1) = "d" Then
                            contenu = Mid(contenu, 2)
                        End If

                        ' No star: case-insensitive equality. A pattern with a star at both ends
                        ' fits none of the three branches and lists nothing.
                        If Mid(TextBox2.Text.ToLower(), Len(TextBox2.Text.ToLower()), 1) <> "*" And Mid(TextBox2.Text.ToLower(), 1, 1) <> "*" Then
                            If contenu.ToLower = TextBox2.Text.ToLower Then
                                Dim b As New FileInfo(Application.StartupPath + "\imginst\reg\" + x + "\" + Path.GetFileName(fichier))
                                ' Columns: name, the line from its 7th character, the line's first
                                ' six characters, record file name, category label, and file
                                ' creation time. a is the index of the row just added.
                                ListView3.Items.Add(contenu).SubItems.Add(Mid(lecture, 7, Len(lecture)))
                                ListView3.Items(a).SubItems.Add(Mid(lecture, 1, 6))
                                ListView3.Items(a).SubItems.Add(b.Name)
                                ListView3.Items(a).SubItems.Add(querfic)
                                ListView3.Items(a).SubItems.Add(CStr(b.CreationTime))
                                a = a + 1
                            End If
                        End If

                        If Mid(TextBox2.Text.ToLower(), Len(TextBox2.Text.ToLower()), 1) = "*" And Mid(TextBox2.Text.ToLower(), 1, 1) <> "*" Then
                            If Len(contenu) > 0 Then
                                ' Trailing star: compares the first Len-1 characters, so "run*"
                                ' matches "RunOnce".
                                If Mid(contenu.ToLower, 1, Len(TextBox2.Text) - 1) = Mid(TextBox2.Text.ToLower, 1, Len(TextBox2.Text) - 1) Then
                                    Dim b As New FileInfo(Application.StartupPath + "\imginst\reg\" + x + "\" + Path.GetFileName(fichier))
                                    ListView3.Items.Add(contenu).SubItems.Add(Mid(lecture, 7, Len(lecture)))
                                    ListView3.Items(a).SubItems.Add(Mid(lecture, 1, 6))
                                    ListView3.Items(a).SubItems.Add(b.Name)
                                    ListView3.Items(a).SubItems.Add(querfic)
                                    ListView3.Items(a).SubItems.Add(CStr(b.CreationTime))
                                    a = a + 1
                                End If
                            End If
                        End If

                        If Mid(TextBox2.Text.ToLower(), Len(TextBox2.Text.ToLower()), 1) <> "*" And Mid(TextBox2.Text.ToLower(), 1, 1) = "*" Then
                            ' The entry must be strictly longer than the pattern, star included.
                            ' For "*run" (length 4), "autorun" (length 7) is compared from
                            ' position 7-4+2=5, giving "run", but "arun" (length 4) is never
                            ' tested.
                            If Len(contenu) > Len(TextBox2.Text) Then
                                If Mid(contenu.ToLower(), Len(contenu) - Len(TextBox2.Text) + 2) = Mid(TextBox2.Text.ToLower, 2, Len(TextBox2.Text)) Then
                                    Dim b As New FileInfo(Application.StartupPath + "\imginst\reg\" + x + "\" + Path.GetFileName(fichier))
                                    ListView3.Items.Add(contenu).SubItems.Add(Mid(lecture, 7, Len(lecture)))
                                    ListView3.Items(a).SubItems.Add(Mid(lecture, 1, 6))
                                    ListView3.Items(a).SubItems.Add(b.Name)
                                    ListView3.Items(a).SubItems.Add(querfic)
                                    ListView3.Items(a).SubItems.Add(CStr(b.CreationTime))
                                    a = a + 1

                                End If
                            End If
                        End If
                        ' yu counts only lines that passed the type filter, and it is reset for
                        ' each folder, like t.
                        yu = yu + 1
                        If yu > t + 500 Then
                            t = yu
                            Label1.Text = contenu
                            Label6.Text = lng(252) + " : " + CStr(yu)
                            Label1.Update()
                            Label6.Update()
                        End If


                        ' The same cursor-region cancel check as in Button127_Click, polled once
                        ' per accepted line.
                        If MousePosition.X - Left > 20 And MousePosition.X - Left < 140 And MousePosition.Y - Top > 463 And MousePosition.Y - Top < 516 Then
                            annuler()

                            If responseannuler = MsgBoxResult.Yes Then
                                inibas()
                                monstreamread.Close()
                                responseannuler = 0
                                Exit Sub
                            End If
                        End If


                    End If


                Loop
                ' Closes the reader after each file, whether or not its loop read anything.
                monstreamread.Close()

            Next fichier
        Next inc


    End Sub

    Private Sub CheckedListBox28_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox28.SelectedIndexChanged
        ' Rechecks item 0 when the user leaves no item checked.
        If CheckedListBox28.CheckedIndices.Count = 0 Then CheckedListBox28.SetItemChecked(0, True)
    End Sub

    Private Sub CheckedListBox28_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox28.MouseDown
        ' Same guard on mouse down, so the list is not left with zero checked items.
        If CheckedListBox28.CheckedIndices.Count = 0 Then CheckedListBox28.SetItemChecked(0, True)
    End Sub

    Private Sub CheckedListBox29_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox29.SelectedIndexChanged
        ' Keeps at least one category checked for the registry search.
        If CheckedListBox29.CheckedIndices.Count = 0 Then CheckedListBox29.SetItemChecked(0, True)
    End Sub

#End Region

End Class
