' Fills the form's result views from snapshot files kept under the application's imginst folder,
' with the snapshot name chosen through Form2 and stored in nominstall. Registry snapshots sit in
' imginst\reg under five category folders (cla, cus, lma, use, ccf); they are shown either as a
' side-by-side before/after comparison or as a list of key and value lines. Disk snapshots sit in
' imginst\disk; they are filtered to entries under the internet cache, Favorites or Cookies folder
' and listed with their current existence and creation time. Each loader sets sortim and genrim
' first, and calls compmq3 and stops when a snapshot file is missing. The list loaders finish with
' inibas, and the file also holds the name prompt, the cancel prompt and the default-option reset.
Imports System.XML
Imports System.IO
Imports WMPLib
Imports System.xml.XPath
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Compares the Before and After blocks of each registry category file line by line, putting
    ''' Before lines in RichTextBox3 and After lines in RichTextBox4. Differing pairs are green and
    ''' equal pairs are black. Button27 is enabled only when all five categories were read without a
    ''' missing file.
    ''' </summary>
    Private Sub chargsurfmod()
        sortim = 2
        genrim = 1

        proginstall = New Form2

        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub

        ElseIf proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If
        RichTextBox3.Clear()
        RichTextBox4.Clear()

        Dim i As Byte
        Dim vartyp As String
        Dim compte As Int32
        Dim nbrelig As Int32
        Dim s0 As String
        Dim s1 As String
        Dim s2 As String

        ' The same snapshot name is looked up once per category folder, in the order cla, cus,
        ' lma, use, ccf.
        For i = 0 To 4
            Select Case i
                Case 0
                    vartyp = "cla"
                Case 1
                    vartyp = "cus"
                Case 2
                    vartyp = "lma"
                Case 3
                    vartyp = "use"
                Case 4
                    vartyp = "ccf"
            End Select
            Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\reg\" & vartyp & "\" & nominstall
            Dim fs As New FileInfo(str)
            If fs.Exists = False Then
                ' A missing category file ends the whole routine, so later categories are not
                ' shown and Button27 stays as it was.
                compmq3()

                Exit Sub
            End If
            ' Empty files are skipped but do not stop the loop. Every non-empty file must contain
            ' a "Tend////" line, because each read loop below ends only on that marker.
            If fs.Length = 0 Then
                Continue For
            End If
            ' Three readers on the same file keep separate positions: mySR walks the Before block,
            ' mySR2 walks the After block and mysr3 makes a first pass for markers and the line
            ' count.
            Dim mySR As New StreamReader(str)
            Dim mySR2 As New StreamReader(str)
            Dim mysr3 As New StreamReader(str)

            ' First pass over the file. Lines starting "New" go to the After box, "kBe" lines to
            ' the Before box and "kAf" lines to the After box, each shown from character 10
            ' onward, after its first nine characters.
            Do
                s0 = mysr3.ReadLine
                If Mid(s0, 1, 3) = "New" Then
                    RichTextBox4.SelectionColor = Color.Green
                    RichTextBox4.AppendText("ND : " & Mid(s0, 10) & Chr(13))
                End If
                If Mid(s0, 1, 3) = "kBe" Then
                    RichTextBox3.SelectionColor = Color.Green
                    RichTextBox3.AppendText("MD : " & Mid(s0, 10) & Chr(13))
                End If
                If Mid(s0, 1, 3) = "kAf" Then
                    RichTextBox4.SelectionColor = Color.Green
                    RichTextBox4.AppendText("MD : " & Mid(s0, 10) & Chr(13))
                End If
                ' Only lines not starting with "key" or "val" are counted. nbrelig and compte are
                ' declared outside the category loop, so both keep counting across the five files.
                If Mid(s0, 1, 3) <> "key" And Mid(s0, 1, 3) <> "val" Then
                    nbrelig = nbrelig + 1
                End If
            Loop Until s0 = "Tend////"
            ' The progress maximum is half the counted lines; for example, 200 counted lines give
            ' a maximum of 100.
            ProgressBar1.Maximum = nbrelig / 2
            Do
                ' Aligns the two readers: mySR advances until it has just read "Befor" and mySR2
                ' until it has just read "After". On later passes s2 holds "Befor", so it moves on
                ' to the next "After" while s1 finds the next "Befor".
                Do
                    If s1 <> "Befor" Then s1 = mySR.ReadLine()
                    If s2 <> "After" Then s2 = mySR2.ReadLine()
                Loop Until (s2 = "After" And s1 = "Befor") Or s2 = "Tend////" Or s1 = "Tend////"

                ' Reaching "Tend////" on either reader means no further Before/After pair exists
                ' in this file.
                If s2 = "Tend////" Or s1 = "Tend////" Then
                    Exit Do
                End If

                ' Reads one line from each block in lockstep, so the nth Before line is compared
                ' with the nth After line. This runs until the After reader hits the next "Befor"
                ' or the end marker.
                Do
                    compte = compte + 1

                    s1 = mySR.ReadLine()
                    s2 = mySR2.ReadLine()
                    ' Marker lines are not printed; when s1 runs into "After" at the end of the
                    ' Before block, that row is skipped in both boxes.
                    If s1 <> "Befor" And s1 <> "After" Then
                        ' A line starting "data" is preceded by an empty line in its own box.
                        If Mid(s1, 1, 4) = "data" Then
                            RichTextBox3.AppendText(Chr(13))
                        End If
                        If Mid(s2, 1, 4) = "data" Then
                            RichTextBox4.AppendText(Chr(13))
                        End If

                        If s2 <> s1 Then

                            RichTextBox3.SelectionColor = Color.Green
                            RichTextBox4.SelectionColor = Color.Green
                            RichTextBox3.AppendText(s1 & Chr(13))
                            RichTextBox4.AppendText(s2 & Chr(13))

                        Else
                            RichTextBox3.SelectionColor = Color.Black
                            RichTextBox4.SelectionColor = Color.Black
                            RichTextBox3.AppendText(s1 & Chr(13))
                            RichTextBox4.AppendText(s2 & Chr(13))
                        End If
                        ' The value is set only while compte is below the maximum, which keeps it
                        ' in range when more rows are compared than half the counted lines.
                        If compte < (nbrelig / 2) Then ProgressBar1.Value = compte
                        ProgressBar1.Update()


                    End If
                Loop Until s2 = "Befor" Or s2 = "Tend////"

            Loop Until s2 = "Tend////"
            mySR.Close()
            mySR2.Close()
            mysr3.Close()

            ' Resets the bar before the next category file is processed.
            ProgressBar1.Value = 0

        Next

        Button27.Enabled = True
    End Sub
    ''' <summary>
    ''' Lists every line starting "key" or "val" from the five registry category files of the chosen
    ''' snapshot in CheckedListBox10. abando tells callers whether the user cancelled the choice.
    ''' </summary>
    Private Sub surfreg()
        'FOR REG LEGACY
        abando = False
        sortim = 1
        genrim = 3
        Dim i As Byte
        Dim vartyp As String
        Dim compte As Int32
        Dim compte2 As Int32
        Dim substr As String
        proginstall = New Form2
        ' Form2 is shown again until it closes with OK or Cancel; any other dialog result reopens
        ' it.
        Do
            proginstall.ShowDialog()
        Loop Until proginstall.DialogResult = Windows.Forms.DialogResult.OK Or proginstall.DialogResult = Windows.Forms.DialogResult.Cancel
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then
            ' Cancel sets abando and returns before the list is cleared.
            abando = True
            Exit Sub

        ElseIf proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        CheckedListBox10.Items.Clear()

        For i = 0 To 4
            Select Case i
                Case 0
                    vartyp = "cla"
                Case 1
                    vartyp = "cus"
                Case 2
                    vartyp = "lma"
                Case 3
                    vartyp = "use"
                Case 4
                    vartyp = "ccf"
            End Select

            Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\reg\" & vartyp & "\" & nominstall
            Label79.Text = nominstall


            Dim fs As New FileInfo(str)
            If fs.Exists = False Then

                ' A missing category file ends the routine without calling inibas.
                compmq3()
                Exit Sub
            End If

            Dim mySR As New StreamReader(str)
            Dim AllFile As String = mySR.ReadToEnd()

            ' Splitting on carriage return gives one piece per line, plus a possibly empty last
            ' piece that the "" test below ignores.
            Dim lines As String() = AllFile.Split(Chr(13))
            Dim count As Int32 = lines.GetUpperBound(0)
            ' The value is set before compte is incremented, so it runs from 0 to the upper bound.
            ' For example, 101 pieces give a maximum of 100 and values 0 to 100.
            ProgressBar1.Maximum = lines.GetUpperBound(0)
            For Each substr In lines

                If substr <> "" And substr <> "Tend////" Then
                    If Mid(substr, 1, 3) = "key" Or Mid(substr, 1, 3) = "val" Then
                        CheckedListBox10.Items.Add(substr)

                    End If
                End If
                ProgressBar1.Value = compte
                compte = compte + 1
                'designation en cours

                If compte > compte2 + 50 Then
                    ' The count label and list are repainted only when more than 50 lines have
                    ' passed since the last refresh, which limits redraw cost on large files.
                    Label2.Text = lng(172) & " : " & compte

                    Label2.Update()
                    compte2 = compte
                    CheckedListBox10.Update()
                End If
            Next
            'initialisation
            compte = 0
            ' Both counters restart for the next category file, matching the new progress maximum.
            compte2 = 0
            mySR.Close()

        Next
        'opérations de fin
        inibas()

    End Sub

    ''' <summary>
    ''' Lists the disk snapshot entries that lie under the internet cache folder in ListView16. Each
    ''' entry shows its name, full path, current status, type, creation time and the last "s" line
    ''' value.
    ''' </summary>
    Private Sub surftemp()
        'FOR TEMP
        sortim = 2
        genrim = 3

        Dim compte As Int32
        Dim compte2 As Int32
        Dim substr As String
        Dim tabinfo(4) As String

        proginstall = New Form2
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub

        ElseIf proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\disk\" & nominstall

        Dim fs As New FileInfo(str)
        If fs.Exists = False Then
            compmq3()
            Exit Sub
        End If

        Dim mySR As New StreamReader(str)

        Dim AllFile As String = mySR.ReadToEnd()

        Dim lines As String() = AllFile.Split(Chr(13))
        Dim count As Int32 = lines.GetUpperBound(0)
        ProgressBar1.Maximum = lines.GetUpperBound(0)
        ' lenuser is the length of the cache folder path, used to compare only that many
        ' characters of each entry path.
        Dim lenuser As Object = Len(Environment.GetFolderPath(Environment.SpecialFolder.InternetCache))
        ListView16.Items.Clear()
        For Each substr In lines
            ' A line starting "s" is stored, from its third character on, in tabinfo(4). That
            ' value is carried into every following entry until the next "s" line.
            If Mid(substr, 1, 1) = "s" Then
                tabinfo(4) = Mid(substr, 3)
            Else
                ' Entry paths start at character 8, after a type prefix. An entry is kept only
                ' when its path begins with the cache folder path, compared without regard to
                ' case.
                If substr <> "" And Mid(substr, 8, lenuser).ToLower = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache).ToLower Then
                    tabinfo(0) = Mid(substr, 8)
                    ' First guess of the type from the prefix: "file" gives lng(174), "dir " gives
                    ' lng(175) and anything else gives "n/a".
                    If Mid(substr, 1, 4) = "file" Then tabinfo(2) = lng(174)
                    If Mid(substr, 1, 4) = "dir " Then
                        tabinfo(2) = lng(175)
                    ElseIf Mid(substr, 1, 4) <> "file" Then
                        tabinfo(2) = "n/a"
                    End If

                    ' The live file system overrides that guess. An existing file gives type
                    ' lng(174) and status lng(177), and an existing directory gives type lng(175)
                    ' and status lng(177). If neither exists, the status is lng(176) and the type
                    ' keeps its prefix-based value.
                    Dim fo1 As New FileInfo(Mid(substr, 8))
                    If Not fo1.Exists Then
                        Dim fedo1 As New DirectoryInfo(Mid(substr, 8))
                        If Not fedo1.Exists Then
                            tabinfo(1) = lng(176)
                        Else
                            tabinfo(1) = lng(177)
                            tabinfo(2) = lng(175)
                        End If
                    Else
                        tabinfo(2) = lng(174)
                        tabinfo(1) = lng(177)
                    End If
                    ' The creation time goes through a string and back through CDate. Any time
                    ' earlier than the date parsed from "10.02.1601" is shown as "n/a".
                    tabinfo(3) = fo1.CreationTime
                    Dim chdt01 As DateTime
                    chdt01 = CDate("10.02.1601")
                    If CDate(tabinfo(3)) < chdt01 Then tabinfo(3) = "n/a"

                    ' The item text is the last segment of the path, followed by the five tabinfo
                    ' values as subitems in array order.
                    ListView16.Items.Add(fo1.Name)
                    ListView16.Items(ListView16.Items.Count - 1).SubItems.AddRange(tabinfo)

                    ' Only kept entries advance the bar, while its maximum counts every line, so
                    ' the bar can stop short of full.
                    ProgressBar1.Value = compte
                    compte = compte + 1
                    'designation en cours

                    If compte > compte2 + 50 Then
                        Label2.Text = lng(172) & " : " & compte

                        Label2.Update()
                        compte2 = compte
                        ListView16.Update()
                    End If

                End If
            End If

        Next
        mySR.Close()
        'opérations de fin
        inibas()

    End Sub
    ''' <summary>
    ''' Same procedure as surftemp, but keeps entries under the Favorites folder and fills
    ''' ListView17.
    ''' </summary>
    Private Sub surffav()
        'GET FAV
        sortim = 2
        genrim = 3
        Dim compte As Int32
        Dim compte2 As Int32

        Dim substr As String
        Dim tabinfo(4) As String
        proginstall = New Form2
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Exit Sub

        ElseIf proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\disk\" & nominstall

        Dim fs As New FileInfo(str)
        If fs.Exists = False Then

            compmq3()
            Exit Sub
        End If

        Dim mySR As New StreamReader(str)

        Dim AllFile As String = mySR.ReadToEnd()

        Dim lines As String() = AllFile.Split(Chr(13))
        Dim count As Int32 = lines.GetUpperBound(0)
        ProgressBar1.Maximum = lines.GetUpperBound(0)
        Dim lenuser As Object = Len(Environment.GetFolderPath(Environment.SpecialFolder.Favorites))
        ListView17.Items.Clear()
        For Each substr In lines
            If Mid(substr, 1, 1) = "s" Then
                tabinfo(4) = Mid(substr, 3)
            Else
                ' The path from character 8 must begin with the Favorites folder path,
                ' case-insensitively, for the entry to be listed.
                If substr <> "" And Mid(substr, 8, lenuser).ToLower = Environment.GetFolderPath(Environment.SpecialFolder.Favorites).ToLower Then
                    tabinfo(0) = Mid(substr, 8)
                    If Mid(substr, 1, 4) = "file" Then tabinfo(2) = lng(174)
                    If Mid(substr, 1, 4) = "dir " Then
                        tabinfo(2) = lng(175)
                    ElseIf Mid(substr, 1, 4) <> "file" Then
                        tabinfo(2) = "n/a"
                    End If

                    ' Current existence decides status and type as in the cache listing, and a
                    ' missing path gets lng(176).
                    Dim fo1 As New FileInfo(Mid(substr, 8))
                    If Not fo1.Exists Then
                        Dim fedo1 As New DirectoryInfo(Mid(substr, 8))

                        If Not fedo1.Exists Then
                            tabinfo(1) = lng(176)
                        Else
                            tabinfo(1) = lng(177)
                            tabinfo(2) = lng(175)
                        End If
                    Else
                        tabinfo(2) = lng(174)
                        tabinfo(1) = lng(177)
                    End If
                    tabinfo(3) = fo1.CreationTime
                    Dim chdt01 As DateTime
                    chdt01 = CDate("10.02.1601")
                    If CDate(tabinfo(3)) < chdt01 Then tabinfo(3) = "n/a"

                    ListView17.Items.Add(fo1.Name)
                    ListView17.Items(ListView17.Items.Count - 1).SubItems.AddRange(tabinfo)

                    ProgressBar1.Value = compte
                    compte = compte + 1
                    'designation en cours

                    If compte > compte2 + 50 Then
                        Label2.Text = lng(172) & " : " & compte

                        Label2.Update()
                        compte2 = compte
                        ListView17.Update()
                    End If

                End If
            End If

        Next
        mySR.Close()
        'opérations de fin
        inibas()

    End Sub
    ''' <summary>
    ''' Same procedure as surftemp, but keeps entries under the Cookies folder and fills ListView15.
    ''' </summary>
    Private Sub surfcook()
        sortim = 2
        genrim = 3
        Dim compte As Int32
        Dim compte2 As Int32

        Dim substr As String
        Dim tabinfo(4) As String
        proginstall = New Form2
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then

            Exit Sub

        ElseIf proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\disk\" & nominstall

        Dim fs As New FileInfo(str)
        If fs.Exists = False Then

            compmq3()
            Exit Sub
        End If

        Dim mySR As New StreamReader(str)

        Dim AllFile As String = mySR.ReadToEnd()

        Dim lines As String() = AllFile.Split(Chr(13))
        Dim count As Int32 = lines.GetUpperBound(0)
        ProgressBar1.Maximum = lines.GetUpperBound(0)
        Dim lenuser As Object = Len(Environment.GetFolderPath(Environment.SpecialFolder.Cookies))
        ListView15.Items.Clear()
        For Each substr In lines
            If Mid(substr, 1, 1) = "s" Then
                tabinfo(4) = Mid(substr, 3)
            Else
                ' Only entries whose path, from character 8, begins with the Cookies folder path
                ' are listed.
                If substr <> "" And Mid(substr, 8, lenuser).ToLower = Environment.GetFolderPath(Environment.SpecialFolder.Cookies).ToLower Then
                    tabinfo(0) = Mid(substr, 8)
                    If Mid(substr, 1, 4) = "file" Then tabinfo(2) = lng(174)
                    If Mid(substr, 1, 4) = "dir " Then
                        tabinfo(2) = lng(175)
                    ElseIf Mid(substr, 1, 4) <> "file" Then
                        tabinfo(2) = "n/a"
                    End If

                    ' Files and directories that still exist get status lng(177); paths found as
                    ' neither get lng(176).
                    Dim fo1 As New FileInfo(Mid(substr, 8))
                    If Not fo1.Exists Then
                        Dim fedo1 As New DirectoryInfo(Mid(substr, 8))
                        If Not fedo1.Exists Then
                            tabinfo(1) = lng(176)
                        Else
                            tabinfo(1) = lng(177)
                            tabinfo(2) = lng(175)
                        End If
                    Else
                        tabinfo(2) = lng(174)
                        tabinfo(1) = lng(177)
                    End If
                    tabinfo(3) = fo1.CreationTime
                    Dim chdt01 As DateTime
                    chdt01 = CDate("10.02.1601")
                    If CDate(tabinfo(3)) < chdt01 Then tabinfo(3) = "n/a"

                    ListView15.Items.Add(fo1.Name)
                    ListView15.Items(ListView15.Items.Count - 1).SubItems.AddRange(tabinfo)

                    ProgressBar1.Value = compte
                    compte = compte + 1
                    'designation en cours

                    If compte > compte2 + 50 Then
                        Label2.Text = lng(172) & " : " & compte

                        Label2.Update()
                        compte2 = compte
                        ListView15.Update()
                    End If

                End If
            End If

        Next


        mySR.Close()

        'opérations de fin
        inibas()

    End Sub
    ''' <summary>
    ''' Asks for a new snapshot name through Form9 and leaves it in nominstall3, prompting again on
    ''' any rejected name.
    ''' </summary>
    Private Sub nommer()

        nominstall3 = ""
        Dim fs As FileInfo
        Dim dlgnom As Form9
        dlgnom = New Form9
        dlgnom.Label14.Text = lng(178) & Chr(13) & lng(179)
        dlgnom.ShowDialog()
        If dlgnom.DialogResult = Windows.Forms.DialogResult.Cancel Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            ' On Cancel, nominstall3 holds "Exitsubonetwo" so the caller can tell that no name was
            ' given.
            nominstall3 = "Exitsubonetwo"

            Exit Sub
        End If

        nominstall3 = dlgnom.TextBox1.Text

        Dim ch1 As Char
        ' Characters with codes 48 to 126 are accepted, and so are those with codes 32, 33 and 35
        ' to 45. For example, "my disk" passes because a space is 32, while "a/b" is refused
        ' because "/" is 47, and a double quote (34) is also refused.
        For Each ch1 In nominstall3
            If Asc(ch1) < 48 Or Asc(ch1) > 126 Then
                Select Case Asc(ch1)
                    Case 32, 33, 35 To 45

                    Case Else
                        ' The first refused character is named in the message, and the prompt is
                        ' restarted from scratch.
                        MsgBox(lng(500) & " " & ch1.ToString & " " & lng(501))
                        nominstall3 = ""
                        nommer()
                        Exit Sub


                End Select
            End If
        Next
        If nominstall3 = "" Then
            MsgBox(lng(498))
            nommer()
        End If
        ' "prov" is refused as a name, with its own message.
        If nominstall3 = "prov" Then
            MsgBox("prov" & lng(503))
            nommer()
        End If

        ' A name is refused when any of name.dat1 to name.dat4 already exists under imginst\disk.
        For i As Int16 = 1 To 4
            Dim str As String = System.Windows.Forms.Application.StartupPath & "\imginst\disk\" & nominstall3 & ".dat" & CStr(i)
            fs = New FileInfo(str)
            If fs.Exists = True Then
                MsgBox(lng(502))
                nommer()
            End If
        Next

    End Sub


    ''' <summary>
    ''' Asks for confirmation with a Yes/No box and leaves the answer in responseannuler for the
    ''' caller; Yes also empties ProgressBar2.
    ''' </summary>
    Private Sub annuler()

        Dim mststr1 As String = lng(180) & Chr(13) & lng(181)
        Dim mstanstyle1 As MsgBoxStyle = MsgBoxStyle.YesNo
        Dim titstr1 As String = lng(182)

        responseannuler = MsgBox(mststr1, mstanstyle1, titstr1)
        If responseannuler = MsgBoxResult.Yes Then
            ProgressBar2.Value = 0

        Else
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Restores both groups of default options.
    ''' </summary>
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        paramdef()
        paramdef2()
    End Sub
    ''' <summary>
    ''' Empties ListBox1, 2, 3 and 6 and resets the option check boxes. In each of CheckedListBox2,
    ''' 3, 5 and 6, only item 1 of items 0 to 4 ends up ticked.
    ''' </summary>
    Private Sub paramdef()
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()
        ListBox3.Items.Clear()
        ListBox6.Items.Clear()
        CheckBox1.Checked = True
        CheckBox15.Checked = True
        CheckBox10.Checked = True
        CheckBox6.Checked = False
        CheckBox14.Checked = False
        CheckBox40.Checked = False
        CheckBox9.Checked = True
        CheckBox5.Checked = False
        CheckBox13.Checked = False
        CheckBox39.Checked = False
        CheckBox8.Checked = False
        CheckBox4.Checked = False

        CheckBox12.Checked = False

        CheckBox38.Checked = False

        CheckBox7.Checked = True
        CheckBox3.Checked = True
        CheckBox11.Checked = True
        CheckBox37.Checked = True
        CheckBox19.Checked = True
        CheckBox18.Checked = True
        CheckBox17.Checked = True
        CheckBox36.Checked = True
        CheckBox23.Checked = False
        CheckBox22.Checked = False
        CheckBox21.Checked = False
        CheckBox35.Checked = False
        CheckBox2.Checked = False
        CheckBox25.Checked = True
        CheckBox28.Checked = True
        CheckBox31.Checked = True
        CheckBox34.Checked = True
        ComboBox1.SelectedIndex = 0
        CheckedListBox2.SetItemChecked(0, False)
        CheckedListBox2.SetItemChecked(1, True)
        CheckedListBox2.SetItemChecked(2, False)
        CheckedListBox2.SetItemChecked(3, False)
        CheckedListBox2.SetItemChecked(4, False)
        CheckedListBox3.SetItemChecked(0, False)
        CheckedListBox3.SetItemChecked(1, True)
        CheckedListBox3.SetItemChecked(2, False)
        CheckedListBox3.SetItemChecked(3, False)
        CheckedListBox3.SetItemChecked(4, False)
        CheckedListBox5.SetItemChecked(0, False)
        CheckedListBox5.SetItemChecked(1, True)
        CheckedListBox5.SetItemChecked(2, False)
        CheckedListBox5.SetItemChecked(3, False)
        CheckedListBox5.SetItemChecked(4, False)

        CheckedListBox6.SetItemChecked(0, False)
        CheckedListBox6.SetItemChecked(1, True)
        CheckedListBox6.SetItemChecked(2, False)
        CheckedListBox6.SetItemChecked(3, False)
        CheckedListBox6.SetItemChecked(4, False)

    End Sub
    ''' <summary>
    ''' In the end state, CheckedListBox27 has only item 2 ticked and CheckedListBox24 only item 0.
    ''' CheckedListBox15, 28 and 29 have items 0 to 3 ticked, and CheckedListBox30 has items 0 and 1
    ''' ticked with item 2 cleared. The empty Catch means that if any call throws, for example on a
    ''' list with fewer items, the remaining settings are silently skipped.
    ''' </summary>
    Private Sub paramdef2()
        Try
            Dim ichf As Int16
            For ichf = 0 To 3
                CheckedListBox27.SetItemChecked(ichf, False)
            Next
            CheckedListBox27.SetItemChecked(2, True)
            For ichf = 0 To 3
                CheckedListBox24.SetItemChecked(ichf, False)
            Next
            CheckedListBox24.SetItemChecked(0, True)
            For ichf = 0 To 3
                CheckedListBox15.SetItemChecked(ichf, True)
            Next
            For ichf = 0 To 3
                CheckedListBox28.SetItemChecked(ichf, True)
            Next
            For ichf = 0 To 3
                CheckedListBox29.SetItemChecked(ichf, True)
            Next
            CheckedListBox30.SetItemChecked(0, True)
            For ichf = 0 To 2
                CheckedListBox30.SetItemChecked(ichf, True)

            Next
            CheckedListBox30.SetItemChecked(2, False)

        Catch ex As Exception

        End Try
    End Sub

End Class
