' Takes text snapshots of the registry and of the file system and writes them under an imginst
' folder beside the executable: prov2.dat files (one per registry hive) and a prov1.dat disk
' listing. The form field quoi (1 to 4) picks which set of check lists and exclusion lists drives
' a run, and ites sets how much detail is kept for registry values. scanreg3bis opens one output
' writer per hive and hands it to recurseReg through the shared field ponswreg. Both scans poll
' the mouse position for a cancel request. When a cancel is confirmed, they reset the buttons and
' shared flags.
Imports WindowsApplication29.Form1
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Math
Imports System.ServiceProcess
Imports System.Configuration.Install

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks up to five registry hives, selected by the check list for the current quoi mode, and
    ''' writes each hive's listing to its own prov2.dat file.
    ''' </summary>
    Private Sub scanreg3bis()
        ' Clears the cancel flag left by any earlier run; otherwise recurseReg would return at
        ' once for every hive.
        timpat = False
        nominst = "prov2"
        Dim letbas As String = Application.StartupPath
        Dim txt As String
        Dim i As Integer
        Dim deslet As String
        Dim destx As String
        ' Splits the startup path at the first colon. For "D:\Tools\App", i is 2, deslet becomes
        ' "D:\" and destx becomes "Tools\App".
        For Each txt In letbas
            i = i + 1
            If txt = ":" Then
                deslet = Mid(letbas, 1, i) & "\"
                destx = Mid(letbas, (i + 2), Len(letbas) - i) ' extrait le répertoire de démarrage
                Exit For
            End If
        Next

        ' stt6 throttles label refreshes and stt7 counts all keys written; both run across all
        ' five hives.
        stt6 = 0
        stt7 = 0
        ProgressBar1.Value = 0
        ' The maximum of 4 matches the last value of j, so the bar is full after the CurrentConfig
        ' pass.
        ProgressBar1.Maximum = 4

        start = DateAndTime.Timer
        Dim j As Integer

        For j = 0 To 4

            oomm = 0
            Dim key As RegistryKey
            Dim texte As String
            ' DynData also marks "hive not selected": if no check box sets key below, the
            ' comparison before recurseReg skips the walk.
            key = Registry.DynData 'initialise key à une valeur inherte pour eviter l'erreur regnotfound

            ' Check list item index follows hive order: 0 ClassesRoot, 1 CurrentUser, 2
            ' LocalMachine, 3 Users, 4 CurrentConfig. Any other quoi value (such as 0 after a
            ' cancel) leaves every hive unselected.
            If quoi = 1 Then
                If CheckedListBox2.GetItemChecked(0) And j = 0 Then key = Registry.ClassesRoot
                If CheckedListBox2.GetItemChecked(1) And j = 1 Then key = Registry.CurrentUser
                If CheckedListBox2.GetItemChecked(2) And j = 2 Then key = Registry.LocalMachine
                If CheckedListBox2.GetItemChecked(3) And j = 3 Then key = Registry.Users
                If CheckedListBox2.GetItemChecked(4) And j = 4 Then key = Registry.CurrentConfig
            End If


            If quoi = 2 Then
                If CheckedListBox3.GetItemChecked(0) And j = 0 Then key = Registry.ClassesRoot
                If CheckedListBox3.GetItemChecked(1) And j = 1 Then key = Registry.CurrentUser
                If CheckedListBox3.GetItemChecked(2) And j = 2 Then key = Registry.LocalMachine
                If CheckedListBox3.GetItemChecked(3) And j = 3 Then key = Registry.Users
                If CheckedListBox3.GetItemChecked(4) And j = 4 Then key = Registry.CurrentConfig
            End If

            If quoi = 3 Then
                If CheckedListBox5.GetItemChecked(0) And j = 0 Then key = Registry.ClassesRoot
                If CheckedListBox5.GetItemChecked(1) And j = 1 Then key = Registry.CurrentUser
                If CheckedListBox5.GetItemChecked(2) And j = 2 Then key = Registry.LocalMachine
                If CheckedListBox5.GetItemChecked(3) And j = 3 Then key = Registry.Users
                If CheckedListBox5.GetItemChecked(4) And j = 4 Then key = Registry.CurrentConfig
            End If

            If quoi = 4 Then
                If CheckedListBox6.GetItemChecked(0) And j = 0 Then key = Registry.ClassesRoot
                If CheckedListBox6.GetItemChecked(1) And j = 1 Then key = Registry.CurrentUser
                If CheckedListBox6.GetItemChecked(2) And j = 2 Then key = Registry.LocalMachine
                If CheckedListBox6.GetItemChecked(3) And j = 3 Then key = Registry.Users
                If CheckedListBox6.GetItemChecked(4) And j = 4 Then key = Registry.CurrentConfig
            End If

            ' Short folder name for the hive, so each hive keeps its own output folder.
            Select Case j
                Case 0
                    texte = "cla"
                Case 1
                    texte = "cus"
                Case 2
                    texte = "lma"
                Case 3
                    texte = "use"
                Case 4
                    texte = "ccf"
            End Select

            pondireg = New DirectoryInfo(deslet)
            pondireg.CreateSubdirectory(destx & "\imginst\reg\" & texte)
            ' FullName of the drive root already ends in a backslash, so with the example above
            ' the file is "D:\Tools\App\imginst\reg\cla\prov2.dat".
            ponfireg = New FileInfo(pondireg.FullName & destx & "\imginst\reg\" & texte & "\" & nominst & ".dat")
            ' The file is created, and any earlier snapshot overwritten, even for an unselected
            ' hive, which then stays empty.
            ponswreg = ponfireg.CreateText()

            ' recurseReg writes through the ponswreg field, so the writer must be opened before
            ' this call and closed after it.
            If key Is Registry.DynData Then Else recurseReg(key)

            ProgressBar1.Value = j
            ProgressBar1.Update()

            ' Flushing first makes BaseStream.Length show what was written, so the end marker is
            ' added only to non-empty files.
            ponswreg.Flush() : If ponswreg.BaseStream.Length > 0 Then ponswreg.Write("Tend////")

            ponswreg.Close()

        Next
        finish = DateAndTime.Timer
        Dim leresultat = finish - start
        ' Runs after all five files are closed, also when a cancel happened inside recurseReg.
        inibas()
    End Sub

    ''' <summary>
    ''' Depth first: each subkey line is written just before that subkey is walked, and the current
    ''' key's values come after all its descendants. Keys that can't be opened or read are passed
    ''' over by On Error Resume Next, so the walk goes on.
    ''' </summary>
    Private Sub recurseReg(ByVal key As RegistryKey)
        On Error Resume Next
        ' Once a cancel sets timpat, every pending recursive call returns here and the walk
        ' unwinds without writing more.
        If timpat Then Exit Sub
        ' Call counter, reset to 0 by scanreg3bis at the start of each hive.
        oomm += 1

        ' The pointer being inside the rectangle 20–140 by 463–516, measured from the form's
        ' top-left corner, counts as a cancel request; annuler then asks for confirmation.
        If MousePosition.X - Me.Left > 20 And MousePosition.X - Me.Left < 140 And MousePosition.Y - Me.Top > 463 And MousePosition.Y - Me.Top < 516 Then
            annuler()
            If responseannuler = MsgBoxResult.Yes Then
                inibas()
                timpat = True : responseannuler = 0
                If quoi = 1 Then
                    Button1.Enabled = True
                    Button13.Enabled = False
                    Button22.Enabled = True
                    Button25.Enabled = False
                    Button30.Enabled = True
                    Button31.Enabled = False
                    Button42.Enabled = True
                    Button41.Enabled = False
                End If
                If quoi = 2 Then
                    Button1.Enabled = True
                    Button13.Enabled = False
                    Button22.Enabled = True
                    Button25.Enabled = False
                    Button30.Enabled = True
                    Button31.Enabled = False
                    Button42.Enabled = True
                    Button41.Enabled = False
                End If
                If quoi = 3 Then
                    Button1.Enabled = True
                    Button13.Enabled = False
                    Button22.Enabled = True
                    Button25.Enabled = False
                    Button30.Enabled = True
                    Button31.Enabled = False
                    Button42.Enabled = True
                    Button41.Enabled = False
                End If
                If quoi = 4 Then
                    Button1.Enabled = True
                    Button13.Enabled = False
                    Button22.Enabled = True
                    Button25.Enabled = False
                    Button30.Enabled = True
                    Button31.Enabled = False
                    Button42.Enabled = True
                    Button41.Enabled = False
                End If
                ' Writes 0 to the State value under CurrentUser, the same as the disk scan does on
                ' cancel.
                Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                    regKey.SetValue("State", 0)
                End Using
                ' Clearing quoi as well makes the remaining hive passes in scanreg3bis find no
                ' selected hive, so they only create empty files.
                ites = 0
                ites2 = False
                quoi = 0
                Exit Sub
            End If
        End If

        'parcours des sous clés
        Dim pkey() As String = key.GetSubKeyNames()

        If pkey.Length > 0 Then
            Dim subKeyName As String
            For Each subKeyName In pkey
                ' Line format is "key : <full key path>", written before descending, so parents
                ' always appear before children.
                ponswreg.Write("key : " & key.Name & "\" & subKeyName & vbCrLf)
                stt6 += 1
                stt7 += 1
                ' Labels are refreshed only once every 5000 keys, which keeps UI redraws from
                ' slowing the walk.
                If stt6 > 5000 Then
                    stt6 = 0
                    Label1.Text = lng(160) & key.Name & "\" & subKeyName
                    Label2.Text = lng(161) & CStr(stt7)
                    Label1.Update()
                    Label2.Update()
                End If
                ' OpenSubKey is opened read-only, since the walk only reads.
                recurseReg(key.OpenSubKey(subKeyName, False))
            Next
        End If


        'Parcours des valeurs
        Dim pval() As String
        ' ites sets the detail level: 0 or 1 gives key names only, 2 adds value names, and above 2
        ' adds value data.
        If ites > 1 Then
            pval = key.GetValueNames()
            Dim valueName As String
            For Each valueName In pval
                ponswreg.Write("val : " & key.Name & "\" & valueName & vbCrLf)
                If ites > 2 Then
                    Dim myValue As Object = key.GetValue(valueName)
                    ' REG_BINARY and REG_MULTI_SZ values come back as arrays. Their elements are
                    ' joined with ";" between "{[" and "]}".
                    If TypeOf myValue Is System.Array Then
                        Dim h As Byte = 0
                        ponswreg.Write("datarray : " & key.Name & "\" & valueName & "\" & "{[")
                        Dim s As String = ""
                        Dim value As Object

                        For Each value In myValue
                            ' Once the buffer passes 10000 characters it is written out with a
                            ' line break, so a long array spans several lines before the closing
                            ' "]}".
                            If s.Length > 10000 Then ponswreg.Write(s & vbCrLf) : s = ""
                            s &= CStr(value) & ";"

                        Next
                        ponswreg.Write(s & "]}" & vbCrLf)
                    Else
                        ' Scalar data follows ">" on the same line; string concatenation converts
                        ' numbers to text.
                        ponswreg.Write("dat : " & key.Name & "\" & valueName & "\" & ">" & myValue & vbCrLf)
                    End If
                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Lists every folder and file under each drive entry of the current check list, breadth first,
    ''' into one prov1.dat file. Paths under an exclusion list are still walked but not written.
    ''' </summary>
    Private Sub scan2()
        ProgressBar1.Maximum = 100
        Dim fd As WIN32_FIND_DATA
        Dim counder As Integer = 0
        Dim lespaths As New ArrayList(1000)
        Dim counterdir As Integer = 0
        Dim counterpass As Integer = 0
        Dim counterdir2 As Integer = 0
        Dim max2 As Integer = 0
        nominst = "prov1"

        ' Same startup-path split as in scanreg3bis, so the disk file goes to "<startup
        ' folder>\imginst\disk\prov1.dat".
        Dim letbas As String = Application.StartupPath
        Dim txt As String
        Dim i As Integer
        Dim deslet As String
        Dim destx As String
        For Each txt In letbas
            i = i + 1
            If txt = ":" Then
                deslet = Mid(letbas, 1, i) & "\"
                destx = Mid(letbas, (i + 2), Len(letbas) - i) ' extrait le répertoire de démarrage
                Exit For
            End If
        Next

        Dim dirinfo As New DirectoryInfo(deslet)
        dirinfo.CreateSubdirectory(destx & "\imginst\disk")

        Dim fichinfo As New FileInfo(dirinfo.FullName & destx & "\imginst\disk\" & nominst & ".dat")
        Dim sw As StreamWriter = fichinfo.CreateText()

        start = DateAndTime.Timer
        Dim r As Boolean = True
        ' From here on, any runtime error skips to the next statement instead of stopping the
        ' scan.
        On Error Resume Next
        Dim max As Integer = 0

        ' max is the last item index, so every item is visited, checked or not.
        If quoi = 1 Then max = CheckedListBox20.Items.Count - 1
        If quoi = 2 Then max = CheckedListBox21.Items.Count - 1
        If quoi = 3 Then max = CheckedListBox22.Items.Count - 1
        If quoi = 4 Then max = CheckedListBox23.Items.Count - 1
        Dim m As Integer
        For m = 0 To max
            ' désigne la position du lecteur dans la listBox
            Dim drv As String
            Select Case quoi
                Case 1
                    ' A checked item uses its full text as the start path. An unchecked item uses
                    ' only its first two characters, such as "C:".
                    If CheckedListBox20.GetItemChecked(m) Then
                        drv = CheckedListBox20.Items.Item(m)
                    Else
                        drv = Mid(CheckedListBox20.Items.Item(m), 1, 2)
                    End If
                Case 2
                    If CheckedListBox21.GetItemChecked(m) Then
                        drv = CheckedListBox21.Items.Item(m)
                    Else
                        drv = Mid(CheckedListBox21.Items.Item(m), 1, 2)
                    End If
                Case 3
                    If CheckedListBox22.GetItemChecked(m) Then
                        drv = CheckedListBox22.Items.Item(m)
                    Else
                        drv = Mid(CheckedListBox22.Items.Item(m), 1, 2)
                    End If
                Case 4
                    If CheckedListBox23.GetItemChecked(m) Then
                        drv = CheckedListBox23.Items.Item(m)
                    Else
                        drv = Mid(CheckedListBox23.Items.Item(m), 1, 2)
                    End If
            End Select


            ' lespaths works as a FIFO queue of folders and counder is its read index. Each pass
            ' lists one folder, queues its subfolders, then takes the next queued path.
            Do ' boucle itérant sur toutes les lignes du tableau
                Dim p2 As Integer = FindFirstFile(drv & "\*.*", fd)

                'varfile existing
                Dim trouve As Boolean = p2 <> INVALID_HANDLE_VALUE
                ' r goes False when drv starts, ignoring case, with any entry of the mode's
                ' exclusion list. With "C:\Temp" listed, "C:\Temp\x" is found, queued and walked,
                ' but never written.
                r = True
                Select Case quoi
                    Case 1
                        For Each elephu1 As String In ListBox3.Items
                            If elephu1.ToLower = Mid(drv, 1, Len(elephu1)).ToLower And Len(drv) >= Len(elephu1) Then
                                r = False
                            End If
                        Next
                    Case 2
                        For Each elephu1 As String In ListBox2.Items
                            If elephu1.ToLower = Mid(drv, 1, Len(elephu1)).ToLower And Len(drv) >= Len(elephu1) Then
                                r = False
                            End If
                        Next
                    Case 3
                        For Each elephu1 As String In ListBox1.Items
                            If elephu1.ToLower = Mid(drv, 1, Len(elephu1)).ToLower And Len(drv) >= Len(elephu1) Then
                                r = False
                            End If
                        Next
                    Case 4
                        For Each elephu1 As String In ListBox6.Items
                            If elephu1.ToLower = Mid(drv, 1, Len(elephu1)).ToLower And Len(drv) >= Len(elephu1) Then
                                r = False
                            End If
                        Next
                End Select

                'varfolder existing
                If trouve Then
                    Select Case fd.dwFileAttributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint) 'attributes
                        ' Folders are recognised by the directory attribute bit and queued. An entry
                        ' that is also a reparse point is written as a file line and is not
                        ' descended into.
                        Case FileAttributes.Directory
                            ' The first entry of a non-root folder is ".", which is skipped. At a
                            ' drive root there are no dot entries, so the first result is a real
                            ' item.
                            If fd.cFileName <> "." And fd.cFileName <> "" Then
                                ' Folders are queued even when excluded, so the queue and
                                ' counterdir2 hold every folder seen, but counterdir counts only
                                ' written ones.
                                lespaths.Add("dir  : " & drv & "\" & fd.cFileName)
                                If r Then

                                    sw.Write("dir  : " & drv & "\" & fd.cFileName & vbCrLf)
                                    counterdir += 1

                                End If
                                counterdir2 += 1

                            End If
                        Case Else
                            If fd.cFileName <> "" Then
                                If r Then

                                    sw.Write("file : " & drv & "\" & fd.cFileName & vbCrLf)
                                    counterpass += 1

                                End If
                            End If
                    End Select
                End If

                While trouve
                        ' Reads the rest of the folder until FindNextFile returns 0.
                        trouve = FindNextFile(p2, fd) <> 0
                        If trouve Then
                            Select Case fd.dwFileAttributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint) 'attributes
                                Case FileAttributes.Directory
                                    ' Skips ".", which comes back after FindFirstFile returned
                                    ' ".".
                                    If fd.cFileName <> ".." And fd.cFileName <> "" Then
                                        lespaths.Add("dir  : " & drv & "\" & fd.cFileName)
                                        If r Then

                                            sw.Write("dir  : " & drv & "\" & fd.cFileName & vbCrLf)
                                            counterdir += 1

                                        End If
                                        counterdir2 += 1

                                    End If

                                Case Else
                                    If fd.cFileName <> "" Then
                                        If r Then

                                            sw.Write("file : " & drv & "\" & fd.cFileName & vbCrLf)
                                            counterpass += 1

                                        End If

                                    End If
                            End Select
                        End If
                    End While

                    ' The search handle is closed before drv is changed to the next queued folder.
                    FindClose(p2)

                    ' Removes the 7-character "dir  : " prefix. "dir  : C:\A" gives "C:\A".
                    drv = Mid(lespaths.Item(counder), 8, Len(lespaths.Item(counder)))
                    counder += 1
                    ' Labels are redrawn every 100 folders taken from the queue.
                    If counder >= max2 + 100 Then
                        max2 = counder
                        Label2.Text = lng(165) & " : " & CStr(counterdir)
                        Label3.Text = lng(166) & " : " & CStr(counterpass)
                        Label5.Text = lng(167) & " : " & CStr(counder)
                        ' Shows the last name found, appended to the folder about to be listed.
                        Label1.Text = drv & "\" & fd.cFileName
                        Me.Update()
                    End If
                    ' Percentage of queued folders already taken: 50 of 200 gives 25. The total
                    ' grows as the walk goes on, so the bar can move back.
                    ProgressBar1.Value = counder * 100 / counterdir2

                    ' Same cancel rectangle as in recurseReg. A confirmed cancel closes the file
                    ' without the end marker and sets abort.
                    If MousePosition.X - Me.Left > 20 And MousePosition.X - Me.Left < 140 And MousePosition.Y - Me.Top > 463 And MousePosition.Y - Me.Top < 516 Then
                        annuler()
                        If responseannuler = MsgBoxResult.Yes Then
                            inibas()
                            Button25.Enabled = False
                            Button22.Enabled = True
                            Button23.Enabled = True
                            Button1.Enabled = True
                            Button10.Enabled = False
                            Button11.Enabled = False
                            Button12.Enabled = False
                            Button13.Enabled = False
                            Button30.Enabled = True
                            Button31.Enabled = False
                            Button42.Enabled = True
                            Button41.Enabled = False
                            Using regKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                                regKey.SetValue("State", 0)
                            End Using
                            abort = True
                            sw.Close()
                            responseannuler = 0
                            Exit Sub
                        End If
                    End If

                Loop Until counder > lespaths.Count
                ' Counters and the queue are reset between drives but not after the last one, so
                ' the final labels show that drive's totals.
                If m < max Then
                    counder = 0
                    counterpass = 0
                    counterdir = 0
                    counterdir2 = 0
                    max2 = 0
                    lespaths.Clear()
                    lespaths.Capacity = 1000
                End If

        Next
        ' The end marker is written even if nothing was found.
        sw.Write("Tend////")
        Label2.Text = lng(165) & " : " & CStr(counterdir)
        Label3.Text = lng(166) & " : " & CStr(counterpass)
        Label5.Text = lng(167) & " : " & CStr(counder)
        Label1.Text = Nothing

        ProgressBar1.Value = 0
        Me.Update()
        finish = DateAndTime.Timer
        Dim leresultat = finish - start
        sw.Close()
    End Sub

End Class
