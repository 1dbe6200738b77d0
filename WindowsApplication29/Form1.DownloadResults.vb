' Builds and reloads snapshot comparisons for the main form. Button25_Click runs the chosen scans
' and comparisons, then stores the run state in the registry and resets the buttons.
' Button29_Click loads a saved result: registry differences go into RichTextBox7/8 (before and
' after), and disk entries go into ListView10 (inside the chosen folder) and ListView11 (outside
' it). The fields quoi, ites and ites2 are shared with the scan routines. State and State2 under
' the application's HKCU key are rewritten on every exit path that follows the scans.
Imports System
Imports System.Web
Imports System.Web.Mail
Imports Microsoft.Win32
Imports system.ServiceProcess
Imports system.Configuration.Install
Imports System.Collections
Imports System.IO
Imports System.Security.Cryptography
Imports WMPLib.WMPPlayState

Partial Public Class Form1

    Inherits System.Windows.Forms.Form

#Region " Programmes "


    ''' <summary>
    ''' The steps run in a fixed order: capture (pageded2, progdemap, scanreg3bis, scan3), then
    ''' nommer, then the compare routines. The flags timpat, abort and the nominstall3 sentinel are
    ''' checked between stages so the handler can stop early. Each early exit puts the progress bars
    ''' and Button23 back to their idle state.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        quoi = 2
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        If CheckedListBox27.GetItemChecked(1) = True Then
            pageded2()
        End If
        If CheckedListBox24.GetItemChecked(1) = True Then
            progdemap()
        End If
        ProgressBar2.Value = 20

        ' These checks run in order, so the last checked box sets ites. With CheckBox5 and
        ' CheckBox4 both checked, ites ends up as 3.
        If CheckBox6.Checked = True Then
            ites = 1
        End If

        If CheckBox5.Checked = True Then

            ites = 2
        End If

        If CheckBox4.Checked = True Then

            ites = 3
        End If
        ' scanreg3bis may set timpat. That is why the check below comes straight after it and
        ' before any disk work.
        If CheckBox6.Checked = True Then
            scanreg3bis()
        End If

        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            Button23.Enabled = True
            Exit Sub
        End If

        ProgressBar2.Value = 55
        ' CheckBox22 is tested after CheckBox18, so CheckBox22 wins. With both checked, ites2 ends
        ' up False.
        If CheckBox18.Checked = True Then
            ites2 = True
        End If
        If CheckBox22.Checked = True Then
            ites2 = False
        End If

        If CheckBox22.Checked = True Then
            scan3()
        End If


        ' If scan3 set abort, the shared state is cleared and written to the registry here, before
        ' nommer or any compare step runs.
        If abort = True Then

            ites = 0
            ites2 = False
            quoi = 0
            Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                regKey.SetValue("State", quoi)
            End Using
            Button25.Enabled = False
            Button22.Enabled = True
            Button30.Enabled = True
            Button31.Enabled = False
            Button1.Enabled = True
            Button13.Enabled = False
            Button41.Enabled = False
            Button42.Enabled = True
            ites2 = False
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)


            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Button23.Enabled = True
            Exit Sub
        End If
        ' nommer comes before the compare calls. A nominstall3 value of "Exitsubonetwo" makes the
        ' code skip every comparison and leave at the check further down.
        nommer()

        If CheckBox18.Checked = True Then
            arretersurv()
        End If

        ProgressBar2.Value = 70

        If nominstall3 <> "Exitsubonetwo" Then
            If CheckBox22.Checked = True Then
                compardat()
            End If

            If CheckBox6.Checked = True Then
                comparregdat()
            End If


            If CheckedListBox24.GetItemChecked(1) = True Then
                progdemcomp()
            End If
        End If

        ' The shared state is reset on both the normal path and the sentinel path, so State is
        ' always written back as 0 past this point.
        ites = 0
        ites2 = False
        quoi = 0
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            regKey.SetValue("State", quoi)
        End Using

        Button25.Enabled = False
        Button22.Enabled = True
        Button30.Enabled = True
        Button31.Enabled = False
        Button1.Enabled = True
        Button13.Enabled = False
        Button41.Enabled = False
        Button42.Enabled = True

        ProgressBar2.Value = 90
        ' This exit leaves before any placeholder files are written and before the todel prompt.
        If nominstall3 = "Exitsubonetwo" Then
            ites2 = False
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)

            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Button23.Enabled = True
            Exit Sub
        End If


        ' With the registry scan off, an empty .dat2 file is written for each of the five hive
        ' folders. chargdowmod skips zero-length files, so these placeholders show nothing later.
        If CheckBox6.Checked = False Then
            Dim path3 As String = Application.StartupPath
            Dim s3 As String
            Dim v As Integer = 0
            Dim lettre3 As String
            Dim w3 As String
            Dim coupdelab As String
            Dim type As String
            ' The characters of the startup path are scanned up to the first ":". Example:
            ' "C:\Apps\HD" gives v = 2, so w3 = "C:\" and coupdelab = Mid(path, 4, 8) = "Apps\HD".
            ' The root is joined again with coupdelab further down.
            For Each s3 In path3
                lettre3 = s3
                v = v + 1
                If lettre3 = ":" Then
                    w3 = Mid(path3, 1, v) & "\"
                    coupdelab = Mid(path3, v + 2, Len(path3) - v)
                    Exit For
                End If
            Next s3

            For j As Byte = 0 To 4
                Select Case j
                    Case 0
                        type = "cla"
                    Case 1
                        type = "cus"
                    Case 2
                        type = "lma"
                    Case 3
                        type = "use"
                    Case 4
                        type = "ccf"
                End Select
                Dim dir As New DirectoryInfo(w3)
                ' CreateSubdirectory creates any missing folders along the relative path.
                ' CreateText then creates the file, or empties an existing one, and Close leaves
                ' it zero-length.
                dir.CreateSubdirectory(coupdelab & "\imginst\reg\" & type)
                Dim file As FileInfo = New FileInfo(dir.FullName & coupdelab & "\imginst\reg\" & type & "\" & nominstall3 & ".dat2")
                Dim Writer As StreamWriter = file.CreateText()
                Writer.Close()
            Next


        End If

        ' This is the same drive-split and empty-file step for the disk snapshot, run only when
        ' CheckBox3 is unchecked.
        If CheckBox3.Checked = False Then
            Dim path3 As String = Application.StartupPath
            Dim s3 As String
            Dim v As Integer = 0
            Dim lettre3 As String
            Dim w3 As String
            Dim coupdelab As String
            For Each s3 In path3
                lettre3 = s3
                v = v + 1
                If lettre3 = ":" Then
                    w3 = Mid(path3, 1, v) & "\"
                    coupdelab = Mid(path3, v + 2, Len(path3) - v)
                    Exit For
                End If
            Next s3

            Dim dir As New DirectoryInfo(w3)
            dir.CreateSubdirectory(coupdelab & "\imginst\disk")
            Dim file As FileInfo = New FileInfo(dir.FullName & coupdelab & "\imginst\disk\" & nominstall3 & ".dat2")
            Dim Writer As StreamWriter = file.CreateText()
            Writer.Close()


        End If


        ProgressBar2.Value = 100
        ProgressBar2.Value = 0
        ' If the user clicks OK, every string in envmod is copied into ListBox5 of a new Form7,
        ' which is then shown modally. Cancel skips the dialog.
        If todel = True Then
            Dim a As Object
            ' OK lists every envmod entry in Form7.
            a = MsgBox(lng(522) & vbCr & lng(523) & vbCr & lng(524), MsgBoxStyle.OkCancel)
            If a = MsgBoxResult.Ok Then
                Dim ahm As New Form7
                For Each item As String In envmod
                    Dim item2 As String
                    item2 = item
                    ahm.ListBox5.Items.Add(item2)
                Next item

                ahm.ShowDialog()

            End If
        End If


        ' State2 is cleared last. Message lng(159) appears only if a registry or disk scan option
        ' was ticked.
        ites2 = False
        Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
        Button23.Enabled = True
        Button22.Enabled = True
        If CheckBox6.Checked = True Or CheckBox22.Checked = True Then
            MsgBox(lng(159))
        End If
    End Sub

#End Region

#Region " Div "

    ''' <summary>
    ''' Loads the chosen disk snapshot into ListView11 and keeps only the entries outside
    ''' FolderBrowserDialog1.SelectedPath. downcib is the mirror of this method.
    ''' </summary>
    Private Sub downhorscib()

        sortim = 2
        genrim = 2

        ' The DialogResult of the new Form2 decides what happens: Cancel leaves, and OK makes
        ' ListBox1's selection the snapshot file name under imginst\disk.
        proginstall = New Form2

        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        If proginstall.DialogResult = DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim path3 As String = Application.StartupPath
        Dim path5 As String = path3 & "\imginst\disk\" & nominstall

        Dim FileInf As New FileInfo(path5)

        ' If the snapshot file is missing, compmq3 runs and the list is not touched.
        If (FileInf.Exists = False) Then

            compmq3()

            Exit Sub
        End If

        Dim lecteur As StreamReader = New StreamReader(path5)
        Dim texte As String
        texte = lecteur.ReadToEnd

        ' The file is read as a single string and split on vbCr. The upper bound of the array is
        ' the progress maximum. Each row shown moves the bar one step, so the bar never passes
        ' that bound.
        Dim tableau() As String = texte.Split(vbCr)
        Dim lignos As Integer = tableau.GetUpperBound(0)
        ProgressBar1.Maximum = tableau.GetUpperBound(0)

        ' Each prefix length is taken once. The "= 0" guards further down are needed because
        ' Mid(yaz, 8, 0) is "", which would equal an empty folder path and filter out every entry.
        Dim lenlab As Object
        lenlab = Len(FolderBrowserDialog1.SelectedPath)
        Dim lennoyou As Object
        lennoyou = Len(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
        Dim lenprf As Object
        lenprf = Len(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache))


        ListView11.Items.Clear()
        Dim b2(4) As String
        Dim i As Integer
        Dim g As Integer
        Dim yaz As String
        ' "Tend////" ends the data. A line starting with "s" is not a row: from its third
        ' character on, it fills column b2(4) for every row after it, until the next "s" line.
        For Each yaz In tableau

            If yaz = "Tend////" Then
                Exit For
            End If
            If Mid(yaz, 1, 1) = "s" Then
                b2(4) = Mid(yaz, 3)
            Else

                ' Each entry's path starts at character 8. A row is kept when the path does not
                ' start with the chosen folder and is not under Cookies or InternetCache, all
                ' compared without regard to case. If SelectedPath is empty, the first test always
                ' fails, so this list stays empty.
                If yaz <> "" And Mid(yaz, 8, lenlab).ToLower <> FolderBrowserDialog1.SelectedPath.ToLower And (lennoyou = 0 Or Mid(yaz, 8, lennoyou).ToLower <> Environment.GetFolderPath(Environment.SpecialFolder.Cookies).ToLower) And (lenprf = 0 Or Mid(yaz, 8, lenprf).ToLower <> Environment.GetFolderPath(Environment.SpecialFolder.InternetCache).ToLower) Then
                    b2(0) = Mid(yaz, 8)
                    ' The first four characters give the type recorded in the snapshot. The live
                    ' checks below overwrite it: an existing file becomes lng(174), an existing
                    ' folder becomes lng(175), and anything else gets status lng(176).
                    If Mid(yaz, 1, 4) = "file" Then
                        b2(2) = lng(174)
                    ElseIf Mid(yaz, 1, 4) = "dir " Then
                        b2(2) = lng(175)
                    Else
                        b2(2) = "n/a"
                    End If
                    Dim FileInf2 As New FileInfo(Mid(yaz, 8))
                    If (FileInf2.Exists = False) Then
                        Dim DirsInf As New DirectoryInfo(Mid(yaz, 8))
                        If (DirsInf.Exists = False) Then
                            b2(1) = lng(176)
                        Else
                            b2(1) = lng(177)
                            b2(2) = lng(175)
                        End If
                    Else
                        b2(2) = lng(174)
                        b2(1) = lng(177)
                    End If

                    ' CreationTime of a path that is not an existing file gives a placeholder
                    ' year-1601 date. Any date before the cut-off is therefore shown as "n/a".
                    b2(3) = FileInf2.CreationTime
                    Dim pv As Date
                    pv = "10.02.1601"
                    If CDate(b2(3)) < pv Then
                        b2(3) = "n/a"
                    End If
                    ListView11.Items.Add(FileInf2.Name)

                    ' b2 is reused from row to row. AddRange takes the current strings into the
                    ' new row's subitems, in column order path, status, type, date, "s" value.
                    ListView11.Items(ListView11.Items.Count - 1).SubItems.AddRange(b2)

                    ProgressBar1.Value = i
                    i = i + 1

                    ' The label and list repaint each time more than 50 rows have been added since
                    ' the last repaint, at i = 51, 102 and so on, so the UI is not redrawn on
                    ' every row.
                    If i > g + 50 Then
                        Label2.Text = lng(172) & " : " & i
                        Label2.Update()
                        g = i

                        ListView11.Update()
                    End If

                End If
            End If
        Next
        lecteur.Close()
        inibas()
    End Sub

    ''' <summary>
    ''' Same as downhorscib, but fills ListView10 with the entries whose path starts with
    ''' FolderBrowserDialog1.SelectedPath.
    ''' </summary>
    Private Sub downcib()
        sortim = 2
        genrim = 2

        Dim path3 As String = Application.StartupPath
        proginstall = New Form2

        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        If proginstall.DialogResult = DialogResult.OK Then

            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim path5 As String = path3 & "\imginst\disk\" & nominstall

        Dim FileInf As New FileInfo(path5)

        If (FileInf.Exists = False) Then

            compmq3()

            Exit Sub
        End If

        Dim lecteur As StreamReader = New StreamReader(path5)
        Dim texte As String
        texte = lecteur.ReadToEnd

        Dim tableau() As String = texte.Split(vbCr)
        Dim lignos As Integer = tableau.GetUpperBound(0)
        ProgressBar1.Maximum = tableau.GetUpperBound(0)

        Dim lenlab As Object
        lenlab = Len(FolderBrowserDialog1.SelectedPath)
        Dim lennoyou As Object
        lennoyou = Len(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
        Dim lenprf As Object
        lenprf = Len(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache))


        ListView10.Items.Clear()
        Dim b2(4) As String
        Dim i As Integer
        Dim g As Integer
        Dim yaz As String
        For Each yaz In tableau

            If yaz = "Tend////" Then
                Exit For
            End If
            If Mid(yaz, 1, 1) = "s" Then
                b2(4) = Mid(yaz, 3)
            Else

                ' This is the inverse of the folder test in downhorscib. Cookies and InternetCache
                ' entries are still dropped. An empty SelectedPath matches every path, so all
                ' remaining entries appear here.
                If yaz <> "" And Mid(yaz, 8, lenlab).ToLower = FolderBrowserDialog1.SelectedPath.ToLower And (lennoyou = 0 Or Mid(yaz, 8, lennoyou).ToLower <> Environment.GetFolderPath(Environment.SpecialFolder.Cookies).ToLower) And (lenprf = 0 Or Mid(yaz, 8, lenprf).ToLower <> Environment.GetFolderPath(Environment.SpecialFolder.InternetCache).ToLower) Then
                    b2(0) = Mid(yaz, 8)
                    If Mid(yaz, 1, 4) = "file" Then
                        b2(2) = lng(174)
                    ElseIf Mid(yaz, 1, 4) = "dir " Then
                        b2(2) = lng(175)
                    Else
                        b2(2) = "n/a"
                    End If
                    Dim FileInf2 As New FileInfo(Mid(yaz, 8))
                    If (FileInf2.Exists = False) Then
                        Dim DirsInf As New DirectoryInfo(Mid(yaz, 8))
                        If (DirsInf.Exists = False) Then
                            b2(1) = lng(176)
                        Else
                            b2(1) = lng(177)
                            b2(2) = lng(175)
                        End If
                    Else
                        b2(2) = lng(174)
                        b2(1) = lng(177)
                    End If

                    b2(3) = FileInf2.CreationTime
                    Dim pv As Date
                    pv = "10.02.1601"
                    If CDate(b2(3)) < pv Then
                        b2(3) = "n/a"
                    End If
                    ListView10.Items.Add(FileInf2.Name)

                    ListView10.Items(ListView10.Items.Count - 1).SubItems.AddRange(b2)

                    ProgressBar1.Value = i
                    i = i + 1

                    If i > g + 50 Then
                        Label2.Text = lng(172) & " : " & i
                        Label2.Update()
                        g = i

                        ListView10.Update()
                    End If

                End If
            End If
        Next
        lecteur.Close()
        inibas()
    End Sub

    ''' <summary>
    ''' Runs the loaders in a fixed order and moves ProgressBar2 from 5 to 95 between them. Three of
    ''' the loaders (chargdowmod, downcib, downhorscib) each create their own Form2 and take their
    ''' own selection.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        freemem()

        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5

        chargdowreg()
        ' abando is checked only after chargdowreg. Once it is set, no other loader runs.
        If abando = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If

        ProgressBar2.Value = 15

        chargdowmod()
        ProgressBar2.Value = 30

        downcook()
        ProgressBar2.Value = 40

        downcib()

        ProgressBar2.Value = 60

        downhorscib()

        ProgressBar2.Value = 80

        downcash()

        ProgressBar2.Value = 95

        ' proginstall holds whichever Form2 the loaders created last. If that one was cancelled,
        ' Button33 stays disabled.
        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        Button33.Enabled = True

        ProgressBar2.Value = 100
        ProgressBar2.Value = 0


    End Sub

    ''' <summary>
    ''' Fills RichTextBox7 with "before" lines and RichTextBox8 with "after" lines for each of the
    ''' five hive files. Lines that match are shown in black and lines that differ in green.
    ''' </summary>
    Private Sub chargdowmod()
        sortim = 2
        genrim = 1

        proginstall = New Form2

        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        If proginstall.DialogResult = DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If
        RichTextBox7.Clear()
        RichTextBox8.Clear()
        Dim type As String
        Dim qw As Byte
        For qw = 0 To 4
            Select Case qw
                Case 0
                    type = "cla"

                Case 1
                    type = "cus"

                Case 2
                    type = "lma"

                Case 3
                    type = "use"

                Case 4
                    type = "ccf"

            End Select
            Dim path5 As String = Application.StartupPath & "\imginst\reg\" & type & "\" & nominstall

            Dim FileInf As New FileInfo(path5)

            ' If any hive file is missing, compmq3 runs and the whole method stops. The later hive
            ' types are skipped and Button33 stays disabled.
            If (FileInf.Exists = False) Then

                compmq3()

                Exit Sub
            End If

            ' Zero-length files, such as the placeholders Button25_Click writes, are skipped.
            If FileInf.Length = 0 Then
                GoTo suiv
            End If
            ' Three readers are opened on the same file. lecteur3 makes a first pass; lecteur and
            ' lecteur2 then move through the Befor and After sections independently.
            Dim lecteur As StreamReader = New StreamReader(path5)
            Dim lecteur2 As StreamReader = New StreamReader(path5)
            Dim lecteur3 As StreamReader = New StreamReader(path5)
            Dim compt As Integer = 0
            Dim i As Integer = 0
            Dim texte As String
            ' The first pass prints lines starting with "New" and "kAf" on the after side and
            ' lines starting with "kBe" on the before side, each from character 10. It also counts
            ' the lines that start with neither "key" nor "val".
            Do
                texte = lecteur3.ReadLine
                If Mid(texte, 1, 3) = "New" Then
                    RichTextBox8.SelectionColor = Color.Green
                    RichTextBox8.AppendText("ND : " & Mid(texte, 10) & vbCr)
                End If
                If Mid(texte, 1, 3) = "kBe" Then
                    RichTextBox7.SelectionColor = Color.Green
                    RichTextBox7.AppendText("MD : " & Mid(texte, 10) & vbCr)
                End If
                If Mid(texte, 1, 3) = "kAf" Then
                    RichTextBox8.SelectionColor = Color.Green
                    RichTextBox8.AppendText("MD : " & Mid(texte, 10) & vbCr)
                End If
                If Mid(texte, 1, 3) <> "key" And Mid(texte, 1, 3) <> "val" Then
                    compt = compt + 1
                End If

            Loop Until texte = "Tend////"

            ' Assigning the Double result to an Integer property rounds half to even. For example,
            ' compt = 7 gives 3.5, which becomes a maximum of 4.
            ProgressBar1.Maximum = compt / 2
            Dim texte1 As String
            Dim texte2 As String

            Do
                ' Each reader moves forward on its own: lecteur stops at "Befor" and lecteur2
                ' stops at "After". That puts them at the start of matching sections, or at the
                ' end marker.
                Do
                    If texte1 <> "Befor" Then
                        texte1 = lecteur.ReadLine
                    End If
                    If texte2 <> "After" Then
                        texte2 = lecteur2.ReadLine
                    End If

                Loop Until (texte2 = "After" And texte1 = "Befor") Or texte2 = "Tend////" Or texte1 = "Tend////"
                If texte2 = "Tend////" Or texte1 = "Tend////" Then
                    Exit Do
                End If
                ' The two sections are then read in lock step, one line from each. A "data" line
                ' gets a blank line before it on its own side, and the marker lines themselves are
                ' not printed.
                Do
                    i = i + 1
                    texte1 = lecteur.ReadLine
                    texte2 = lecteur2.ReadLine

                    If texte1 <> "Befor" And texte1 <> "After" Then
                        If Mid(texte1, 1, 4) = "data" Then
                            RichTextBox7.AppendText(vbCr)
                        End If
                        If Mid(texte2, 1, 4) = "data" Then
                            RichTextBox8.AppendText(vbCr)
                        End If
                        If texte2 <> texte1 Then
                            RichTextBox7.SelectionColor = Color.Green
                            RichTextBox8.SelectionColor = Color.Green
                            RichTextBox7.AppendText(texte1 & vbCr)
                            RichTextBox8.AppendText(texte2 & vbCr)
                        Else
                            RichTextBox7.SelectionColor = Color.Black
                            RichTextBox8.SelectionColor = Color.Black
                            RichTextBox7.AppendText(texte1 & vbCr)
                            RichTextBox8.AppendText(texte2 & vbCr)
                        End If
                        ' The value is set only while i is below compt/2, so it stays within the
                        ' maximum set above.
                        If i < compt / 2 Then
                            ProgressBar1.Value = i
                        End If

                        ProgressBar1.Update()
                    End If

                Loop Until (texte2 = "Befor" Or texte2 = "Tend////")

            Loop Until texte2 = "Tend////"
            lecteur.Close()
            lecteur2.Close()
            lecteur3.Close()
            ProgressBar1.Value = 0
suiv:
        Next
        Button33.Enabled = True
    End Sub
#End Region

End Class
