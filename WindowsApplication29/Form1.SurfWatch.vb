' Lists entries of a saved disk image and starts and stops a monitoring session. The list loaders
' let the user pick an image file through Form2 and read it from imginst\disk under the startup
' folder. They show either the entries whose path lies inside one special folder (cookies or
' temporary internet files) or the entries outside all four surfing folders. Button30 starts a
' session and Button31 stops it: each runs the chosen registry and disk scans and records the
' session state under the current user's registry key. On stop, Button31 also compares against the
' saved image and writes empty .dat3 files. Button32 runs the surfing routines in a fixed order,
' with overall progress shown in ProgressBar2.
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports System.IO.IsolatedStorage
Imports System.IO
Imports System.Environment
Imports System.Data.OleDb
Imports System.Net.IPAddress
Imports System.Runtime
Imports System.Security.Cryptography
Imports System.Web.HttpUtility
Imports System.IO.Path
Imports System.Web.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.Vbe.Interop
Imports Microsoft.Vbe.Interop.Forms
Imports Microsoft.visualbasic
Imports System.Text.RegularExpressions.Regex
Imports System.Net.Mail

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ListView12 with the image entries that lie inside the user's cookies folder. Each row
    ''' holds the file name, then the full path, presence status, kind, creation time and the value
    ''' from the latest "s" record.
    ''' </summary>
    Private Sub downcook()
        sortim = 2
        genrim = 2
        proginstall = New Form2
        ' The picker result is read from the new Form2. Cancel stops here, and OK takes the
        ' ListBox1 selection as the image file name; any other result keeps the previous
        ' nominstall.
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = Windows.Forms.DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        Dim fichier As New System.IO.FileInfo(Application.StartupPath & "\imginst\disk\" & nominstall)
        ' If the chosen image file is absent, compmq3 is called and nothing is listed.
        If Not fichier.Exists Then
            compmq3()
            Exit Sub
        End If
        Dim objStreamReader As New StreamReader(Application.StartupPath & "\imginst\disk\" & nominstall)
        Dim line As String = objStreamReader.ReadToEnd()
        Dim mline As String() = line.Split(vbCrLf)
        Dim upper As Integer = mline.GetUpperBound(0)
        ' The bar maximum is the last index of the split text, but the bar advances only per
        ' listed entry, so its value stays within range.
        ProgressBar1.Maximum = mline.GetUpperBound(0)
        ' This length is how many characters are cut from each record's path to compare against
        ' the cookies folder.
        Dim lg As Object = Len(GetFolderPath(SpecialFolder.Cookies))
        ListView12.Items.Clear()
        ' The same row buffer is reused for every row, so slot 4 carries the last "s" value onto
        ' all following entries until another "s" record replaces it.
        Dim variable(4) As String
        Dim aa As Integer
        Dim bb As Integer
        For Each line In mline
            ' Records starting with "s" carry no path; from their third character on they give the
            ' value shown in the last column.
            If Mid(line, 1, 1) = "s" Then
                variable(4) = Mid(line, 3)
            Else
                ' A record's path starts at its eighth character and is listed only when it begins
                ' with the cookies folder, compared case-insensitively. For example, with cookies
                ' path "C:\X\Cookies" (12 characters), "file   C:\X\Cookies\a.txt" matches because
                ' characters 8 to 19 equal it.
                If line <> "" And Mid(line, 8, lg).ToLower = GetFolderPath(SpecialFolder.Cookies).ToLower Then
                    variable(0) = Mid(line, 8)
                    ' The kind is first taken from the record prefix ("file", "dir ", or anything
                    ' else as "n/a"). The disk checks below overwrite it whenever the path exists.
                    If Mid(line, 1, 4) = "file" Then variable(2) = lng(174)
                    If Mid(line, 1, 4) = "dir " Then
                        variable(2) = lng(175)
                    ElseIf Mid(line, 1, 4) <> "file" Then
                        variable(2) = "n/a"
                    End If
                    ' The status comes from the live file system. An existing file gives present
                    ' with file kind, an existing directory gives present with folder kind, and
                    ' neither gives absent while keeping the kind from the record.
                    Dim fichier2 As New System.IO.FileInfo(Mid(line, 8))
                    If Not fichier2.Exists Then
                        Dim tchou As New System.IO.DirectoryInfo(Mid(line, 8))
                        If Not tchou.Exists Then
                            variable(1) = lng(176)
                        Else
                            variable(1) = lng(177)
                            variable(2) = lng(175)
                        End If
                    Else
                        variable(2) = lng(174)
                        variable(1) = lng(177)
                    End If
                    ' For a missing path, CreationTime reports a default time in the year 1601.
                    ' Anything earlier than the cutoff parsed from the date string below, with
                    ' current culture rules, is shown as "n/a".
                    variable(3) = fichier2.CreationTime
                    Dim datdef As Date = "10.02.1601"
                    If variable(3) < datdef Then variable(3) = "n/a"
                    ' The first column is just the file name; AddRange then appends the five
                    ' buffer values as subitems.
                    Me.ListView12.Items.Add(fichier2.Name)
                    Me.ListView12.Items(ListView12.Items.Count - 1).SubItems.AddRange(variable)
                    ProgressBar1.Value = aa
                    aa = aa + 1
                    ' The label and list repaint only once more than 50 rows have been added since
                    ' the last repaint, for example at rows 51, 102 and 153.
                    If aa > bb + 50 Then
                        Label2.Text = lng(172) & " : " & aa
                        Label2.Update()
                        bb = aa
                        ListView12.Update()
                    End If
                End If
            End If
        Next
        objStreamReader.Close()
        ' inibas runs once the list is complete and the reader is closed.
        inibas()
    End Sub

    ''' <summary>
    ''' Uses the same steps as the cookie loader, but matches the temporary internet files folder
    ''' and fills ListView13.
    ''' </summary>
    Private Sub downcash()
        sortim = 2
        genrim = 2
        proginstall = New Form2
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = Windows.Forms.DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        Dim fichier As New System.IO.FileInfo(Application.StartupPath & "\imginst\disk\" & nominstall)
        If Not fichier.Exists Then
            compmq3()
            Exit Sub
        End If
        Dim objStreamReader As New StreamReader(Application.StartupPath & "\imginst\disk\" & nominstall)
        Dim line As String = objStreamReader.ReadToEnd()
        Dim mline As String() = line.Split(vbCrLf)
        Dim upper As Integer = mline.GetUpperBound(0)
        ProgressBar1.Maximum = mline.GetUpperBound(0)
        Dim lg As Object = Len(GetFolderPath(SpecialFolder.InternetCache))
        ListView13.Items.Clear()
        Dim variable(4) As String
        Dim aa As Integer
        Dim bb As Integer
        For Each line In mline
            If Mid(line, 1, 1) = "s" Then
                variable(4) = Mid(line, 3)
            Else
                If line <> "" And Mid(line, 8, lg).ToLower = GetFolderPath(SpecialFolder.InternetCache).ToLower Then
                    variable(0) = Mid(line, 8)
                    ' The first kind guess here uses fixed French words instead of lng text. The
                    ' disk checks below still replace it with lng(174) or lng(175) when the path
                    ' exists.
                    If Mid(line, 1, 4) = "file" Then variable(2) = "Fichier"
                    If Mid(line, 1, 4) = "dir " Then
                        variable(2) = "Dossier"
                    ElseIf Mid(line, 1, 4) <> "file" Then
                        variable(2) = "n/a"
                    End If
                    Dim fichier2 As New System.IO.FileInfo(Mid(line, 8))
                    If Not fichier2.Exists Then
                        Dim tchou As New System.IO.DirectoryInfo(Mid(line, 8))
                        If Not tchou.Exists Then
                            variable(1) = lng(176)
                        Else
                            variable(1) = lng(177)
                            variable(2) = lng(175)
                        End If
                    Else
                        variable(2) = lng(174)
                        variable(1) = lng(177)
                    End If
                    variable(3) = fichier2.CreationTime
                    Dim datdef As Date = "10.02.1601"
                    If variable(3) < datdef Then variable(3) = "n/a"
                    Me.ListView13.Items.Add(fichier2.Name)
                    Me.ListView13.Items(ListView13.Items.Count - 1).SubItems.AddRange(variable)
                    ProgressBar1.Value = aa
                    aa = aa + 1
                    If aa > bb + 50 Then
                        Label2.Text = lng(172) & " : " & aa
                        Label2.Update()
                        bb = aa
                        ListView13.Update()
                    End If
                End If
            End If
        Next
        objStreamReader.Close()
        inibas()
    End Sub

    ''' <summary>
    ''' Starts a session. It records state 3, leaves only Button31 enabled among the action buttons,
    ''' then runs the item-2 captures, the registry scan, the disk scan and watching, in that order.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        ' The value 3 is written as "State" under the program's HKCU\Software key before any scan
        ' runs.
        quoi = 3
        ' todel and envmod are cleared here and read by Button31 when the session ends, so each
        ' session starts with an empty list.
        todel = False
        envmod.Clear()
        ' abort is reset so that only what runs during this start can set it.
        abort = False
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 10
        Button30.Enabled = False
        Button31.Enabled = True
        Button42.Enabled = False
        Button22.Enabled = False
        Button1.Enabled = False
        Button41.Enabled = False
        Button25.Enabled = False
        Button13.Enabled = False
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            regKey.SetValue("State", quoi)
        End Using
        If CheckedListBox27.GetItemChecked(2) Then pageded()
        If CheckedListBox24.GetItemChecked(2) Then progdemav()
        ProgressBar2.Value = 15
        ' The last checked box wins: CheckBox12 over CheckBox13 over CheckBox14. For example, with
        ' 14 and 12 both checked, ites ends as 3.
        If CheckBox14.Checked Then ites = 1
        If CheckBox13.Checked Then ites = 2
        If CheckBox12.Checked Then ites = 3
        ' Only CheckBox14 starts the registry scan. If timpat is set afterwards, the start ends
        ' early, clearing both bars and the flag but leaving the buttons as set above.
        If CheckBox14.Checked Then scanreg2bis()
        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            Exit Sub
        End If
        ProgressBar2.Value = 50
        ' CheckBox21 overrides CheckBox17, so ites2 is True only when watching is chosen without
        ' the disk scan. "State2" is written only in that True case.
        If CheckBox17.Checked Then ites2 = True
        If CheckBox21.Checked Then ites2 = False
        If ites2 Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
        If CheckBox21.Checked Then scan2()
        ' If the disk scan set abort, the buttons return to idle, State becomes 0 and State2
        ' False, and watching never starts.
        If abort = True Then
            ites = 0
            ites2 = False
            quoi = 0
            Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                regKey.SetValue("State", quoi)
            End Using
            Button31.Enabled = False
            Button30.Enabled = True
            Button42.Enabled = True
            Button22.Enabled = True
            Button1.Enabled = True
            Button41.Enabled = False
            Button25.Enabled = False
            Button13.Enabled = False
            ites2 = False
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If
        ' surveiller runs whenever CheckBox17 is checked, whatever ites2 holds.
        If CheckBox17.Checked Then surveiller()
        ProgressBar2.Value = 90
        ites = 0
        ites2 = False
        ProgressBar2.Value = 100
        ProgressBar2.Value = 0
        ' The completion message appears only when a registry or disk scan was part of the run.
        If CheckBox14.Checked Or CheckBox21.Checked Then
            MsgBox(lng(159))
        End If
    End Sub

    ''' <summary>
    ''' Ends a session. It runs the stop-side captures and then nommer, compares results with the
    ''' saved images, returns buttons and registry state to idle, and writes empty .dat3 files for
    ''' the parts not captured.
    ''' </summary>
    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        quoi = 3
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 10
        If CheckedListBox27.GetItemChecked(2) Then pageded2()
        If CheckedListBox24.GetItemChecked(2) Then progdemap()
        ProgressBar2.Value = 15
        If CheckBox14.Checked Then ites = 1
        If CheckBox13.Checked Then ites = 2
        If CheckBox12.Checked Then ites = 3
        ' If timpat is set by the registry scan, this handler leaves without resetting buttons or
        ' the registry state.
        If CheckBox14.Checked Then scanreg3bis()
        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            Exit Sub
        End If
        ProgressBar2.Value = 50
        If CheckBox17.Checked Then ites2 = True
        If CheckBox21.Checked Then ites2 = False
        If CheckBox21.Checked Then scan3()
        ' abort is not reset in this handler, so a True value set since the start, including by
        ' scan3, takes the idle path.
        If abort = True Then
            ites = 0
            ites2 = False
            quoi = 0
            Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                regKey.SetValue("State", quoi)
            End Using
            Button31.Enabled = False
            Button30.Enabled = True
            Button42.Enabled = True
            Button22.Enabled = True
            Button1.Enabled = True
            Button41.Enabled = False
            Button25.Enabled = False
            Button13.Enabled = False
            ites2 = False
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If
        nommer()
        If CheckBox17.Checked Then arretersurv()
        ProgressBar2.Value = 90
        ' After nommer, the text Exitsubonetwo in nominstall3 skips the comparisons here and,
        ' further down, the .dat3 files and the modified-items dialog.
        If nominstall3 <> "Exitsubonetwo" Then
            If CheckBox21.Checked Then compardat()
            ' Each comparison runs only for the part that was captured during the session.
            If CheckBox14.Checked Then comparregdat()
            If CheckedListBox24.GetItemChecked(2) Then progdemcomp()
        End If
        ites = 0
        ites2 = False
        quoi = 0
        Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            regKey.SetValue("State", quoi)
        End Using
        Button31.Enabled = False
        Button30.Enabled = True
        Button42.Enabled = True
        Button22.Enabled = True
        Button1.Enabled = True
        Button41.Enabled = False
        Button25.Enabled = False
        Button13.Enabled = False
        If nominstall3 = "Exitsubonetwo" Then
            ites2 = False
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If
        ' When the registry scan was not part of the session, an empty image named after
        ' nominstall3 is still created in each of the five registry folders.
        If CheckBox14.Checked = False Then
            Dim texte As String = Application.StartupPath()
            Dim trouve2 As String
            Dim position As Integer
            Dim lecteur As String
            Dim dossier As String
            ' Splits StartupPath at its first colon. For example, "C:\Prog\App" gives lecteur
            ' "C:\" and dossier "Prog\App" (Mid from position 4 for 9 characters, cut off at the
            ' end of the text).
            For Each trouve2 In texte
                position = position + 1
                If trouve2 = ":" Then
                    lecteur = (Mid(texte, 1, position)) & "\"
                    dossier = (Mid(texte, position + 2, Len(texte) - position))
                    Exit For
                End If
            Next
            Dim typ As Byte = 0
            Dim lastpart As String
            ' typ 0 to 4 selects the five folder names, and the loop exits once typ reaches 5, so
            ' five files are written.
            Do
                Select Case typ
                    Case 0
                        lastpart = "cla"
                    Case 1
                        lastpart = "cus"
                    Case 2
                        lastpart = "lma"
                    Case 3
                        lastpart = "use"
                    Case 4
                        lastpart = "ccf"
                End Select
                Dim dirInfo As New System.IO.DirectoryInfo(lecteur)
                ' CreateSubdirectory creates any missing folders along the relative path under the
                ' drive root.
                dirInfo.CreateSubdirectory("" & dossier & "\imginst\reg\" & lastpart & "")
                Dim objFileInfo As FileInfo = New FileInfo("" & dirInfo.FullName & "" & dossier & "\imginst\reg\" & lastpart & "\" & nominstall3 & ".dat3")
                Dim objStreamWriter As StreamWriter
                ' CreateText creates or truncates the file, and closing it at once leaves an empty
                ' .dat3 file.
                objStreamWriter = objFileInfo.CreateText()
                objStreamWriter.Close()
                typ = typ + 1
                If typ > 4 Then
                    Exit Do
                End If
            Loop
        End If
        ' With CheckBox11 unchecked, a single empty disk image of the same name is written under
        ' imginst\disk.
        If CheckBox11.Checked = False Then
            Dim texte As String = Application.StartupPath()
            Dim trouve2 As String
            Dim position As Integer
            Dim lecteur As String
            Dim dossier As String
            For Each trouve2 In texte
                position = position + 1
                If trouve2 = ":" Then
                    lecteur = (Mid(texte, 1, position)) & "\"
                    dossier = (Mid(texte, position + 2, Len(texte) - position))
                    Exit For
                End If
            Next
            Dim dirInfo As New System.IO.DirectoryInfo(lecteur)
            dirInfo.CreateSubdirectory("" & dossier & "\imginst\disk")
            Dim objFileInfo As FileInfo = New FileInfo("" & dirInfo.FullName & "" & dossier & "\imginst\disk\" & nominstall3 & ".dat3")
            Dim objStreamWriter As StreamWriter
            objStreamWriter = objFileInfo.CreateText()
            objStreamWriter.Close()
        End If

        ProgressBar2.Value = 100
        ProgressBar2.Value = 0
        ' When todel was set during the session, the collected envmod lines are listed in Form7
        ' (shown modally) if the user answers OK.
        If todel Then
            Dim rep As Object = MsgBox(lng(522) & vbCr & lng(523) & vbCr & lng(524), MsgBoxStyle.OkCancel)
            If rep = MsgBoxResult.Ok Then
                Dim fm7 = New Form7
                For Each line As String In envmod
                    fm7.ListBox5.Items.Add(line)
                Next
                fm7.ShowDialog()
            End If
        End If
        ites2 = False
        Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
        If CheckBox14.Checked Or CheckBox21.Checked Then
            MsgBox(lng(159))
        End If
    End Sub

    ''' <summary>
    ''' Fills ListView14 with image entries outside the cookies, temporary internet, favorites and
    ''' history folders. It uses the same record parsing, status checks and row layout as the cookie
    ''' loader, with genrim set to 3 instead of 2.
    ''' </summary>
    Private Sub surfloc()
        sortim = 2
        genrim = 3
        proginstall = New Form2
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = Windows.Forms.DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        Dim fichier As New System.IO.FileInfo(Application.StartupPath & "\imginst\disk\" & nominstall)
        If Not fichier.Exists Then
            compmq3()
            Exit Sub
        End If
        Dim objStreamReader As New StreamReader(Application.StartupPath & "\imginst\disk\" & nominstall)
        Dim line As String = objStreamReader.ReadToEnd()
        Dim mline As String() = line.Split(vbCrLf)
        Dim upper As Integer = mline.GetUpperBound(0)
        ProgressBar1.Maximum = mline.GetUpperBound(0)
        Dim lg As Object = Len(FolderBrowserDialog1.SelectedPath)
        ' Each special folder's length sets how many characters are compared at the start of a
        ' record's path.
        Dim lg2 As Object = Len(GetFolderPath(SpecialFolder.Cookies))
        Dim lg3 As Object = Len(GetFolderPath(SpecialFolder.InternetCache))
        Dim lg4 As Object = Len(GetFolderPath(SpecialFolder.Favorites))
        Dim lg5 As Object = Len(GetFolderPath(SpecialFolder.History))
        ListView14.Items.Clear()
        Dim variable(4) As String
        Dim aa As Integer
        Dim bb As Integer
        For Each line In mline
            If Mid(line, 1, 1) = "s" Then
                variable(4) = Mid(line, 3)
            Else
                ' An entry is kept only if its path begins with none of the four folders, compared
                ' case-insensitively.
                If line <> "" And Not Mid(line, 8, lg2).ToLower = GetFolderPath(SpecialFolder.Cookies).ToLower And Not Mid(line, 8, lg3).ToLower = GetFolderPath(SpecialFolder.InternetCache).ToLower And Not Mid(line, 8, lg4).ToLower = GetFolderPath(SpecialFolder.Favorites).ToLower And Not Mid(line, 8, lg5).ToLower = GetFolderPath(SpecialFolder.History).ToLower Then
                    variable(0) = Mid(line, 8)
                    If Mid(line, 1, 4) = "file" Then variable(2) = lng(174)
                    If Mid(line, 1, 4) = "dir " Then
                        variable(2) = lng(175)
                    ElseIf Mid(line, 1, 4) <> "file" Then
                        variable(2) = "n/a"
                    End If
                    Dim fichier2 As New System.IO.FileInfo(Mid(line, 8))
                    If Not fichier2.Exists Then
                        Dim tchou As New System.IO.DirectoryInfo(Mid(line, 8))
                        If Not tchou.Exists Then
                            variable(1) = lng(176)
                        Else
                            variable(1) = lng(177)
                            variable(2) = lng(175)
                        End If
                    Else
                        variable(2) = lng(174)
                        variable(1) = lng(177)
                    End If
                    variable(3) = fichier2.CreationTime
                    Dim datdef As Date = "10.02.1601"
                    If variable(3) < datdef Then variable(3) = "n/a"
                    Me.ListView14.Items.Add(fichier2.Name)
                    Me.ListView14.Items(ListView14.Items.Count - 1).SubItems.AddRange(variable)
                    ProgressBar1.Value = aa
                    aa = aa + 1
                    If aa > bb + 50 Then
                        Label2.Text = lng(172) & " : " & aa
                        Label2.Update()
                        bb = aa
                        ListView14.Update()
                    End If
                End If
            End If
        Next
        objStreamReader.Close()
        inibas()
    End Sub

    ''' <summary>
    ''' Calls freemem and surfreg first, and abando set by then stops the run with both bars
    ''' cleared. Otherwise chargsurfmod, surfloc (which asks for an image through its own Form2),
    ''' surfcook, surftemp and surffav run in order, while ProgressBar2 steps from 5 to 100 and back
    ''' to 0.
    ''' </summary>
    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        freemem()
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        surfreg()
        If abando = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If
        ProgressBar2.Value = 20
        chargsurfmod()
        ProgressBar2.Value = 40
        surfloc()
        ProgressBar2.Value = 50
        surfcook()
        ProgressBar2.Value = 70
        surftemp()
        ProgressBar2.Value = 85
        surffav()
        ProgressBar2.Value = 100
        ProgressBar2.Value = 0
        If proginstall.DialogResult = Windows.Forms.DialogResult.Cancel Then Exit Sub
    End Sub

End Class
