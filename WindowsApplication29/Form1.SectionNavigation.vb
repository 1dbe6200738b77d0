' Runs the form's side menu and some of its actions. Each menu button, when clicked or (if quoi
' allows) hovered, hides five of TabControl1–6, shows its own and then calls inibas. Hovering also
' sets a start frame in anim and starts Timer1. Timer1_Tick then cycles that button's background
' through numbered JPEG files in the startup folder, until MouseLeave stops the timer and puts
' back a resting image. Button1_Click sets quoi to 1, stores it in the registry and runs the
' chosen steps in order, one of them scanreg2bis, which dumps selected registry hives to files
' under imginst\reg. Other buttons pick and launch a program, open or close the CD tray through
' MCI, or open Control Panel pages.
Imports System.IO
Imports System.Reflection.Emit
Imports System
Imports System.Threading
Imports Microsoft.VisualBasic
Imports WindowsApplication29.Form1
Imports System.Windows.Forms
Imports System.ServiceProcess.ServiceController
Imports System.ServiceProcess.ServiceBase
Imports System.Data.OleDb
Imports System.Data.SqlTypes
Imports System.Web.Mail
Imports Microsoft.Win32
Partial Public Class Form1
    Inherits System.Windows.Forms.Form



    'Méthodes liées aux évènements de type "clic"
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only one of the six tab controls stays visible after a menu action: each handler hides
        ' the other five before it shows its own, then calls inibas.
        TabControl1.Hide()
        TabControl3.Hide()
        TabControl4.Hide()
        TabControl5.Hide()
        TabControl6.Hide()
        TabControl2.Show()
        inibas()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TabControl1.Hide()
        TabControl2.Hide()
        TabControl4.Hide()
        TabControl5.Hide()
        TabControl6.Hide()
        TabControl3.Show()
        inibas()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        TabControl1.Hide()
        TabControl2.Hide()
        TabControl3.Hide()
        TabControl5.Hide()
        TabControl6.Hide()
        TabControl4.Show()
        inibas()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        TabControl1.Hide()
        TabControl2.Hide()
        TabControl3.Hide()
        TabControl4.Hide()
        TabControl6.Hide()
        TabControl5.Show()
        inibas()
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        TabControl1.Hide()
        TabControl2.Hide()
        TabControl3.Hide()
        TabControl4.Hide()
        TabControl5.Hide()
        TabControl6.Show()
        inibas()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Options are saved before the fade and close only when CheckBox15 is checked.
        If CheckBox15.Checked = True Then saveopt()
        Dim theform As New Form1
        ' Opacity falls from 1 to 0 over 5801 steps; for example, i = 2900 gives 0.5. The loop
        ' holds the UI thread until it ends.
        For i As Int32 = 5800 To 0 Step -1
            theform.Opacity = CDbl(i) / 5800 'Decrement opacity
            theform.Update()    'Must do this for repaint the windows
        Next
        Me.Close()
    End Sub

    'Méthodes liées aux évènements de type "temporisation"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' anim picks both the button and the frame. Each Case range belongs to one button, and the
        ' file number is anim minus that button's offset. For example, anim 7 loads s4.jpg for
        ' Button2, and anim 43 loads boutonoption3.jpg for Button6.
        Try
            'ANIM MENU UPDATE
            Select Case anim
                Case 0, 1, 2, 3, 4
                    Button5.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonupdatedeg" & anim + 2 & ".jpg")
                Case 5, 6, 7, 8, 9
                    Button2.BackgroundImage = Image.FromFile(Application.StartupPath & "\s" & anim - 3 & ".jpg")
                Case 11, 12, 13, 14, 15, 16, 17, 18
                    Button3.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutondown" & anim - 10 & ".jpg")
                Case 19, 20, 21, 22, 23, 24, 25
                    Button4.BackgroundImage = Image.FromFile(Application.StartupPath & "\inst" & anim - 18 & ".jpg")
                Case 26, 27, 28, 29, 30
                    Button7.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonannuler" & anim - 24 & ".jpg")
                Case 31, 32, 33, 34, 35
                    Button9.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonquitnk" & anim - 29 & ".jpg")
                Case 36, 37, 38, 39, 40
                    Button8.BackgroundImage = Image.FromFile(Application.StartupPath & "\anwatch" & anim - 35 & ".jpg")
                Case 41, 42, 43, 44, 45, 46
                    Button6.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonoption" & anim - 40 & ".jpg")

            End Select
            'END ANIMS MENUS
        Catch ex As FileNotFoundException
            ' When a frame file is missing, FromFile throws before the assignment, so the button
            ' keeps its current image, compmq2 is called and the tick carries on.
            compmq2()
        End Try

        ' Forces an immediate repaint of all eight menu buttons so the new frame shows at once.
        Me.Button2.Update()
        Me.Button3.Update()
        Me.Button4.Update()
        Me.Button5.Update()
        Me.Button6.Update()
        Me.Button7.Update()
        Me.Button8.Update()
        Me.Button9.Update()


        ' Each check rewinds anim to one below the first value of its range, so the increment
        ' below lands back on the first frame: 4 goes to -1 then 0, 9 to 4 then 5, 18 to 10 then
        ' 11, 46 to 40 then 41. The checks must stay in ascending order. A rewound value is then
        ' only compared with higher thresholds, whereas in reverse order 9 would go to 4 and then
        ' be caught by the 4 check, jumping into Button5's range.
        If anim = 4 Then
            anim = -1
        End If


        If anim = 9 Then
            anim = 4
        End If

        If anim = 18 Then
            anim = 10
        End If
        If anim = 25 Then
            anim = 18
        End If
        If anim = 30 Then
            anim = 25
        End If
        If anim = 35 Then
            anim = 30
        End If
        If anim = 40 Then
            anim = 35
        End If
        If anim = 46 Then
            anim = 40
        End If

        ' Advances to the next frame for the following tick.
        anim = anim + 1


    End Sub

    'FIN DES MENUS


    'ANIM MENUS
    Private Sub Button5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseEnter
        ' A hover handler switches tabs only when quoi is 0 or equals that section's own value: 1
        ' for Button4, 2 for Button3, 3 for Button2 and 4 for Button8. Button5 and Button6 need 0.
        If quoi = 0 Then
            TabControl1.Hide()
            TabControl2.Hide()
            TabControl3.Hide()
            TabControl5.Hide()
            TabControl6.Hide()
            TabControl4.Show()
            inibas()
            Button5.Focus()
            ' anim 0 starts Button5's loop, which shows boutonupdatedeg2 through boutonupdatedeg6.
            Timer1.Interval = animinter
            Timer1.Start()
            anim = 0
        End If
    End Sub

    Private Sub Button5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.MouseLeave
        ' The timer is stopped first, so no later tick can overwrite the resting image set below.
        Timer1.Stop()
        Try
            ' The resting frame boutonupdatedeg1 is not part of the hover loop, which starts at 2.
            Button5.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonupdatedeg1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try

    End Sub

    Private Sub Button4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.MouseEnter
        If quoi = 1 Or quoi = 0 Then
            TabControl2.Hide()
            TabControl3.Hide()
            TabControl4.Hide()
            TabControl5.Hide()
            TabControl6.Hide()
            TabControl1.Show()
            inibas()
            Button4.Focus()
            Timer1.Interval = animinter
            Timer1.Start()
            ' anim 19 to 25 shows inst1 through inst7 on Button4.
            anim = 19
        End If
    End Sub

    Private Sub Button4_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.MouseLeave
        Timer1.Stop()
        Try
            ' The resting image is boutonInstall1.jpg, which is not one of the inst frames.
            Button4.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonInstall1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try

    End Sub

    Private Sub Button2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseEnter
        If quoi = 3 Or quoi = 0 Then

            TabControl1.Hide()
            TabControl2.Hide()
            TabControl4.Hide()
            TabControl5.Hide()
            TabControl6.Hide()
            TabControl3.Show()
            inibas()
            Button2.Focus()
            Timer1.Interval = animinter
            Timer1.Start()
            ' anim 5 to 9 shows s2 through s6; s1 is the resting frame set on leave.
            anim = 5
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        Timer1.Stop()
        Try
            Button2.BackgroundImage = Image.FromFile(Application.StartupPath & "\s1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try


    End Sub

    Private Sub Button3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseEnter
        If quoi = 2 Or quoi = 0 Then
            TabControl1.Hide()
            TabControl3.Hide()
            TabControl4.Hide()
            TabControl5.Hide()
            TabControl6.Hide()
            TabControl2.Show()
            inibas()
            Button3.Focus()
            Timer1.Interval = animinter
            Timer1.Start()
            ' anim 11 to 18 shows boutondown1 through boutondown8, so the resting frame is also
            ' the loop's first frame.
            anim = 11
        End If
    End Sub

    Private Sub Button3_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.MouseLeave
        Timer1.Stop()
        Try
            Button3.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutondown1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub

    Private Sub Button9_MouseEnter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.MouseEnter
        ' Button9 and Button7 animate on hover whatever quoi is, and they do not change the
        ' visible tab.
        Button9.Focus()
        Timer1.Interval = animinter
        Timer1.Start()
        ' anim 31 to 35 shows boutonquitnk2 through boutonquitnk6.
        anim = 31
    End Sub

    Private Sub Button9_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.MouseLeave
        Timer1.Stop()
        Try
            Button9.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonquitnk1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub

    Private Sub Button7_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.MouseEnter
        Button7.Focus()
        Timer1.Interval = animinter
        Timer1.Start()
        ' anim 26 to 30 shows boutonannuler2 through boutonannuler6.
        anim = 26
    End Sub

    Private Sub Button7_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.MouseLeave
        Timer1.Stop()
        Try
            Button7.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonannuler1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub

    ''' <summary>
    ''' Starts Button8's anwatch loop at anim 36 without the quoi check or the tab switch done in
    ''' Button8_MouseEnter1.
    ''' </summary>
    Private Sub Button8_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        Button8.Focus()
        Timer1.Interval = animinter
        Timer1.Start()
        anim = 36
    End Sub

    ''' <summary>
    ''' This restores boutonreset1.jpg, whereas Button8_MouseLeave1 restores anwatch1.jpg.
    ''' </summary>
    Private Sub Button8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer1.Stop()
        Try
            Button8.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonreset1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub

    Private Sub Button6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.MouseEnter
        If quoi = 0 Then
            TabControl1.Hide()
            TabControl2.Hide()
            TabControl3.Hide()
            TabControl4.Hide()
            TabControl6.Hide()
            TabControl5.Show()
            inibas()
            Button6.Focus()
            Timer1.Interval = animinter
            Timer1.Start()
            ' anim 41 to 46 shows boutonoption1 through boutonoption6; boutonoption0 is the
            ' resting frame.
            anim = 41
        End If
    End Sub

    Private Sub Button6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.MouseLeave
        Timer1.Stop()
        Try
            Button6.BackgroundImage = Image.FromFile(Application.StartupPath & "\boutonoption0.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub

    Private Sub Button8_MouseEnter1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.MouseEnter
        If quoi = 4 Or quoi = 0 Then
            TabControl1.Hide()
            TabControl2.Hide()
            TabControl3.Hide()
            TabControl4.Hide()
            TabControl5.Hide()
            TabControl6.Show()
            inibas()

            Button8.Focus()
            Timer1.Interval = animinter
            Timer1.Start()
            ' anim 36 to 40 shows anwatch1 through anwatch5 on Button8.
            anim = 36
        End If
    End Sub

    Private Sub Button8_MouseLeave1(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button8.MouseLeave
        Timer1.Stop()
        Try
            Button8.BackgroundImage = Image.FromFile(Application.StartupPath & "\anwatch1.jpg")
        Catch ex As FileNotFoundException
            compmq2()
        End Try
    End Sub


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        openexe()
    End Sub

    Private Sub openexe()
        ' Browsing starts at the root of the system drive, built from the first character of the
        ' system folder path plus ":\"; for example, C:\Windows\system32 gives C:\.
        Me.OpenFileDialog1.InitialDirectory = Mid(System.Environment.GetFolderPath(System.Environment.SpecialFolder.System), 1, 1) & ":\"
        ' The filter text comes from entry 391 of the lng table.
        Me.OpenFileDialog1.Filter = lng(391)

        ' Cancel launches nothing, whatever file was picked before.
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' An empty file name launches nothing; otherwise Shell starts the file in a normal,
        ' focused window and returns without waiting for it.
        If Me.OpenFileDialog1.FileName = "" Then
        ElseIf Me.OpenFileDialog1.FileName <> "" Then
            Shell(Me.OpenFileDialog1.FileName, AppWinStyle.NormalFocus)
        End If

    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        opclcd()
    End Sub

    Private Sub opclcd()

        Try
            ' An MCI command string sent through mciSendString; the return buffer is empty with
            ' length 0 because no reply is read.
            Dim strcom As String = "Set CDAudio Door Open"
            Dim retun As String = ""
            mciSendString(strcom, retun, 0, 0)
        Catch ex As Exception
            ' Any exception from the open command shows lng(599) and ends the method before the
            ' close prompt.
            MsgBox(lng(599), , lng(54))
            Exit Sub
        End Try


        ' OK sends the matching close command. Cancel shows lng(290), then calls resetx, which
        ' only shows a message box, and then inibas.
        If MsgBox(lng(158), MsgBoxStyle.OkCancel, lng(54)) = MsgBoxResult.Ok Then
            Dim strcom As String = "Set CDAudio Door Closed"
            Dim retun As String = ""
            mciSendString(strcom, retun, 0, 0)
        Else
            MsgBox(lng(290), , lng(54))
            Call resetx()
            Call inibas()
        End If
    End Sub
    Private Sub resetx()
        MsgBox("reset")
    End Sub


    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Opens Control.Exe, then the Add or Remove Programs applet through rundll32; Button16
        ' does the same and differs only in the trailing page argument, 0 instead of 1.
        Call ControlPanels("C:\Windows\Control.Exe")
        Call ControlPanels("rundll32.exe shell32.dll,Control_RunDLL appwiz.cpl,,1")
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        openexe()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        opclcd()
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Call ControlPanels("C:\Windows\Control.Exe")
        Call ControlPanels("rundll32.exe shell32.dll,Control_RunDLL appwiz.cpl,,0")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' quoi = 1 limits hover navigation and makes scanreg2bis read CheckedListBox2. The value
        ' is also written as State under the program's key in HKEY_CURRENT_USER.
        quoi = 1
        todel = False
        envmod.Clear()
        abort = False

        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        ' Tool buttons 10 to 12 become usable. Button1 is disabled here and is not enabled again
        ' anywhere in this method.
        Button10.Enabled = True
        Button11.Enabled = True
        Button12.Enabled = True
        Button1.Enabled = False
        Button13.Enabled = True
        Button42.Enabled = False
        Button41.Enabled = False
        Button22.Enabled = False
        Button25.Enabled = False

        Button30.Enabled = False
        Button31.Enabled = False

        Dim swforcleme5 As RegistryKey
        swforcleme5 = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
        swforcleme5.SetValue("State", quoi)
        swforcleme5.Close()

        If CheckedListBox27.GetItemChecked(0) = True Then Call pageded()

        If CheckedListBox24.GetItemChecked(0) Then Call progdemav()
        ProgressBar2.Value = 10
        ' When several of CheckBox10, 9 and 8 are checked, the last assignment wins, so ites is 3
        ' whenever CheckBox8 is checked.
        If CheckBox10.Checked = True Then ites = 1
        If CheckBox9.Checked = True Then ites = 2
        If CheckBox8.Checked = True Then ites = 3
        ' The registry snapshot is taken only when CheckBox10 is checked.
        If CheckBox10.Checked = True Then Call scanreg2bis()
        'Surveillance
        If timpat = True Then
            ' When timpat is set, both bars are reset, the flag is cleared and none of the later
            ' steps run.
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
        Else
            ProgressBar2.Value = 60
            ' ites2 can only be turned on here, and it is written as State2 only while it is true.
            If CheckBox19.Checked = True Then ites2 = True

            If ites2 = True Then
                Dim swforcleme61 As RegistryKey
                swforcleme61 = Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer")
                swforcleme61.SetValue("State2", ites2)


            End If

            ' CheckBox23 clears ites2 before scan2 runs, even after CheckBox19 set it and State2
            ' was already written as true.
            If CheckBox23.Checked Then ites2 = False

            If CheckBox23.Checked = True Then Call scan2()
            ' abort was cleared at the start of this method, so this branch runs only if a step in
            ' this run set it. It writes quoi 0 back to State and False to State2, zeroes both
            ' bars, disables buttons 10 to 12 and enables Buttons 42, 22 and 30.
            If abort = True Then
                ites = 0
                ites2 = False
                quoi = 0
                swforcleme5 = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                swforcleme5.SetValue("State", quoi)
                swforcleme5.Close()
                Button42.Enabled = True
                Button41.Enabled = False
                Button22.Enabled = True
                Button25.Enabled = False
                Button30.Enabled = True
                Button31.Enabled = False
                ites2 = False

                Dim swforcleme61 As RegistryKey
                swforcleme61 = Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer")
                swforcleme61.SetValue("State2", ites2)
                ProgressBar1.Value = 0
                ProgressBar2.Value = 0
                Button10.Enabled = False
                Button11.Enabled = False
                Button12.Enabled = False
            Else
                ' On a normal finish, surveiller runs only when CheckBox19 is checked; ites and
                ' ites2 are cleared, while quoi stays 1.
                If CheckBox19.Checked = True Then Call surveiller()
                ProgressBar2.Value = 100
                ites = 0
                ites2 = False
                ProgressBar2.Value = 0

                ' The completion message lng(159) appears only if the registry scan or scan2 was
                ' selected.
                If CheckBox10.Checked = True Or CheckBox23.Checked = True Then
                    MsgBox(lng(159))
                End If
            End If
        End If


    End Sub

    Private Sub scanreg2bis()
        Dim mastertyp As String
        ' Clears timpat at the start of every scan.
        timpat = False

        ' nominst names the output file, prov1.dat, written in each hive's folder.
        nominst = "prov1"

        Dim appe As String = Application.StartupPath

        Dim cmes As System.CharEnumerator = appe.GetEnumerator()
        Dim carH As String
        Dim lenca As Integer
        Dim racdis As String
        Dim racbis As String
        ' Splits the startup path at its first colon. For C:\Prog\App, lenca reaches 2, racdis
        ' becomes C:\ and racbis becomes Prog\App. If the path has no colon, both stay Nothing.
        While (cmes.MoveNext())
            carH = cmes.Current
            lenca = lenca + 1
            If carH = ":" Then
                racdis = Mid(appe, 1, lenca) & "\"
                racbis = Mid(appe, lenca + 2, Len(appe) - lenca)
                Exit While
            End If
        End While


        stt6 = 0
        stt7 = 0
        ProgressBar1.Value = 0
        ' A maximum of 4 matches the last hive index, so the bar is full after the fifth pass.
        ProgressBar1.Maximum = 4
        ' start and finish hold DateAndTime.Timer values, in seconds since midnight.
        start = DateAndTime.Timer

        For i As Integer = 0 To 4

            Dim oKey As Microsoft.Win32.RegistryKey
            ' DynData acts as the "not selected" marker. It stays only when the checklist for the
            ' current quoi leaves item i unticked, or when quoi is outside 1 to 4, and that hive
            ' is then skipped.
            oKey = Microsoft.Win32.Registry.DynData


            ' Checklist item i maps to hive i: 0 ClassesRoot, 1 CurrentUser, 2 LocalMachine, 3
            ' Users, 4 CurrentConfig. The "And i = n" tests let at most one assignment apply on
            ' each pass.
            If quoi = 1 Then
                If CheckedListBox2.GetItemChecked(0) = True And i = 0 Then
                    oKey = Microsoft.Win32.Registry.ClassesRoot
                End If
                If CheckedListBox2.GetItemChecked(1) = True And i = 1 Then
                    oKey = Microsoft.Win32.Registry.CurrentUser
                End If
                If CheckedListBox2.GetItemChecked(2) = True And i = 2 Then
                    oKey = Microsoft.Win32.Registry.LocalMachine
                End If
                If CheckedListBox2.GetItemChecked(3) = True And i = 3 Then
                    oKey = Microsoft.Win32.Registry.Users
                End If
                If CheckedListBox2.GetItemChecked(4) = True And i = 4 Then
                    oKey = Microsoft.Win32.Registry.CurrentConfig
                End If
            End If



            If quoi = 2 Then
                If CheckedListBox3.GetItemChecked(0) = True And i = 0 Then
                    oKey = Microsoft.Win32.Registry.ClassesRoot
                End If
                If CheckedListBox3.GetItemChecked(1) = True And i = 1 Then
                    oKey = Microsoft.Win32.Registry.CurrentUser
                End If
                If CheckedListBox3.GetItemChecked(2) = True And i = 2 Then
                    oKey = Microsoft.Win32.Registry.LocalMachine
                End If
                If CheckedListBox3.GetItemChecked(3) = True And i = 3 Then
                    oKey = Microsoft.Win32.Registry.Users
                End If
                If CheckedListBox3.GetItemChecked(4) = True And i = 4 Then
                    oKey = Microsoft.Win32.Registry.CurrentConfig
                End If
            End If

            If quoi = 3 Then
                If CheckedListBox5.GetItemChecked(0) = True And i = 0 Then
                    oKey = Microsoft.Win32.Registry.ClassesRoot
                End If
                If CheckedListBox5.GetItemChecked(1) = True And i = 1 Then
                    oKey = Microsoft.Win32.Registry.CurrentUser
                End If
                If CheckedListBox5.GetItemChecked(2) = True And i = 2 Then
                    oKey = Microsoft.Win32.Registry.LocalMachine
                End If
                If CheckedListBox5.GetItemChecked(3) = True And i = 3 Then
                    oKey = Microsoft.Win32.Registry.Users
                End If
                If CheckedListBox5.GetItemChecked(4) = True And i = 4 Then
                    oKey = Microsoft.Win32.Registry.CurrentConfig
                End If
            End If

            If quoi = 4 Then
                If CheckedListBox6.GetItemChecked(0) = True And i = 0 Then
                    oKey = Microsoft.Win32.Registry.ClassesRoot
                End If
                If CheckedListBox6.GetItemChecked(1) = True And i = 1 Then
                    oKey = Microsoft.Win32.Registry.CurrentUser
                End If
                If CheckedListBox6.GetItemChecked(2) = True And i = 2 Then
                    oKey = Microsoft.Win32.Registry.LocalMachine
                End If
                If CheckedListBox6.GetItemChecked(3) = True And i = 3 Then
                    oKey = Microsoft.Win32.Registry.Users
                End If
                If CheckedListBox6.GetItemChecked(4) = True And i = 4 Then
                    oKey = Microsoft.Win32.Registry.CurrentConfig
                End If
            End If

            ' mastertyp names each hive's subfolder, in the same index order as the hive mapping.
            Select Case i
                Case 0
                    mastertyp = "cla"
                Case 1
                    mastertyp = "cus"
                Case 2
                    mastertyp = "lma"
                Case 3
                    mastertyp = "use"
                Case 4
                    mastertyp = "ccf"
            End Select

            pondireg = New DirectoryInfo(racdis)

            ' CreateSubdirectory builds the whole relative chain under the drive root and leaves
            ' existing folders as they are.
            pondireg.CreateSubdirectory(racbis & "\imginst\reg\" & mastertyp)

            ' For example, C:\ plus Prog\App\imginst\reg\cla\prov1.dat. CreateText replaces any
            ' earlier file, so every pass starts the hive's file afresh.
            ponfireg = New FileInfo((pondireg.FullName) & racbis & "\imginst\reg\" & mastertyp & "\" & nominst & ".dat")
            ponswreg = ponfireg.CreateText()
            If oKey Is Microsoft.Win32.Registry.DynData Then
            Else
                ' recurseReg gets the selected hive while ponswreg is open for this hive's file.
                Call recurseReg(oKey)

            End If

            ProgressBar1.Value = i
            ProgressBar1.Update()

            ' Flush comes first so that BaseStream.Length counts the buffered text. The Tend////
            ' end marker is appended only to non-empty files, so skipped hives leave a zero-byte
            ' file.
            ponswreg.Flush() : If ponswreg.BaseStream.Length > 0 Then ponswreg.Write("Tend////")


            ponswreg.Close()

        Next i
        finish = DateAndTime.Timer
        Dim d As Object = finish - start

        ' inibas runs once, after all five hive files are closed.
        Call inibas()
    End Sub

End Class
