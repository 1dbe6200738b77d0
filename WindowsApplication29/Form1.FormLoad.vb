' Runs the main form's startup: it detects a first run from a missing registry key, promotes
' replacement files from the tempfl folder, restores saved options through a chain of loader
' routines that each fall back to defaults, and stops if a second instance is running. While this
' runs, a fading splash form shows progress text and the form's controls take their images from
' files beside the executable. The paramdefaut flag records any loader failure, so the end of
' Form1_Load either warns once or reapplies defaults. ndbmrac reports whether the desktop shortcut
' exists, ndbmrac2 passes the data for one to OSfCreateShellLink, and Button4 switches which tab
' control is visible.
Imports Microsoft.Win32
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup order matters here: the first-run check must come before the option loaders so its
    ''' chosen ComboBox2 index (tof) can be put back after defaults overwrite it. The splash form
    ''' must be shown before the slow image loading and closed before the title and remaining option
    ''' loaders run.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Appliquer_Style_XP(Me)
        'Test langue
        charglang()
        'Fin Test langue
        Dim pathtempo1 As String
        Dim pathtempo2 As String
        Dim cle, tmppath As String
        Dim verif As Boolean = False
        Dim param As Integer
        Dim paramdefaut As Boolean
        Dim tof As Byte
        Dim file As FileInfo
        Dim file2 As FileInfo
        Try
            ' If any subkey in the chain is absent, OpenSubKey returns Nothing and the next call
            ' throws, so reaching the Catch means first run. cle itself is not used afterwards.
            cle = Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("VeldeVia").OpenSubKey("HD Observer").Name
        Catch mafee As Exception
            ' First run: Form12 is shown modally, and the index picked in its ComboBox1 is copied
            ' to ComboBox2 and saved in tof for later restoring. Defaults are applied through
            ' paramdef2, ndbmrac2 is called, and verif is set True so the end of the method resets
            ' defaults instead of warning.
            Dim ers As New Form12
            ers.ShowDialog()
            CheckBox15.Checked = True
            ComboBox2.SelectedIndex = ers.ComboBox1.SelectedIndex
            tof = ers.ComboBox1.SelectedIndex
            paramdef2()
            ndbmrac2()
            verif = True
        End Try

        Button10.Enabled = False
        Button11.Enabled = False
        Button12.Enabled = False
        paramdefaut = False

        ' Files left in tempfl replace same-named files in the startup folder. A temp file with no
        ' same-named counterpart is never copied, and every file in tempfl is deleted afterwards
        ' either way.
        pathtempo1 = Application.StartupPath & "\tempfl"
        pathtempo2 = Application.StartupPath & "\"
        Dim f As String
        For Each f In System.IO.Directory.GetFiles(pathtempo1)
            file = New System.IO.FileInfo(f)
            If (System.IO.File.Exists(f) = True) Then
                For Each g As String In System.IO.Directory.GetFiles(pathtempo2)
                    file2 = New System.IO.FileInfo(g)
                    If (file2.Name = file.Name) Then
                        file2.Delete()
                        ' The target was deleted just above, so overwrite:=True matters only as a
                        ' guard; the copy writes to the same folder that pathtempo2 points at.
                        file.CopyTo(Application.StartupPath & "\" & file.Name, True)
                    End If
                Next
            End If
        Next

        For Each Sn As String In System.IO.Directory.GetFiles(pathtempo1)
            System.IO.File.Delete(Sn)
        Next

        ' If loadopt throws, paramdef loads defaults, and on a first run the ComboBox2 choice made
        ' in Form12 (tof) is restored, because paramdef would otherwise have replaced it.
        Try
            loadopt()

        Catch mafee As Exception
            paramdefaut = True
            Call paramdef()
            If verif = True Then
                ComboBox2.SelectedIndex = tof
            End If
        End Try

        ' GetProcessesByName includes this process, so UBound > 0 means at least two processes
        ' share the name, for example two running copies give an array of length 2 and UBound 1.
        ' In that case a message is shown and End stops the application at once.
        If UBound(System.Diagnostics.Process.GetProcessesByName( _
           System.Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            MsgBox(lng(604))
            End
        End If

        NotifyIcon1.Icon = New System.Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        NotifyIcon1.ContextMenu = ContextMenu1
        NotifyIcon1.Text = lng(395) & vbCr & lng(396)
        NotifyIcon1.Visible = True
        ' serval is cleared before the splash. Unless something run between here and the check
        ' after the fade sets it back to True, the form closes and the process ends.
        serval = False
        'Launch of Opening Form


        Dim opening As New Form4
        opening.Show()
        Dim i As Integer
        Dim a As Byte
        Try
            ' A missing splash image raises FileNotFoundException, which goes to compmq instead of
            ' aborting the load. Other image errors are not caught here.
            opening.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ouverture6.jpg")
            opening.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\logo13.jpg")
            opening.PictureBox2.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\anwatch1.jpg")
        Catch mafee As System.IO.FileNotFoundException
            compmq()
        End Try
        ' Fades the splash in over 11 steps, from Opacity 0.90 at i = 90 to 1.00 at i = 100,
        ' repainting after each step.
        For i = 90 To 100
            opening.Opacity = i / 100
            opening.Update()
        Next i
        opening.Label1.Text = lng(482)
        If serval = False Then
            Me.Close()
            End
        End If


        ' These loops of 101 Update calls only repaint the splash between progress messages. They
        ' do not wait for any work to finish.
        For a = 0 To 100
            opening.Update()
        Next
        opening.Label1.Text = lng(483)

        ' All skin images are loaded in a single Try, so the first missing file skips every
        ' assignment after it and calls compmq. Images assigned before the missing one stay in
        ' place.
        Try
            Dim OuvIcono As New System.Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
            Me.Icon = OuvIcono
            Me.TabControl1.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabControl2.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabControl3.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabControl4.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabControl5.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabControl6.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\ess copie.jpg")
            Me.TabPage1.BackColor = Color.Transparent
            Me.TabPage3.BackColor = Color.Transparent
            Me.TabPage4.BackColor = Color.Transparent
            Me.TabPage5.BackColor = Color.Transparent
            Me.TabPage6.BackColor = Color.Transparent
            Me.TabPage7.BackColor = Color.Transparent
            Me.TabPage8.BackColor = Color.Transparent
            Me.TabPage9.BackColor = Color.Transparent
            Me.TabPage10.BackColor = Color.Transparent
            Me.TabPage11.BackColor = Color.Transparent
            Me.TabPage12.BackColor = Color.Transparent
            Me.TabPage13.BackColor = Color.Transparent
            Me.TabPage14.BackColor = Color.Transparent
            Me.TabPage15.BackColor = Color.Transparent
            Me.TabPage16.BackColor = Color.Transparent
            Me.TabPage17.BackColor = Color.Transparent
            Me.TabPage18.BackColor = Color.Transparent
            Me.TabPage19.BackColor = Color.Transparent
            Me.TabPage20.BackColor = Color.Transparent

            Me.Button5.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonupdatedeg1.jpg")

            Me.Button2.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\s1.jpg")
            Me.Button3.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutondown1.jpg")
            Me.Button4.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonInstall1.jpg")
            Me.Button7.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonannuler1.jpg")
            Me.Button9.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonquitnk1.jpg")
            Me.Button8.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonreset1.jpg")
            ' Button8 is assigned twice, and only the second image, anwatch1.jpg, remains.
            Me.Button8.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\anwatch1.jpg")

            Me.Button6.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\boutonoption0.jpg")

            Me.Panel1.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\fondhg.jpg")
            Me.Panel2.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\fondb.jpg")

            Me.Panel33.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\T5.jpg")

            Me.Button58.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button40.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button74.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button107.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button90.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button49.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")
            Me.Button120.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\effacer3.jpg")

            Me.Button60.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\inverser6.jpg")
            Me.Button76.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\inverser6.jpg")
            Me.Button109.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\inverser6.jpg")
            Me.Button92.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\inverser6.jpg")


            Me.Button59.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel1.jpg")
            Me.Button75.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel1.jpg")
            Me.Button108.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel1.jpg")
            Me.Button91.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel1.jpg")


            Me.Button57.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel2.jpg")
            Me.Button73.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel2.jpg")
            Me.Button106.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel2.jpg")
            Me.Button89.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath & "\toutsel2.jpg")

        Catch fnfe As System.IO.FileNotFoundException
            compmq()
        End Try

        ' These are the default enabled states of the four start/stop button pairs, before the
        ' saved State value below adjusts them.
        Button13.Enabled = False
        Button1.Enabled = True
        Button31.Enabled = False
        Button30.Enabled = True
        Button42.Enabled = True
        Button41.Enabled = False
        Button25.Enabled = False
        Button22.Enabled = True
        For a = 0 To 100
            opening.Update()
        Next
        opening.Label1.Text = lng(484)
        For a = 0 To 100
            opening.Update()
        Next
        'Gestion animation démarrage topo global machine
        Dim n As Integer
        ' Fills the four drive-root arrays with the 26 letters: n = 0 gives Chr(97) & ":" = "a:",
        ' and n = 25 gives "z:". Entries 0 to 25 must exist in each array.
        For n = 0 To 25
            racins(n) = Chr(n + 97) & ":"
            racdow(n) = Chr(n + 97) & ":"
            racsur(n) = Chr(n + 97) & ":"
            racdw(n) = Chr(n + 97) & ":"
        Next

        ' CreateSubKey opens the key or creates it if absent. A missing State value gives Nothing,
        ' which CType turns into 0, so all pairs take the reset layout below. Each value from 1 to
        ' 4 swaps one pair: it disables the first button and enables the second. Values above 4
        ' leave the defaults untouched.
        quoi = CType(Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").GetValue("State"), Integer)
        If quoi = 1 Then
            Button1.Enabled = False
            Button13.Enabled = True
        End If
        If quoi = 2 Then
            Button22.Enabled = False
            Button25.Enabled = True
        End If
        If quoi = 3 Then
            Button30.Enabled = False
            Button31.Enabled = True
        End If
        If quoi = 4 Then
            Button42.Enabled = False
            Button41.Enabled = True

        End If
        If quoi = 0 Then
            Button1.Enabled = True
            Button13.Enabled = False
            Button22.Enabled = True
            Button25.Enabled = False
            Button30.Enabled = True
            Button31.Enabled = False
            Button42.Enabled = True
            Button41.Enabled = False
        End If
        'Fin gestion animation démarrage topo global machine


        Try
            ' loadopt2 may signal that it fell back to defaults by setting load2 instead of
            ' throwing. Either outcome sets paramdefaut, and load2 is cleared so that later checks
            ' start from False.
            Call loadopt2()
            If load2 = True Then
                paramdefaut = True
            End If
            load2 = False
        Catch mafee As Exception
            paramdefaut = True
            Call paramdef2()
        End Try

        ' SelectedIndex -1 means no saved selection was applied, so each combo falls back to its
        ' first item. An empty combo would throw here.
        If ComboBox1.SelectedIndex = -1 Then
            ComboBox1.SelectedIndex = 0
        End If

        If ComboBox2.SelectedIndex = -1 Then
            ComboBox2.SelectedIndex = 0
        End If
        If ComboBox4.SelectedIndex = -1 Then
            ComboBox4.SelectedIndex = 0
        End If
        If ComboBox5.SelectedIndex = -1 Then
            ComboBox5.SelectedIndex = 0
        End If
        If ComboBox6.SelectedIndex = -1 Then
            ComboBox6.SelectedIndex = 0
        End If
        If ComboBox7.SelectedIndex = -1 Then
            ComboBox7.SelectedIndex = 0
        End If
        If ComboBox8.SelectedIndex = -1 Then
            ComboBox8.SelectedIndex = 0
        End If

        '<<<<<<<<<<<<<<<<<    Option Download Dir from I.E. >>>>>>>>>>>>>>>>>
        FolderBrowserDialog1.SelectedPath = CType(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer").GetValue("Download Directory"), String)
        Label28.Text = FolderBrowserDialog1.SelectedPath
        '<<<<<<<<<<<<<<<<<<<        loadlectors       >>>>>>>>>>>>>>>>>>>>
        loadlectors()
        '<<<<<<<<<<<<<<<<<<<         Load Folders      >>>>>>>>>>>>>>>>>>>>

        PathDossiers = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        InitTreeviewFichiersSource(PathDossiers)


        opening.Label1.Text = lng(488)

        For a = 0 To 100
            opening.Update()
        Next


        opening.Close()

        ' The window title gets the extra lng(489) suffix unless the DWsss value under HKLM
        ' Software\hdo is exactly the string "1".
        Dim test8 As String = CType(Registry.LocalMachine.CreateSubKey("Software").OpenSubKey("hdo").GetValue("DWsss"), String)
        If test8 = "1" Then
            Me.Text = lng(54) & " " & "2.0"
        Else
            Me.Text = lng(54) & " " & "2.0" & " " & lng(489)
        End If

        ' firstone is set only after the title is chosen and before the remaining loaders run.
        ComboBox3.SelectedIndex = 0
        firstone = 1

        ' Loaders 3 to 6 each reseed a target list on failure with the first item of a companion
        ' list: 20 from 11, 21 from 12, 22 from 13 and 23 from 14. The companion list must
        ' therefore hold at least one item.
        Try
            Call loadopt3()
        Catch mafee As Exception
            paramdefaut = True
            CheckedListBox20.Items.Clear()
            CheckedListBox20.Items.Add(CheckedListBox11.Items(0))

        End Try

        Try
            Call loadopt4()
        Catch mafee As Exception
            paramdefaut = True
            CheckedListBox21.Items.Clear()
            CheckedListBox21.Items.Add(CheckedListBox12.Items(0))
        End Try

        Try
            Call loadopt5()
        Catch mafee As Exception
            paramdefaut = True
            CheckedListBox22.Items.Clear()
            CheckedListBox22.Items.Add(CheckedListBox13.Items(0))

        End Try

        Try
            Call loadopt6()
        Catch mafee As Exception
            paramdefaut = True
            CheckedListBox23.Items.Clear()
            CheckedListBox23.Items.Add(CheckedListBox14.Items(0))

        End Try

        ' From loadopt7 onward a failure only marks paramdefaut. The controls keep whatever state
        ' they had before. There is no loadopt15 in this chain.
        Try
            Call loadopt7()
        Catch mafee As Exception
            paramdefaut = True


        End Try

        Try
            Call loadopt8()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt9()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt10()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt11()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt12()
        Catch mafee As Exception
            paramdefaut = True

        End Try


        Try
            Call loadopt13()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt14()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        Try
            Call loadopt16()
        Catch mafee As Exception
            paramdefaut = True
        End Try

        Try
            Call loadopt17()
        Catch mafee As Exception
            paramdefaut = True
        End Try
        Try
            Call loadopt18()
        Catch mafee As Exception
            paramdefaut = True
        End Try
        Try
            Call loadopt19()
        Catch mafee As Exception
            paramdefaut = True
        End Try

        Try
            Call loadopt20()
        Catch mafee As Exception
            paramdefaut = True

        End Try

        ' When any of the four checkboxes is on, the saved envmod value is appended to envmod. A
        ' stored empty string is not an ICollection, so CType throws and the list is cleared. If
        ' entries were loaded, todel is set and the stored value is blanked, so the same entries
        ' are loaded only once.
        If CheckBox17.Checked = True Or CheckBox18.Checked = True Or CheckBox19.Checked = True Or CheckBox36.Checked = True Then
            Try
                envmod.AddRange(CType(Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").GetValue("envmod"), ICollection))
            Catch fazf As Exception
                envmod.Clear()
            End Try
            If envmod.Count > 0 Then
                todel = True
                Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("envmod", "")
            End If
        Else
            ' With all four checkboxes off, the stored envmod value is blanked without being read.
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("envmod", "")
        End If
        InitTreeviewFichiersSource(PathDossiers)
        ndbmrac()

        ' flag mirrors CheckBox1 as it stands after all loaders have run.
        If CheckBox1.Checked = True Then
            flag = True
        Else
            flag = False
        End If


        ' Outside a first run, any loader failure produces a single combined message. On a first
        ' run the defaults are reapplied instead, without a message.
        If paramdefaut = True And verif = False Then
            MsgBox(lng(485) + vbCr + lng(486) + vbCr + lng(487))
        End If

        If paramdefaut = True And verif = True Then
            Call paramdef()
            Call paramdef2()
        End If

        rtg = False
        Try
            ' Form14 is shown modally when the av value is "yes" or empty. If the key cannot be
            ' opened, the chained call throws and the Catch shows Form14 as well.
            If CType(Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("VeldeVia").OpenSubKey("HD Observer").GetValue("av") = "yes" Or Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("VeldeVia").OpenSubKey("HD Observer").GetValue("av") = "", Boolean) = True Then
                Dim dffv As New Form14
                dffv.ShowDialog()
            End If
        Catch
            Dim dfed As New Form14
            dfed.ShowDialog()
        End Try

    End Sub
    ''' <summary>
    ''' Sets CheckBox16 according to whether a shortcut file named ndb plus ".lnk" exists on the
    ''' current user's desktop. The loop finds the last backslash in the desktop path, for example
    ''' "C:\Users\me\Desktop" gives bon = "..\..\Desktop", but this routine does not use bon.
    ''' </summary>
    Private Sub ndbmrac()


        Dim Chem, bat, bon As String
        Dim chemreel As String = System.Windows.Forms.Application.ExecutablePath
        Dim lal As Short

        Dim ndb As String = "HD Observer"
        bat = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        lal = Len(bat)
        Do Until lal < 1
            If Mid(bat, lal, 1) = "\" Then Exit Do
            lal = lal - 1
        Loop
        bon = "..\.." + Mid(bat, lal)
        Dim i As Integer
        Dim tuut As System.IO.FileInfo = New System.IO.FileInfo(bat & "\" & ndb & ".lnk")
        If (tuut.Exists = True) Then
            CheckBox16.Checked = True
        Else
            CheckBox16.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Builds the same "..\..\&lt;desktop folder name&gt;" path as ndbmrac and passes it,
    ''' null-terminated, with the shortcut name, the executable path, an argument string, -1 and
    ''' "$(Programs)" to OSfCreateShellLink. The returned status in success is not checked.
    ''' </summary>
    Private Sub ndbmrac2()


        Dim Chem, bon As String
        Dim chemreel As String = System.Windows.Forms.Application.ExecutablePath
        Dim lal As Short
        Dim bat As String

        Dim ndb As String = "HD Observer"
        bat = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)

        lal = Len(bat)
        Do Until lal < 1
            If Mid(bat, lal, 1) = "\" Then Exit Do
            lal = lal - 1
        Loop
        ' For a desktop path such as "C:\Users\me\Desktop", lal stops at the last backslash, Mid
        ' returns "\Desktop", and bon becomes "..\..\Desktop".
        bon = "..\.." + Mid(bat, lal)

        Dim success As Integer
        Dim strShortcutLocation, strArguments As String
        Dim linkDestination As String = bon & vbNullChar
        strArguments = Chem & vbNullChar
        Dim intShortcutLocation As Integer = -1
        strShortcutLocation = "$(Programs)"
        success = OSfCreateShellLink(linkDestination, ndb, chemreel, strArguments, intShortcutLocation, strShortcutLocation)
    End Sub
    ''' <summary>
    ''' Shows TabControl1 alone by hiding tab controls 2 to 6, then calls inibas.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Me.TabControl2.Hide()
        Me.TabControl3.Hide()
        Me.TabControl4.Hide()
        Me.TabControl5.Hide()
        Me.TabControl6.Hide()
        Me.TabControl1.Show()
        inibas()
    End Sub

End Class
