' Fills the install-detail views of the main form from record files stored under the application
' folder's imginst directory. extrdown reads five reg category files for the install named in
' Label80 and shows before and after values side by side in RichTextBox7 and RichTextBox8, with
' green for matching fields and red for differences. chargins lists each path recorded in the
' install's disk file in ListView9, together with whether it still exists. Button21 passes the
' checked entries of those views to a Form7 dialog, Button22 runs the configured scan steps while
' keeping a State value in the current user's registry, and Button23 picks a folder. nominstall
' links these steps, because every record file name is taken from it.
Imports System
Imports System.ServiceProcess
Imports System.Configuration.Install
Imports System.IO
Imports System.Management
Imports System.Collections
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Runtime.CompilerServices
Imports System.DateTime
Imports System.math
Imports System.Net.Sockets
Imports System.Web.Mail
Imports Microsoft.Win32.Registry
Imports Microsoft.Win32.RegistryKey
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "


#End Region

    ''' <summary>
    ''' Renders the reg record files of the current install as a two-pane diff, with before values
    ''' in RichTextBox7 and after values in RichTextBox8. Each file is read three times. reader3
    ''' makes a first pass that shows kBe and kAf value lines and counts lines for the progress bar.
    ''' Then reader and reader2 walk the same file in parallel, one positioned after a Befor marker
    ''' and the other after an After marker, and compare line by line.
    ''' </summary>
    Private Sub extrdown()
        Dim min, max As Integer
        Dim compt As Integer
        Dim diffmax, diff As Integer
        Dim enr As Byte
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        RichTextBox7.Clear()
        RichTextBox8.Clear()

        ' nominstall is set from Label80 after the Form2 check, so Label80's text decides which
        ' files are read.
        nominstall = Label80.Text

        Dim path, typ As String

        ' enr picks one of five category subfolders, and each one is processed fully before the
        ' next. A missing file ends the whole method after compmq3. An empty file is skipped
        ' through GoTo suite2, which jumps to Next, or it ends the loop when it is the last
        ' category.
        For enr = 0 To 4
            Select Case enr
                Case 0
                    typ = "cla"
                Case 1
                    typ = "cus"
                Case 2
                    typ = "lma"
                Case 3
                    typ = "use"
                Case 4
                    typ = "ccf"
            End Select
            path = Application.StartupPath & "\imginst\" & "reg" & "\" & typ & "\" & nominstall
            Dim outfile3 As New FileInfo(path)
            If outfile3.Exists = False Then
                compmq3()
                Exit Sub

            Else
                If outfile3.Length = 0 Then
                    If enr < 4 Then
                        GoTo suite2
                    Else
                        Exit For
                    End If
                End If
            End If
            ' Dim reader, reader2 As New creates two separate readers on the same file, so each
            ' keeps its own position for the parallel walk below. reader3 is a third independent
            ' reader used for the first pass.
            Dim reader, reader2 As New StreamReader(path)
            Dim reader3 As New StreamReader(path)
            Dim lig, astr, ligcb As String
            Dim astrbe, ligbe, astraf, ligaf As String
            Dim ligbed As Object
            Dim larg As Integer
            Button33.Enabled = False
            ' The first pass inspects every line up to the Tend//// line. The file must contain
            ' that line, because it is the only exit of this loop.
            Do
                lig = reader3.ReadLine()

                ' Columns 1-3 hold the record kind, and the text from column 10 on holds the
                ' payload. New lines are listed in red in the after pane only.
                If Mid(lig, 1, 3) = "New" Then
                    RichTextBox8.SelectionColor = Color.Red
                    RichTextBox8.AppendText("ND : " & (Mid(lig, 10)) & Microsoft.VisualBasic.vbCr)
                End If

                If Mid(lig, 1, 3) = "kBe" Then
                    If Mid(lig, 10, 4) = "dat " Then
                        RichTextBox7.SelectionColor = Color.Green
                        ' For a dat line, the label runs from column 10 up to the \> marker and is
                        ' shown in green, and the rest of the line is shown in red. Example: if \>
                        ' starts at column 25, Mid takes 15 characters (columns 10-24), and the
                        ' remainder starts at column 25.
                        astrbe = Mid(lig, 10, InStr(lig, "\>", CompareMethod.Text) - 10)
                        RichTextBox7.AppendText("MD : " & astrbe)
                        RichTextBox7.SelectionColor = Color.Red
                        ligbe = Mid(lig, Len(astrbe) + 10)
                        RichTextBox7.AppendText(ligbe & Microsoft.VisualBasic.vbCr)
                    End If
                    If Mid(lig, 10, 4) = "data" Then
                        RichTextBox7.SelectionColor = Color.Green
                        astrbe = Mid(lig, 10, InStr(lig, "{[", CompareMethod.Text) - 10)
                        RichTextBox7.AppendText("MD : " & astrbe)
                        RichTextBox7.SelectionColor = Color.Red
                        ' A data line is not printed yet. Its remainder is kept in ligbed so that
                        ' the next kAf data line can be compared against it field by field, so
                        ' each kAf data line relies on a kBe data line before it.
                        ligbed = Mid(lig, Len(astrbe) + 10)
                    End If
                End If

                If Mid(lig, 1, 3) = "kAf" Then
                    If Mid(lig, 10, 4) = "dat " Then
                        RichTextBox8.SelectionColor = Color.Green
                        astraf = Mid(lig, 10, InStr(lig, "\>", CompareMethod.Text) - 10)
                        RichTextBox8.AppendText("MD : " & astraf)
                        RichTextBox8.SelectionColor = Color.Red
                        ligaf = Mid(lig, Len(astraf) + 10)
                        RichTextBox8.AppendText(ligaf & Microsoft.VisualBasic.vbCr)
                    End If
                    If Mid(lig, 10, 4) = "data" Then
                        RichTextBox8.SelectionColor = Color.Green
                        astraf = Mid(lig, 10, InStr(lig, "{[", CompareMethod.Text) - 10)
                        RichTextBox8.AppendText("MD : " & astraf)
                        RichTextBox8.SelectionColor = Color.Red
                        ligaf = Mid(lig, Len(astraf) + 10)
                        ' Both payloads are split on semicolons, and larg becomes the larger upper
                        ' bound. Example: before a;b;c and after a;x give bounds 2 and 1, so larg
                        ' is 2. Then a is green in both panes, b and x are red in both, and c is
                        ' red in the before pane only.
                        Dim ax1() As String = ligbed.Split(";")
                        Dim ax2() As String = ligaf.Split(";")
                        If ax1.GetUpperBound(0) > ax2.GetUpperBound(0) Then larg = ax1.GetUpperBound(0)
                        If ax1.GetUpperBound(0) < ax2.GetUpperBound(0) Then larg = ax2.GetUpperBound(0)
                        If ax1.GetUpperBound(0) = ax2.GetUpperBound(0) Then larg = ax1.GetUpperBound(0)
                        For compt = 0 To larg
                            If compt <= ax1.GetUpperBound(0) And compt <= ax2.GetUpperBound(0) Then
                                If ax2(compt) = ax1(compt) Then
                                    RichTextBox7.SelectionColor = Color.Green
                                    RichTextBox8.SelectionColor = Color.Green
                                Else
                                    RichTextBox7.SelectionColor = Color.Red
                                    RichTextBox8.SelectionColor = Color.Red
                                End If
                                RichTextBox7.AppendText(ax1(compt) & ";")
                                RichTextBox8.AppendText(ax2(compt) & ";")
                            End If
                            If compt > ax1.GetUpperBound(0) And compt <= ax2.GetUpperBound(0) Then
                                RichTextBox8.SelectionColor = Color.Red
                                RichTextBox8.AppendText(ax2(compt) & ";")
                            End If
                            If compt <= ax1.GetUpperBound(0) And compt > ax2.GetUpperBound(0) Then
                                RichTextBox7.SelectionColor = Color.Red
                                RichTextBox7.AppendText(ax1(compt) & ";")
                            End If
                        Next
                        RichTextBox7.AppendText(Microsoft.VisualBasic.vbCr)
                        RichTextBox8.AppendText(Microsoft.VisualBasic.vbCr)
                    End If
                End If

                ' max counts every line except key and val lines, and it is halved below for the
                ' progress maximum.
                If Not Mid(lig, 1, 3) = "key" And Not Mid(lig, 1, 3) = "val" Then
                    max = max + 1
                End If
            Loop Until lig = "Tend////"

            ' Assigning max / 2 to the Integer Maximum rounds halves to even: max 7 gives 3.5,
            ' which is stored as 4. max and min are not reset between categories, so they add up
            ' over the five files.
            ProgressBar1.Maximum = max / 2
            Do
                ' Seek phase: reader advances to the next Befor line and reader2 to the next After
                ' line. Each reader stops reading once it sits on its marker, and the search ends
                ' early if either one reaches Tend////.
                Do
                    If Not astr = "Befor" Then
                        astr = reader.ReadLine()
                    Else
                    End If
                    If Not ligcb = "After" Then
                        ligcb = reader2.ReadLine()
                    Else
                    End If
                Loop Until (ligcb = "After" And astr = "Befor") Or ligcb = "Tend////" Or astr = "Tend////"

                If ligcb = "Tend////" Or astr = "Tend////" Then Exit Do

                ' Compare phase: both readers step one line at a time, so the nth line after Befor
                ' is paired with the nth line after After. The marker lines themselves are not
                ' shown. The phase ends when reader2 reaches the next Befor or the end marker, and
                ' the next seek then begins.
                Do
                    min = min + 1
                    astr = reader.ReadLine()
                    ligcb = reader2.ReadLine()
                    If Not astr = "Befor" And Not astr = "After" Then
                        ' A line that starts with data begins on a new line in its pane, because
                        ' the field output below is appended without line breaks.
                        If Mid(astr, 1, 4) = "data" Then
                            RichTextBox7.AppendText(Microsoft.VisualBasic.vbCr)
                        End If
                        If Mid(ligcb, 1, 4) = "data" Then
                            RichTextBox8.AppendText(Microsoft.VisualBasic.vbCr)
                        End If
                        ' Lines that differ are split on semicolons and compared field by field,
                        ' using the same green and red rules as the first pass. Identical lines
                        ' are written whole in black.
                        If Not ligcb = astr Then
                            RichTextBox7.SelectionColor = Color.Green
                            RichTextBox8.SelectionColor = Color.Green
                            Dim ax1() As String = astr.Split(";")
                            Dim ax2() As String = ligcb.Split(";")
                            If ax1.GetUpperBound(0) > ax2.GetUpperBound(0) Then
                                diffmax = ax1.GetUpperBound(0)
                            End If
                            If ax1.GetUpperBound(0) < ax2.GetUpperBound(0) Then
                                diffmax = ax2.GetUpperBound(0)
                            End If
                            If ax1.GetUpperBound(0) = ax2.GetUpperBound(0) Then
                                diffmax = ax1.GetUpperBound(0)
                            End If
                            For diff = 0 To diffmax
                                If diff <= ax1.GetUpperBound(0) And diff <= ax2.GetUpperBound(0) Then
                                    If ax2(diff) = ax1(diff) Then
                                        RichTextBox7.SelectionColor = Color.Green
                                        RichTextBox8.SelectionColor = Color.Green
                                    Else
                                        RichTextBox7.SelectionColor = Color.Red
                                        RichTextBox8.SelectionColor = Color.Red
                                    End If
                                    RichTextBox7.AppendText(ax1(diff) & ";")
                                    RichTextBox8.AppendText(ax2(diff) & ";")
                                End If
                                If diff > ax1.GetUpperBound(0) And diff <= ax2.GetUpperBound(0) Then
                                    RichTextBox8.SelectionColor = Color.Red
                                    RichTextBox8.AppendText(ax2(diff) & ";")
                                End If
                                If diff <= ax1.GetUpperBound(0) And diff > ax2.GetUpperBound(0) Then
                                    RichTextBox7.SelectionColor = Color.Red
                                    RichTextBox7.AppendText(ax1(diff) & ";")
                                End If
                            Next
                        Else
                            RichTextBox7.SelectionColor = Color.Black
                            RichTextBox8.SelectionColor = Color.Black
                            RichTextBox7.AppendText(astr & Microsoft.VisualBasic.vbCr)
                            RichTextBox8.AppendText(ligcb & Microsoft.VisualBasic.vbCr)

                        End If
                        ' The bar moves only while min is below half of max, which keeps Value
                        ' within Maximum.
                        If min < max / 2 Then ProgressBar1.Value = min
                        ProgressBar1.Update()

                    End If
                Loop Until ligcb = "Befor" Or ligcb = "Tend////"
            Loop Until ligcb = "Tend////"
            reader.Close()
            reader2.Close()
            reader3.Close()
suite2:
        Next
        ' The progress bar is cleared only on this exit. The Exit Sub paths for a missing file
        ' leave it as it is.
        ProgressBar1.Value = 0
    End Sub
    ''' <summary>
    ''' Lists each path recorded in the install's disk file in ListView9, with its type, whether it
    ''' still exists, and its creation time, then calls inibas once the list is built.
    ''' </summary>
    Private Sub chargins()

        sortim = 2
        genrim = 1
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim path As String = Application.StartupPath & "\" & "imginst\disk\" & nominstall
        Dim outfile As New FileInfo(path)

        If outfile.Exists = False Then
            compmq3()
            Exit Sub
        End If

        Dim reader As New StreamReader(path)
        Dim reads As String
        reads = reader.ReadToEnd()
        ' The file is split on carriage returns only. The loop skips blank entries, the Tend////
        ' end marker and lines that start with s.
        Dim okst() As String = reads.Split(Microsoft.VisualBasic.vbCr)
        Dim ln As Integer = okst.GetUpperBound(0)
        ProgressBar1.Maximum = okst.GetUpperBound(0)
        Dim re As String
        Dim compt, jump As Integer
        ListView9.Items.Clear()
        Dim item(3) As String
        Dim fich As System.IO.FileInfo
        Dim dossier As System.IO.DirectoryInfo
        Dim casse As Date
        For Each re In okst
            If Not re = "" And Not re = "Tend////" And Not Mid(re, 1, 1) = "s" Then
                ' From column 8 on, the line holds the path. Columns 1-4 give the recorded type,
                ' either file or dir followed by a space.
                item(0) = Mid(re, 8)

                If Mid(re, 1, 4) = "file" Then
                    item(2) = lng(174)
                ElseIf Mid(re, 1, 4) = "dir " Then
                    item(2) = lng(175)
                Else
                    item(2) = "n/a"
                End If

                ' The live file system overrides the recorded type. An existing file gives
                ' lng(174) and an existing directory gives lng(175), and both are marked lng(177).
                ' If neither exists, lng(176) is shown and the recorded type is kept.
                fich = New System.IO.FileInfo(Mid(re, 8))
                If fich.Exists = False Then
                    dossier = New System.IO.DirectoryInfo(Mid(re, 8))
                    If dossier.Exists = False Then
                        item(1) = lng(176)
                    Else
                        item(1) = lng(177)
                        item(2) = lng(175)
                    End If
                Else
                    item(2) = lng(174)
                    item(1) = lng(177)
                End If
                ' fich is a FileInfo even for directories and missing paths. Creation times
                ' earlier than the casse cutoff are replaced by n/a, which covers the placeholder
                ' time that FileInfo reports for a path that does not exist.
                item(3) = fich.CreationTime
                casse = "10.02.1601"
                If item(3) < casse Then item(3) = "n/a"
                ' The row text is the bare name. The subitems hold the full path, status, type and
                ' time in that order, so SubItems(1) is the full path that Button21 reads.
                ListView9.Items.Add(fich.Name)
                ListView9.Items(ListView9.Items.Count - 1).SubItems.AddRange(item)
                ProgressBar1.Value = compt
                compt = compt + 1
                ' Label2 and the list are repainted only when compt passes jump + 50. With jump at
                ' 0, the first refresh comes at 51 items, then at 102, and so on.
                If compt > jump + 50 Then
                    Label2.Text = lng(172) & " : " & compt
                    Label2.Update()
                    jump = compt
                    ListView9.Update()
                End If
            End If
        Next
        reader.Close()
        ' inibas runs only after a full load, because the missing-file path leaves through compmq3
        ' before reaching it.
        inibas()

    End Sub


    ''' <summary>
    ''' Opens Form7 modally. It receives the ComboBox2 choice, the install name, the checked
    ''' CheckedListBox1 entries in ListBox4, and the full paths of the checked ListView9 rows in
    ''' ListBox5.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim sel As String
        Dim itemx As ListViewItem
        Dim fen As Form7
        fen = New Form7
        fen.Label6.Text = ComboBox2.SelectedItem
        fen.Label5.Text = nominstall

        For Each sel In CheckedListBox1.CheckedItems
            fen.ListBox4.Items.Add(sel)
        Next
        For Each itemx In ListView9.CheckedItems
            fen.ListBox5.Items.Add(itemx.SubItems(1).Text)
        Next
        fen.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs the selected scan steps in order. It locks the other buttons while Button25 stays
    ''' available, and it writes quoi as State before any step starts.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        quoi = 2
        todel = False
        envmod.Clear()
        abort = False
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        Button23.Enabled = False
        Button22.Enabled = False
        Button25.Enabled = True
        Button30.Enabled = False
        Button31.Enabled = False
        Button1.Enabled = False
        Button13.Enabled = False
        Button41.Enabled = False
        Button42.Enabled = False
        ' The scan state is kept under HKCU\Software\VeldeVia\HD Observer. It is reset to 0 on
        ' abort.
        Using regKey As Microsoft.Win32.RegistryKey = CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            regKey.SetValue("State", quoi)
        End Using
        ' Index 1 of each checked list turns its step on; no other index is read here.
        If CheckedListBox27.GetItemChecked(1) Then pageded()
        If CheckedListBox24.GetItemChecked(1) Then progdemav()
        ProgressBar2.Value = 20
        ' When several of these boxes are checked, the later test wins, so CheckBox4 sets ites to
        ' 3 over the others.
        If CheckBox6.Checked Then ites = 1
        If CheckBox5.Checked Then ites = 2
        If CheckBox4.Checked Then ites = 3
        If CheckBox6.Checked Then scanreg2bis()
        ' If timpat is set during the scan, the run ends early after clearing timpat and both
        ' bars. The button states and the stored State value stay as they were set above.
        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            Exit Sub
        End If
        ProgressBar2.Value = 55
        ' CheckBox22 is tested last, so it clears ites2 even when CheckBox18 is also checked.
        ' State2 is written only when ites2 is True.
        If CheckBox18.Checked Then ites2 = True
        If CheckBox22.Checked Then ites2 = False
        If ites2 = True Then
            CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
        End If
        If CheckBox22.Checked Then scan2()
        ' After an abort, the state is rolled back and the run stops.
        If abort = True Then
            ites = 0
            ites2 = False
            quoi = 0
            Using regKey As Microsoft.Win32.RegistryKey = CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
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
            CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Button23.Enabled = True
            Exit Sub
        End If
        ' surveiller runs only when no abort happened. Afterwards ites and ites2 return to their
        ' idle values, and lng(159) is shown only if a scan step was selected.
        If CheckBox18.Checked Then surveiller()
        ProgressBar2.Value = 90
        ites = 0
        ites2 = False
        ProgressBar2.Value = 100
        ProgressBar2.Value = 0
        If CheckBox6.Checked Or CheckBox22.Checked Then MsgBox(lng(159))
    End Sub
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        openrepcib()
    End Sub

    ''' <summary>
    ''' Lets the user pick a folder, shows it in Label28, and stores it as the Download Directory
    ''' value under a key in the current user's Software branch. Any failure while writing goes to
    ''' compmq3, the same call used on the other failure paths.
    ''' </summary>
    Private Sub openrepcib()
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Label28.Text = FolderBrowserDialog1.SelectedPath
        Try
            CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer").SetValue("Download Directory", FolderBrowserDialog1.SelectedPath)
        Catch ex As Exception
            compmq3()
        End Try
    End Sub
End Class
