' Runs the disk-and-registry watch page of the main form: it starts and stops a watch session,
' restores a saved browser start page, picks root folders for each drive, and loads a saved
' session for side-by-side display. Start and stop both store the session state under the form's
' HKCU\Software key: State is 4 while watching and 0 afterwards, and State2 holds the extra-watch
' flag. Both derive the ites level and ites2 flag from the same checkboxes before calling the scan
' routines. Form-wide fields such as quoi, ites, ites2, timpat, todel, envmod and nominstall3
' carry state between these handlers and the routines they call. Loading reads one file per
' category folder, first to count lines and list new or modified keys, then with two readers that
' walk the before and after sections in step.
Imports Microsoft.Win32
Imports System.Security.cryptography
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Starts a session: State 4 is written before any scan runs, the buttons for other actions are
    ''' disabled, and Button41 (stop) is enabled; this button state stays as it is even when timpat
    ''' ends the handler early.
    ''' </summary>
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click ' Lancer HDO

        quoi = 4
        todel = False
        ' envmod is emptied here, so the list offered for removal at stop holds only entries
        ' gathered from this session onward; todel is reset with it.
        envmod.Clear()
        abort = False
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5

        Button42.Enabled = False
        Button41.Enabled = True
        Button30.Enabled = False
        Button31.Enabled = False
        Button1.Enabled = False

        Button13.Enabled = False
        Button22.Enabled = False
        Button25.Enabled = False

        Dim registre As RegistryKey

        registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
        registre.SetValue("State", quoi)
        registre.Close()
        ' Item 3 of each checked list opts into the start-page and extra checks; pageded saves the
        ' current start page so pageded2 can compare it when the session stops.
        If CheckedListBox27.GetItemChecked(3) = True Then
            pageded()
        End If

        If CheckedListBox24.GetItemChecked(3) = True Then
            progdemav()
        End If

        ProgressBar2.Value = 20

        ' The three checks are tested in the order 40, 39, 38, so the last checked one wins: with
        ' 39 and 38 both checked, ites ends at 3. With none checked, ites keeps its earlier value.
        If CheckBox40.Checked = True Then
            ites = 1
        End If

        If CheckBox39.Checked = True Then
            ites = 2
        End If

        If CheckBox38.Checked = True Then
            ites = 3
        End If

        ' Only the CheckBox40 level takes a registry snapshot here; the stop handler takes the
        ' matching second snapshot with scanreg3bis and compares them only under the same check.
        If CheckBox40.Checked = True Then
            scanreg2bis()
        End If

        ' timpat is read right after the snapshot; when it is set, both bars are reset, the flag
        ' is cleared and the watcher is never started, while State is already 4 and the buttons
        ' are in their running state.
        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            GoTo fin
        End If

        ProgressBar2.Value = 55

        ' CheckBox35 is tested last, so it wins when both are checked; with neither checked, ites2
        ' keeps its prior value.
        If CheckBox36.Checked = True Then
            ites2 = True
        End If

        If CheckBox35.Checked = True Then
            ites2 = False
        End If

        ' State2 is written here only when the flag is True; the stop handler writes it back as
        ' False.
        If ites2 = True Then
            registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            registre.SetValue("State2", ites2)
            registre.Close()
        End If

        surveillerW()

        ProgressBar2.Value = 100

        ' ites and ites2 are cleared once surveillerW returns, so the stop handler rebuilds them
        ' from the checkboxes rather than reading values left from start.
        ites = 0
        ites2 = False
        ProgressBar2.Value = 0

        If CheckBox40.Checked = True Then
            MsgBox(lng(159))
        End If

fin:

    End Sub

    ''' <summary>
    ''' Stops the session in the mirror order of the start handler: restore checks, second snapshot,
    ''' naming the session with nommer, stopping the watcher and comparing. It then writes State 0
    ''' and an empty placeholder file for each part that was not tracked.
    ''' </summary>
    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click 'Arrêter HDO

        quoi = 4
        todel = False
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        ' pageded2 compares the saved start page with the current one and may offer to restore it;
        ' progdemap is the stop counterpart of progdemav.
        If CheckedListBox27.GetItemChecked(3) = True Then
            pageded2()
        End If

        If CheckedListBox24.GetItemChecked(3) = True Then
            progdemap()
        End If

        ProgressBar2.Value = 20

        If CheckBox40.Checked = True Then
            ites = 1
        End If

        If CheckBox39.Checked = True Then
            ites = 2
        End If

        If CheckBox38.Checked = True Then
            ites = 3
        End If

        If CheckBox40.Checked = True Then
            scanreg3bis()
        End If

        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            GoTo jk
        End If
        ProgressBar2.Value = 60
        If CheckBox36.Checked = True Then
            ites2 = True
        End If

        If CheckBox35.Checked = True Then
            ites2 = False
        End If
        ' nommer runs before arretersurvW and the comparisons because nominstall3 names every file
        ' written below; the value Exitsubonetwo signals that comparison and file creation are
        ' skipped.
        nommer()

        arretersurvW()
        If nominstall3 <> "Exitsubonetwo" Then

            If CheckBox40.Checked = True Then
                ' comparregdat runs only when CheckBox40 is checked, the same condition under
                ' which both snapshots were taken.
                comparregdat()
            End If
            If CheckedListBox24.GetItemChecked(3) = True Then
                progdemcomp()
            End If
        End If

        ites = 0
        ites2 = False
        ' quoi returns to 0 and is stored as State, replacing the 4 written at start; the buttons
        ' return to their idle layout.
        quoi = 0
        ProgressBar2.Value = 80
        Dim registre As RegistryKey

        registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
        registre.SetValue("State", quoi)
        registre.Close()
        Button42.Enabled = True
        Button41.Enabled = False
        Button30.Enabled = True
        Button31.Enabled = False
        Button1.Enabled = True

        Button13.Enabled = False
        Button22.Enabled = True
        Button25.Enabled = False
        ' With the sentinel name, the session is dropped: State2 is cleared, both bars are reset,
        ' and the handler ends without placeholder files or the removal prompt.
        If nominstall3 = "Exitsubonetwo" Then
            ites2 = False
            registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            registre.SetValue("State2", ites2)
            registre.Close()
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            GoTo fff
        End If

        ' When CheckBox40 is unchecked, an empty .dat4 file is still written in each of the five
        ' category folders, so each category has a file named after the session.
        If CheckBox40.Checked = False Then
            Dim par1, mot As String
            Dim car As Char
            Dim i As Integer
            Dim recoupe, chreg As String
            Dim z As Byte
            Dim regist As String
            Dim fiimg0 As IO.FileInfo
            Dim newstreamer00 As IO.StreamWriter

            par1 = Application.StartupPath
            ' Finds the drive colon in StartupPath, with i as its 1-based position. For
            ' C:\Prog\App, i is 2, recoupe becomes C:\ and chreg becomes Prog\App; the path must
            ' contain a colon for both to be set.
            For Each car In par1
                mot = car
                i = i + 1
                If mot = ":" Then
                    recoupe = Mid(par1, 1, i) + "\"
                    ' The length Len - i asks for one character more than remains after position i
                    ' + 2, and Mid returns only the remainder, so the example still yields
                    ' Prog\App.
                    chreg = Mid(par1, (i + 2), (Len(par1) - i))
                    Exit For
                End If
            Next car

            ' These five folder names and their order match the ones chargsurvmod reads when a
            ' session is loaded.
            For z = 0 To 4
                Select Case z
                    Case 0
                        regist = "cla"
                    Case 1
                        regist = "cus"
                    Case 2
                        regist = "lma"
                    Case 3
                        regist = "use"
                    Case 4
                        regist = "ccf"
                End Select
                Dim dreg As DirectoryInfo
                dreg = New DirectoryInfo(recoupe)
                dreg.CreateSubdirectory(chreg + "\imginst\reg\" + regist)
                ' A root's FullName already ends with the separator, so the example gives
                ' C:\Prog\App\imginst\reg\cla\ followed by the session name and .dat4.
                fiimg0 = New FileInfo(dreg.FullName + chreg + "\imginst\reg\" + regist + "\" + nominstall3 + ".dat4")
                ' CreateText creates or overwrites the file, and closing it at once leaves it
                ' empty.
                newstreamer00 = fiimg0.CreateText
                newstreamer00.Close()
            Next z
        End If

        ' Same drive split as above, but it writes a single placeholder under imginst\disk when
        ' CheckBox37 is unchecked.
        If CheckBox37.Checked = False Then

            Dim par2, mot1 As String
            Dim car1 As Char
            Dim i2 As Integer
            Dim recoupe1, chreg1 As String
            Dim dreg1 As DirectoryInfo
            Dim fiimg2 As IO.FileInfo
            Dim newstreamer2 As IO.StreamWriter


            par2 = Application.StartupPath

            For Each car1 In par2
                mot1 = car1
                i2 = i2 + 1
                If mot1 = ":" Then
                    recoupe1 = Mid(par2, 1, i2) + "\"
                    chreg1 = Mid(par2, (i2 + 2), (Len(par2) - i2))
                    Exit For
                End If
            Next car1

            dreg1 = New DirectoryInfo(recoupe1)
            dreg1.CreateSubdirectory(chreg1 + "\imginst\disk")
            fiimg2 = New FileInfo(dreg1.FullName + chreg1 + "\imginst\disk\" + nominstall3 + ".dat4")
            newstreamer2 = fiimg2.CreateText
            newstreamer2.Close()

        End If
        ProgressBar2.Value = 100
        ProgressBar2.Value = 0


        ' todel is set to False at both start and stop, so this prompt appears only if a routine
        ' called during stop sets it; confirming opens Form7 with each envmod entry listed.
        If todel = True Then
            Dim supspace As Form7
            Dim hfile As String

            If MsgBox(lng(522) + vbCr + lng(523) + vbCr + lng(524), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                supspace = New Form7
                For Each hfile In envmod
                    supspace.ListBox5.Items.Add(hfile)
                Next
                supspace.ShowDialog()
            End If
        End If

        ' After a completed stop, State2 is always written as False, matching the sentinel path
        ' above.
        ites2 = False
        registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
        registre.SetValue("State2", ites2)
        registre.Close()

        If CheckBox40.Checked = True Then
            MsgBox(lng(159))
        End If

fff:
jk:

    End Sub

    ''' <summary>
    ''' Has no Handles clause; it saves the start page in the same way the start handler does.
    ''' </summary>
    Private Sub CheckBox46_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pageded()
    End Sub

    ''' <summary>
    ''' Copies the current Start Page value from HKCU\Software\Microsoft\Internet Explorer\Main into
    ''' pdd under the form's key, for pageded2 to compare later.
    ''' </summary>
    Private Sub pageded()

        pagedemcu = Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Internet Explorer").OpenSubKey("Main").GetValue("Start Page")
        Dim registre As RegistryKey
        registre = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
        registre.SetValue("pdd", pagedemcu)
        registre.Close()

    End Sub

    Private Sub pageded2()
        Dim registre As RegistryKey
        Dim pagedemcu2 As String
        ' shdb1 is cleared before the dialog; only a value of 1 after the dialog writes the saved
        ' page back, and any other value leaves the current page in place.
        shdb1 = 0

        ' CreateSubKey opens the key and creates it if absent, so this read does not depend on the
        ' key already existing.
        pagedemcu = CStr(Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").GetValue("pdd"))
        pagedemcu2 = Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Internet Explorer").OpenSubKey("Main").GetValue("Start Page")

        If pagedemcu <> pagedemcu2 Then
            Dim pagedem As Form6

            pagedem = New Form6
            pagedem.Label1.Text = lng(198)
            pagedem.TextBox1.Text = lng(199)
            pagedem.TextBox2.Text = lng(200) + " : " + pagedemcu
            pagedem.TextBox3.Text = lng(201) + " : " + pagedemcu2
            pagedem.TextBox4.Text = lng(202)
            pagedem.TextBox5.Text = lng(203)
            pagedem.TextBox6.Text = lng(204)
            pagedem.Button1.Text = lng(205)
            pagedem.Button10.Text = lng(206)
            ' TextBox7 and Button13 are hidden only while this dialog is shown and are made
            ' visible again on the same instance afterwards.
            pagedem.TextBox7.Visible = False
            pagedem.Button13.Visible = False
            pagedem.TextBox8.Text = lng(207)

            pagedem.ShowDialog()
            pagedem.TextBox7.Visible = True
            pagedem.Button13.Visible = True
            If shdb1 = 0 Then
                GoTo kj
            End If
            If shdb1 = 1 Then
                ' Writes the saved pdd value back as the Start Page, undoing the change found on
                ' stop.
                registre = Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Internet Explorer").CreateSubKey("Main")
                registre.SetValue("Start Page", pagedemcu)
                GoTo kj
            End If
        End If
kj:
    End Sub


    ''' <summary>
    ''' Launches the given command through Shell; On Error Resume Next makes a failed launch end the
    ''' call with no message.
    ''' </summary>
    Public Sub ControlPanels(ByVal Filename As String)
        On Error Resume Next 'if there is a problem, go to next line
        Shell(Filename, vbNormalFocus)
    End Sub
    ''' <summary>
    ''' Lets the user pick a root folder for the selected drive entry of each visible list among the
    ''' four. The chosen path must begin with the same drive letter as the selected item, compared
    ''' without regard to case; otherwise an error box is shown and nothing changes.
    ''' </summary>
    Private Sub folderracine()

        If FolderBrowserDialog2.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            GoTo andde
        End If

        If CheckedListBox20.Visible = True Then
            If Mid(FolderBrowserDialog2.SelectedPath, 1, 1).ToLower = Mid(CheckedListBox20.SelectedItem, 1, 1).ToLower Then
                CheckedListBox20.Items(CheckedListBox20.SelectedIndex) = FolderBrowserDialog2.SelectedPath.ToLower
                ' The lower-case drive letter indexes the array as Asc minus 97: an item starting
                ' with d stores its path at index 3, one starting with a at index 0.
                racins(Asc(Mid(CType(CheckedListBox20.Items.Item(CheckedListBox20.SelectedIndex), String), 1, 1).ToLower) - 97) = FolderBrowserDialog2.SelectedPath.ToLower
            Else
                MsgBox(lng(208) + vbCr + lng(209) + vbCr + lng(210) + vbCr + lng(211), MsgBoxStyle.Critical, lng(212))
            End If

        End If

        ' Each visible list is checked on its own, so when more than one is visible the same
        ' folder is applied to each.
        If CheckedListBox21.Visible = True Then
            If Mid(FolderBrowserDialog2.SelectedPath, 1, 1).ToLower = Mid(CheckedListBox21.SelectedItem, 1, 1).ToLower Then
                CheckedListBox21.Items(CheckedListBox21.SelectedIndex) = FolderBrowserDialog2.SelectedPath.ToLower
                racdow(Asc(Mid(CType(CheckedListBox21.Items.Item(CheckedListBox21.SelectedIndex), String), 1, 1).ToLower) - 97) = FolderBrowserDialog2.SelectedPath.ToLower
            Else
                MsgBox(lng(208) + vbCr + lng(209) + vbCr + lng(210) + vbCr + lng(211), MsgBoxStyle.Critical, lng(212))
            End If

        End If

        If CheckedListBox22.Visible = True Then
            If Mid(FolderBrowserDialog2.SelectedPath, 1, 1).ToLower = Mid(CheckedListBox22.SelectedItem, 1, 1).ToLower Then
                CheckedListBox22.Items(CheckedListBox22.SelectedIndex) = FolderBrowserDialog2.SelectedPath.ToLower
                racsur(Asc(Mid(CType(CheckedListBox22.Items.Item(CheckedListBox22.SelectedIndex), String), 1, 1).ToLower) - 97) = FolderBrowserDialog2.SelectedPath.ToLower
            Else
                MsgBox(lng(208) + vbCr + lng(209) + vbCr + lng(210) + vbCr + lng(211), MsgBoxStyle.Critical, lng(212))
            End If

        End If

        If CheckedListBox23.Visible = True Then
            If Mid(FolderBrowserDialog2.SelectedPath, 1, 1).ToLower = Mid(CheckedListBox23.SelectedItem, 1, 1).ToLower Then
                CheckedListBox23.Items(CheckedListBox23.SelectedIndex) = FolderBrowserDialog2.SelectedPath.ToLower
                racdw(Asc(Mid(CType(CheckedListBox23.Items.Item(CheckedListBox23.SelectedIndex), String), 1, 1).ToLower) - 97) = FolderBrowserDialog2.SelectedPath.ToLower
            Else
                MsgBox(lng(208) + vbCr + lng(209) + vbCr + lng(210) + vbCr + lng(211), MsgBoxStyle.Critical, lng(212))
            End If

        End If
andde:
    End Sub

    Private Sub CheckedListBox20_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox20.DoubleClick
        folderracine()
    End Sub

    Private Sub CheckedListBox21_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox21.DoubleClick
        folderracine()
    End Sub

    Private Sub CheckedListBox22_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox22.DoubleClick
        folderracine()
    End Sub

    Private Sub CheckedListBox23_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox23.DoubleClick
        folderracine()
    End Sub

    ''' <summary>
    ''' Loads a saved session for viewing. chargreg runs first and can abort the load through
    ''' abando; the other loaders then run in fixed order while the bar steps through 5, 35, 60, 80
    ''' and 95.
    ''' </summary>
    Private Sub Button112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button112.Click
        freemem()
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5

        chargreg()
        If abando = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            GoTo jb
        End If

        ProgressBar2.Value = 35

        chargsurvmod()

        ProgressBar2.Value = 60

        chargcer()

        ProgressBar2.Value = 80

        chargmodif()

        ProgressBar2.Value = 95

        ' The view starts at index 0. The first non-empty view among CheckedListBox19 (0),
        ' ListView5 (2) and ListView6 (3) is then shown, ListView6 even when it is empty, and
        ' Label78 reports its item count.
        ComboBox4.SelectedIndex = 0


        If CheckedListBox19.Items.Count > 0 Then
            ComboBox4.SelectedIndex = 0
            CheckedListBox19.Visible = True
            ListView5.Visible = False
            ListView6.Visible = False
            Label78.Text = lng(173) + " : " + CheckedListBox19.Items.Count.ToString
        End If

        If CheckedListBox19.Items.Count = 0 Then
            If ListView5.Items.Count > 0 Then
                ComboBox4.SelectedIndex = 2
                ListView5.Visible = True
                ListView6.Visible = False
                CheckedListBox19.Visible = False
                Label78.Text = lng(173) + " : " + ListView5.Items.Count.ToString
            Else
                ComboBox4.SelectedIndex = 3
                ListView5.Visible = False
                ListView6.Visible = True
                CheckedListBox19.Visible = False
                Label78.Text = lng(173) + " : " + ListView6.Items.Count.ToString
            End If
        End If

        Button28.Enabled = True
        ProgressBar2.Value = 100
        ProgressBar2.Value = 0

jb:
    End Sub

    ''' <summary>
    ''' Fills RichTextBox5 with before lines and RichTextBox6 with after lines from the chosen
    ''' session's file in each of the five category folders; differing lines are shown in green.
    ''' </summary>
    Private Sub chargsurvmod()
        Dim reg As String
        Dim mq As Byte
        Dim fichet As String
        Dim fiimg0 As IO.FileInfo
        Dim newstreamer As IO.StreamReader
        Dim xl As Integer
        Dim newstreamer2, newstreamer3 As IO.StreamReader
        Dim primflc, primflc2, utilliti As String
        Dim jjj As Integer

        ' sortim and genrim are form-wide values that are set before Form2 is created.
        sortim = 2
        genrim = 1
        proginstall = New Form2

        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then
            GoTo tj
        End If

        If proginstall.DialogResult = Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        RichTextBox5.Clear()
        RichTextBox6.Clear()

        ' mq covers the five category folders also used when stop writes placeholders. An empty
        ' file moves on by raising mq itself and jumping back to suit3; after the last category,
        ' control goes to tre.
        For mq = 0 To 4
suit3:
            Select Case mq
                Case 0
                    reg = "cla"
                Case 1
                    reg = "cus"
                Case 2
                    reg = "lma"
                Case 3
                    reg = "use"
                Case 4
                    reg = "ccf"
            End Select

            fichet = System.Windows.Forms.Application.StartupPath + "\imginst\reg\" + reg + "\" + nominstall
            fiimg0 = New FileInfo(fichet)
            ' A missing file stops the whole load and leaves Button28 disabled, because tj is past
            ' the line that enables it.
            If fiimg0.Exists = False Then
                compmq3()
                GoTo tj
            End If

            If fiimg0.Length = 0 Then
                mq = mq + 1

                If mq < 5 Then
                    GoTo suit3
                Else
                    GoTo tre
                End If

            End If

            ' Three readers open the same file: newstreamer3 makes a counting pass, while
            ' newstreamer and newstreamer2 walk the before and after sections side by side.
            newstreamer = New System.IO.StreamReader(fichet)
            newstreamer2 = New System.IO.StreamReader(fichet)
            newstreamer3 = New System.IO.StreamReader(fichet)
            xl = 0
            jjj = 0
            ' In the counting pass, New lines go to the after box as ND, and kBe and kAf lines go
            ' to the before and after boxes as MD, each from character 10 on. Each line not
            ' starting with key or val adds to xl, and the pass ends at the Tend//// line.
            Do
                utilliti = newstreamer3.ReadLine
                If Mid(utilliti, 1, 3) = "New" Then
                    RichTextBox6.SelectionColor = Color.Green
                    RichTextBox6.AppendText("ND : " + Mid(utilliti, 10) + vbCr)
                End If
                If Mid(utilliti, 1, 3) = "kBe" Then
                    RichTextBox5.SelectionColor = Color.Green
                    RichTextBox5.AppendText("MD : " + Mid(utilliti, 10) + vbCr)
                End If

                If Mid(utilliti, 1, 3) = "kAf" Then
                    RichTextBox6.SelectionColor = Color.Green

                    RichTextBox6.AppendText("MD : " + Mid(utilliti, 10) + vbCr)
                End If
                If Mid(utilliti, 1, 3) <> "key" And Mid(utilliti, 1, 3) <> "val" Then
                    xl = xl + 1
                End If
            Loop Until utilliti = "Tend////"

            ' Half the counted lines becomes the bar maximum, rounded to even: xl = 7 gives 3.5
            ' and so 4, while xl = 5 gives 2.5 and so 2.
            ProgressBar1.Maximum = xl / 2

            Do
                ' For alignment, the first reader moves to its next Befor marker and the second to
                ' its next After marker; a reader already on its marker waits. If either reaches
                ' Tend//// instead, this category ends.
                Do
                    If primflc <> "Befor" Then
                        primflc = newstreamer.ReadLine
                    End If
                    If primflc2 <> "After" Then
                        primflc2 = newstreamer2.ReadLine
                    End If
                Loop Until (primflc2 = "After" And primflc = "Befor") Or primflc2 = "Tend////" Or primflc = "Tend////"
                If primflc2 = "Tend////" Or primflc = "Tend////" Then
                    GoTo suit6
                End If
                ' In step, line k after Befor is paired with line k after After: differing pairs
                ' are green and equal ones black. A line starting with data gets a blank line
                ' before it in its own box, and the block ends when the second reader reaches
                ' Befor or Tend////.
                Do
                    jjj = jjj + 1
                    primflc = newstreamer.ReadLine
                    primflc2 = newstreamer2.ReadLine

                    ' Once the first reader reaches After, its before block is over; those pairs
                    ' are not shown, but both readers keep advancing.
                    If primflc <> "Befor" And primflc <> "After" Then
                        If Mid(primflc, 1, 4) = "data" Then
                            RichTextBox5.AppendText(vbCr)
                        End If
                        If Mid(primflc2, 1, 4) = "data" Then
                            RichTextBox6.AppendText(vbCr)
                        End If

                        If primflc2 <> primflc Then
                            RichTextBox5.SelectionColor = Color.Green
                            RichTextBox6.SelectionColor = Color.Green
                            RichTextBox5.AppendText(primflc + vbCr)
                            RichTextBox6.AppendText(primflc2 + vbCr)

                        Else

                            RichTextBox5.SelectionColor = Color.Black
                            RichTextBox6.SelectionColor = Color.Black
                            RichTextBox5.AppendText(primflc + vbCr)
                            RichTextBox6.AppendText(primflc2 + vbCr)
                        End If
                        ' jjj counts across every block of this file, and the bar is set only
                        ' while jjj is below half of xl, which keeps it within Maximum.
                        If jjj < xl / 2 Then
                            ProgressBar1.Value = jjj
                        End If
                        ProgressBar1.Update()
                    End If
                Loop Until (primflc2 = "Befor" Or primflc2 = "Tend////")
            Loop Until primflc2 = "Tend////"
' All three readers are closed and the bar is reset before the next category; primflc and primflc2
' keep their last values across categories.
suit6:
            newstreamer.Close()
            newstreamer2.Close()
            newstreamer3.Close()
            ProgressBar1.Value = 0
        Next mq
' tre is reached only after all five categories have been read or skipped as empty, and only then
' is Button28 enabled.
tre:
        Button28.Enabled = True
tj:
    End Sub

End Class
