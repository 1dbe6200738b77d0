' Scans the folders picked in one of four checked lists, breadth-first, with the Win32 find
' functions, and writes the entries it finds to a text listing under the application's own folder.
' Button13_Click drives the scan along with optional registry and program checks and the
' comparison steps. Button13_Click sets the shared quoi to 1 before calling scan3. scan3 uses quoi
' to choose its list pair, and it reports a user cancel back through the shared abort flag.
' Progress and counts go to shared labels and progress bars, which inibas returns to idle, and the
' run state is mirrored into the State and State2 values of a current-user registry key.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a queue of directories in the ArrayList a and consumes it with index b, so folders
    ''' are visited level by level without recursion. Each dequeued folder's entries are written to
    ''' the listing unless the folder falls under an exclusion prefix.
    ''' </summary>
    Private Sub scan3()
        abort = False
        ProgressBar1.Maximum = 100
        ' Holds every directory found as "dir  : <path>", and doubles as the work queue that b
        ' walks through.
        Dim a As New ArrayList(1000)
        Dim b As Integer
        Dim firsliteinstall As String
        ' nominst names the listing file, so every scan3 call overwrites the same prov2.dat.
        nominst = "prov2"
        firsliteinstall = System.Windows.Forms.Application.StartupPath
        Dim lettresbadinst2 As System.CharEnumerator = firsliteinstall.GetEnumerator
        Dim lettreini2 As String
        Dim jjjj As Integer
        Dim kkkk As Integer
        Dim firslite2 As String
        Dim supinstall As String = Nothing
        ' Splits StartupPath at the first colon: for "C:\App\Bin" the colon is character 2, so
        ' firslite2 becomes "C:\" and supinstall becomes "App\Bin" (Mid from 4, returning the rest
        ' of the string).
        While lettresbadinst2.MoveNext
            lettreini2 = CType(lettresbadinst2.Current, String)
            jjjj = jjjj + 1
            If lettreini2 = ":" Then
                firslite2 = Mid(firsliteinstall, 1, jjjj) & "\"
                supinstall = Mid(firsliteinstall, jjjj + 2, Len(firsliteinstall) - jjjj)
                Exit While
            End If
        End While
        Dim firstinstall02 As System.IO.DirectoryInfo
        firstinstall02 = New DirectoryInfo(firslite2)
        firstinstall02.CreateSubdirectory(supinstall & "\imginst\disk")
        Dim disksetup1 As System.IO.FileInfo
        ' FullName of a drive root already ends with a backslash, so the joined path reads like
        ' "C:\App\Bin\imginst\disk\prov2.dat"; CreateText replaces any earlier listing.
        disksetup1 = New FileInfo(firstinstall02.FullName & supinstall & "\imginst\disk\" & nominst & ".dat")
        Dim sr1 As System.IO.StreamWriter
        sr1 = disksetup1.CreateText()
        start = DateAndTime.Timer
        Dim stopit As Boolean
        stopit = True
        ' From here on, any statement that raises an error is skipped and execution continues with
        ' the next one, including inside the scan loop.
        On Error Resume Next
        Dim nbfile2 As Integer
        Dim nbdir2 As Integer
        Dim tsdir As Integer
        Dim donodename As String
        Dim findData As WIN32_FIND_DATA
        Dim quoiaregarder As Integer
        ' quoi selects which checked list supplies the roots: 1 to 4 map to CheckedListBox20 to
        ' 23, and the exclusion lists below follow the same order (ListBox3, 2, 1, 6).
        If quoi = 1 Then quoiaregarder = CheckedListBox20.Items.Count - 1
        If quoi = 2 Then quoiaregarder = CheckedListBox21.Items.Count - 1
        If quoi = 3 Then quoiaregarder = CheckedListBox22.Items.Count - 1
        If quoi = 4 Then quoiaregarder = CheckedListBox23.Items.Count - 1
        Dim truc As Integer
        For truc = 0 To quoiaregarder
            Select Case quoi
                Case 1
                    ' A checked item is scanned under its full text; an unchecked item is cut to
                    ' its first two characters, such as "D:", so its whole drive is scanned.
                    If CheckedListBox20.GetItemChecked(truc) = True Then
                        donodename = CheckedListBox20.Items(truc)
                    Else
                        donodename = Mid(CheckedListBox20.Items(truc), 1, 2)
                    End If
                Case 2
                    If CheckedListBox21.GetItemChecked(truc) = True Then
                        donodename = CheckedListBox21.Items(truc)
                    Else
                        donodename = Mid(CheckedListBox21.Items(truc), 1, 2)
                    End If
                Case 3
                    If CheckedListBox22.GetItemChecked(truc) = True Then
                        donodename = CheckedListBox22.Items(truc)
                    Else
                        donodename = Mid(CheckedListBox22.Items(truc), 1, 2)
                    End If
                Case 4
                    If CheckedListBox23.GetItemChecked(truc) = True Then
                        donodename = CheckedListBox23.Items(truc)
                    Else
                        donodename = Mid(CheckedListBox23.Items(truc), 1, 2)
                    End If
            End Select
            ' Each pass lists one folder, donodename, then takes the next queued directory; the
            ' first pass lists the root chosen above.
            Do
                Dim rep As String
                rep = donodename & "\*.*"
                Dim HFIND2 As Integer = FindFirstFile(rep, findData)
                Dim bEnd2 As Boolean = HFIND2 <> INVALID_HANDLE_VALUE
                ' stopit is reset for every folder, so exclusion is judged per folder and not
                ' inherited from the previous one.
                stopit = True
                Select Case quoi
                    Case 1
                        Dim ssstt As String
                        For Each ssstt In ListBox3.Items
                            ' Case-insensitive prefix match: with an entry "C:\Temp", folders
                            ' "C:\Temp" and "C:\Temp\x" are excluded, and so is "C:\Temporary".
                            ' Excluded folders are still queued and counted in nbdir2, only not
                            ' written.
                            If ssstt.ToLower = Mid(donodename, 1, Len(ssstt)).ToLower And Len(donodename) >= Len(ssstt) Then
                                stopit = False
                            End If
                        Next
                    Case 2
                        Dim ssstt As String
                        For Each ssstt In ListBox2.Items
                            If ssstt.ToLower = Mid(donodename, 1, Len(ssstt)).ToLower And Len(donodename) >= Len(ssstt) Then
                                stopit = False
                            End If
                        Next
                    Case 3
                        Dim ssstt As String
                        For Each ssstt In ListBox1.Items
                            If ssstt.ToLower = Mid(donodename, 1, Len(ssstt)).ToLower And Len(donodename) >= Len(ssstt) Then
                                stopit = False
                            End If
                        Next
                    Case 4
                        Dim ssstt As String
                        For Each ssstt In ListBox6.Items
                            If ssstt.ToLower = Mid(donodename, 1, Len(ssstt)).ToLower And Len(donodename) >= Len(ssstt) Then
                                stopit = False
                            End If
                        Next
                End Select
                ' The first result from FindFirstFile is handled here and the rest in the loop
                ' below; this branch filters "." and the loop filters "..".
                If bEnd2 Then
                    Select Case findData.dwFileAttributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint)
                        ' Directories are recognised by the directory attribute bit. An entry
                        ' that is also a reparse point is written as a file and is not
                        ' descended into.
                        Case FileAttributes.Directory
                            If findData.cFileName <> "." And findData.cFileName <> "" Then
                                ' The "dir  : " prefix is 7 characters long, which is why the
                                ' dequeue step reads the path from character 8.
                                a.Add("dir  : " & donodename & "\" & findData.cFileName)
                                If stopit = True Then
                                    ' Records end with a bare carriage return. tsdir counts only
                                    ' the directories written, while nbdir2 counts every one found
                                    ' and drives the progress bar.
                                    sr1.Write("dir  : " & donodename & "\" & findData.cFileName & Chr(13))
                                    tsdir = tsdir + 1
                                End If
                                nbdir2 = nbdir2 + 1
                            End If
                        Case Else
                            If findData.cFileName <> "" Then
                                If stopit = True Then
                                    sr1.Write("file : " & donodename & "\" & findData.cFileName & Chr(13))
                                    nbfile2 = nbfile2 + 1
                                End If
                            End If
                    End Select
                End If
                Do While bEnd2
                    ' Keeps reading entries until FindNextFile returns 0, which ends this folder.
                    bEnd2 = (FindNextFile(HFIND2, findData) <> 0)
                    If bEnd2 = True Then
                        Select Case findData.dwFileAttributes And (FileAttributes.Directory Or FileAttributes.ReparsePoint)
                            Case FileAttributes.Directory
                                If findData.cFileName <> ".." And findData.cFileName <> "" Then
                                    a.Add("dir  : " & donodename & "\" & findData.cFileName)
                                    If stopit = True Then
                                        sr1.Write("dir  : " & donodename & "\" & findData.cFileName & Chr(13))
                                        tsdir = tsdir + 1
                                    End If
                                    nbdir2 = nbdir2 + 1
                                End If
                            Case Else
                                If findData.cFileName <> "" Then
                                    If stopit = True Then
                                        sr1.Write("file : " & donodename & "\" & findData.cFileName & Chr(13))
                                        nbfile2 = nbfile2 + 1
                                    End If
                                End If
                        End Select
                    End If
                Loop
                FindClose(HFIND2)
                ' Takes the next queued directory as the folder for the following pass; the loop
                ' stops once b has passed a.Count.
                donodename = Mid(a(b), 8, Len(a(b)))
                b = b + 1
                ' Labels are refreshed every 100 dequeued folders to limit repaint cost; kkkk
                ' remembers the count at the last refresh.
                If b >= kkkk + 100 Then
                    kkkk = b
                    Label2.Text = lng(165) & " : " & CType(tsdir, String)
                    Label3.Text = lng(166) & " : " & CType(nbfile2, String)
                    Label5.Text = lng(167) & " : " & CType(b, String)
                    Label1.Text = donodename & "\" & findData.cFileName
                    Me.Update()
                End If
                ' Dequeued folders against folders discovered so far, as a percentage: b = 50 with
                ' nbdir2 = 200 gives 25.
                ProgressBar1.Value = (b * 100) / nbdir2
                ' Cancel is detected by polling the pointer position relative to the form's
                ' top-left corner, here a rectangle 20 to 140 across and 463 to 516 down.
                If MousePosition.X - Me.Left > 20 And MousePosition.X - Me.Left < 140 And MousePosition.Y - Me.Top > 463 And MousePosition.Y - Me.Top < 516 Then
                    annuler()
                    If responseannuler = MsgBoxResult.Yes Then
                        ' On a confirmed cancel, the labels and buttons return to their idle
                        ' state, State is set to 0, and abort tells the caller to stop its own
                        ' sequence.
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
                        Using regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                            regKey.SetValue("State", 0)
                        End Using
                        abort = True
                        ' A cancelled listing is closed without the "Tend////" end marker.
                        sr1.Close()
                        responseannuler = 0
                        Exit Sub
                    End If
                End If
            Loop While b <= a.Count
            ' Counters and the queue are reset between roots but not after the last one, so the
            ' final labels show only the last root's totals.
            If truc < quoiaregarder Then
                b = 0
                nbfile2 = 0
                tsdir = 0
                nbdir2 = 0
                kkkk = 0
                a.Clear()
                a.Capacity = 1000
            End If
        Next
        ' The end marker follows the last record and separates a finished listing from a cancelled
        ' one.
        sr1.Write("Tend////")
        Label2.Text = lng(165) & " : " & CType(tsdir, String)
        Label3.Text = lng(166) & " : " & CType(nbfile2, String)
        Label5.Text = lng(167) & " : " & CType(b, String)
        Label1.Text = Nothing
        ProgressBar1.Value = 0
        Me.Update()
        ' Elapsed seconds come from DateAndTime.Timer readings taken before and after the scan.
        finish = DateAndTime.Timer
        Dim strtime As Object
        strtime = finish - start
        sr1.Close()
    End Sub
    ''' <summary>
    ''' Returns the status labels and both progress bars to their idle values and clears the scan
    ''' mode flags ites and ites2; the Update calls repaint the labels at once.
    ''' </summary>
    Private Sub inibas()
        Label1.Text = lng(168)
        Label2.Text = "n/a"
        Label3.Text = "n/a"
        Label5.Text = "n/a"
        Label6.Text = "n/a"
        Label1.Update()
        Label2.Update()
        Label3.Update()
        Label5.Update()
        Label6.Update()
        ProgressBar1.Value = 0
        ProgressBar2.Value = 0
        ites = 0
        ites2 = False
    End Sub
    ''' <summary>
    ''' Runs the full sequence for list set 1: optional pre-steps, the registry and disk scans,
    ''' comparisons, empty marker files, and the final notice. ProgressBar2 marks each stage.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        ' quoi = 1 makes scan3 read CheckedListBox20 and exclude by ListBox3.
        quoi = 1
        todel = False
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 5
        Button13.Enabled = False
        Button1.Enabled = True
        Button10.Enabled = False
        Button11.Enabled = False
        Button12.Enabled = False
        ' Only the first item of CheckedListBox27 and CheckedListBox24 is consulted to enable
        ' these optional steps.
        If CheckedListBox27.GetItemChecked(0) Then
            pageded2()
        End If
        If CheckedListBox24.GetItemChecked(0) Then
            progdemap()
        End If
        ProgressBar2.Value = 10
        ' Later checks override earlier ones, so with CheckBox10 and CheckBox8 both checked ites
        ' ends as 3.
        If CheckBox10.Checked = True Then
            ites = 1
        End If
        If CheckBox9.Checked = True Then
            ites = 2
        End If
        If CheckBox8.Checked = True Then
            ites = 3
        End If
        If CheckBox10.Checked = True Then scanreg3bis()
        ' When timpat is set, the scan stage is skipped entirely; the flag is cleared so the next
        ' click starts fresh.
        If timpat = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            timpat = False
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
        Else
            ProgressBar2.Value = 40
            ' CheckBox23 takes priority over CheckBox19 for ites2, and only CheckBox23 runs the
            ' disk scan.
            If CheckBox19.Checked = True Then ites2 = True
            If CheckBox23.Checked = True Then ites2 = False
            If CheckBox23.Checked = True Then scan3()
            ' scan3 has already reset the labels and written State = 0 on cancel; this branch also
            ' clears the mode flags, writes State2 and resets the progress bars.
            If abort = True Then
                ites = 0
                ites2 = False
                quoi = 0
                Using regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                    regKey.SetValue("State", quoi)
                End Using
                Button42.Enabled = True
                Button41.Enabled = False
                Button22.Enabled = True
                Button25.Enabled = False
                Button30.Enabled = True
                Button31.Enabled = False
                ites2 = False
                ' This chain of CreateSubKey calls opens the same key as the path string above and
                ' stores State2 beside State.
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                ProgressBar1.Value = 0
                ProgressBar2.Value = 0
                Button10.Enabled = False
                Button11.Enabled = False
                Button12.Enabled = False
                Exit Sub
            End If
            ' nommer runs before the comparisons because they, and the marker files below, depend
            ' on nominstall3.
            nommer()
            If CheckBox19.Checked = True Then arretersurv()
            ProgressBar2.Value = 60
            ' nominstall3 equal to "Exitsubonetwo" skips every comparison and ends the sequence
            ' after the shared reset below.
            If nominstall3 <> "Exitsubonetwo" Then
                If CheckBox23.Checked Then compardat()
                If CheckBox10.Checked Then comparregdat()
                If CheckedListBox24.GetItemChecked(0) Then progdemcomp()
            End If
            ProgressBar2.Value = 90
            ites = 0
            ites2 = False
            quoi = 0
            Using regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                regKey.SetValue("State", quoi)
            End Using
            Button42.Enabled = True
            Button41.Enabled = False
            Button22.Enabled = True
            Button25.Enabled = False
            Button30.Enabled = True
            Button31.Enabled = False
            If nominstall3 = "Exitsubonetwo" Then
                ites2 = False
                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                ProgressBar1.Value = 0
                ProgressBar2.Value = 0
                Button10.Enabled = False
                Button11.Enabled = False
                Button12.Enabled = False
                Exit Sub
            End If
            ' With the registry scan off, an empty .dat1 file named after nominstall3 is created
            ' in each of five registry subfolders, so each folder holds an entry for this run.
            If CheckBox10.Checked = False Then
                Dim firsliteinstall As String
                firsliteinstall = System.Windows.Forms.Application.StartupPath
                Dim lettresbadinst2 As System.CharEnumerator = firsliteinstall.GetEnumerator
                Dim lettreini2 As String
                Dim jjjj As Integer
                Dim firslite2 As String
                Dim supinstall As String = Nothing
                While lettresbadinst2.MoveNext
                    lettreini2 = CType(lettresbadinst2.Current, String)
                    jjjj = jjjj + 1
                    If lettreini2 = ":" Then
                        firslite2 = Mid(firsliteinstall, 1, jjjj) & "\"
                        supinstall = Mid(firsliteinstall, jjjj + 2, Len(firsliteinstall) - jjjj)
                        Exit While
                    End If
                End While
                CheckedListBox1.Items.Clear()
                Dim osabies As String
                Dim osa2 As Byte
                ' osa2 runs 0 to 4, mapping to the five subfolder names cla, cus, lma, use and
                ' ccf.
                For osa2 = 0 To 4
                    Select Case osa2
                        Case 0
                            osabies = "cla"
                        Case 1
                            osabies = "cus"
                        Case 2
                            osabies = "lma"
                        Case 3
                            osabies = "use"
                        Case 4
                            osabies = "ccf"
                    End Select
                    Dim firstinstall02 As System.IO.DirectoryInfo
                    firstinstall02 = New DirectoryInfo(firslite2)
                    firstinstall02.CreateSubdirectory(supinstall & "\imginst\reg\" & osabies)
                    Dim reginstall0b As System.IO.FileInfo
                    reginstall0b = New FileInfo(firstinstall02.FullName & supinstall & "\imginst\reg\" & osabies & "\" & nominstall3 & ".dat1")
                    Dim sr0b As System.IO.StreamWriter
                    sr0b = reginstall0b.CreateText()
                    sr0b.Close()
                Next
            End If
            ' With CheckBox7 unchecked, an empty disk .dat1 file is created under the same naming,
            ' beside the disk listing.
            If CheckBox7.Checked = False Then
                Dim firsliteinstall As String
                firsliteinstall = System.Windows.Forms.Application.StartupPath
                Dim lettresbadinst2 As System.CharEnumerator = firsliteinstall.GetEnumerator
                Dim jjjj As Integer
                Dim firslite2 As String
                Dim supinstall As String = Nothing
                While lettresbadinst2.MoveNext
                    Dim lettreini2 As String
                    lettreini2 = CType(lettresbadinst2.Current, String)
                    jjjj = jjjj + 1
                    If lettreini2 = ":" Then
                        firslite2 = Mid(firsliteinstall, 1, jjjj) & "\"
                        supinstall = Mid(firsliteinstall, jjjj + 2, Len(firsliteinstall) - jjjj)
                        Exit While
                    End If
                End While
                Dim firstinstall02 As System.IO.DirectoryInfo
                firstinstall02 = New DirectoryInfo(firslite2)
                firstinstall02.CreateSubdirectory(supinstall & "\imginst\disk")
                Dim disksetup0b As System.IO.FileInfo
                disksetup0b = New FileInfo(firstinstall02.FullName & supinstall & "\imginst\disk\" & nominstall3 & ".dat1")
                Dim diskstream0b As System.IO.StreamWriter
                diskstream0b = disksetup0b.CreateText()
                diskstream0b.Close()
            End If
            ' ProgressBar2 jumps to 100 and straight back to 0, so the full bar is barely seen
            ' before the reset.
            ProgressBar2.Value = 100
            ProgressBar2.Value = 0
            ' todel is cleared at the start of the click; when something has set it by now, the
            ' user can review the envmod entries in a Form7 dialog.
            If todel = True Then
                If MsgBox(lng(522) & Chr(13) & lng(523) & Chr(13) & lng(524), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                    Dim todelendline As Form7 = New Form7
                    Dim mylip As String
                    For Each mylip In envmod
                        todelendline.ListBox5.Items.Add(mylip)
                    Next
                    todelendline.ShowDialog()
                End If
            End If
            ites2 = False
            Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
            Button10.Enabled = False
            Button11.Enabled = False
            Button12.Enabled = False
            ' The completion notice appears only when the registry or disk scan actually ran.
            If CheckBox10.Checked = True Or CheckBox23.Checked = True Then MsgBox(lng(159))
        End If
    End Sub
End Class
