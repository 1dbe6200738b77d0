' Fills Form1's result views from text files under the application's imginst folder, and runs the
' form's one-time setup on first activation. chargreg collects the key and val lines of five
' registry image files for one install name into CheckedListBox19. chargcer and chargmodif both
' read the same disk image file as five-line records and split them by the type code in the third
' line: ListView5 gets the non-M records and ListView6 gets the M records. Each loader shows only
' its own view, sets sortim and genrim, gets the install name from Form2's ListBox1, and calls
' compmq3 and stops when a file is missing, or calls inibas once loading is done. Form1_Activated
' uses the Run key value, the saved State2 flag and quoi to choose one tab control, reloads
' provred.dat, and starts surveiller or surveillerW.
Imports Microsoft.Win32
Imports System.IO
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Menus"

#Region "Checks"


#End Region

#Region "Clics Menus"

    ''' <summary>
    ''' Shows only CheckedListBox19 and fills it with the key and val entries of the chosen
    ''' install's five registry image files; sortim and genrim are set before Form2 is created.
    ''' </summary>
    Private Sub chargreg()
        Dim abndo As String
        abando = False
        CheckedListBox19.Visible = True
        ListView5.Visible = False : ListView6.Visible = False
        sortim = 1 : genrim = 4
        proginstall = New Form2
        ' Any result other than Cancel or OK shows the dialog again, so only those two results
        ' leave this loop.
        Do : proginstall.ShowDialog()
        Loop Until proginstall.DialogResult = DialogResult.Cancel Or proginstall.DialogResult = DialogResult.OK
        ' Cancel sets abando and returns before CheckedListBox19 is cleared, so the previous list
        ' stays on screen.
        If proginstall.DialogResult = DialogResult.Cancel Then
            abando = True
            Exit Sub
        Else
            If proginstall.DialogResult = DialogResult.OK Then
                ' The item selected in Form2's ListBox1 is the file name looked up in each of the
                ' five folders below.
                nominstall = proginstall.ListBox1.SelectedItem
            End If
        End If
        CheckedListBox19.Items.Clear()
        ' abc runs from 0 to 4, one pass per folder, in the order cla, cus, lma, use, ccf.
        Dim abc As Byte = 0
        Do
            Select Case abc
                Case 0 : abndo = "cla"
                Case 1 : abndo = "cus"
                Case 2 : abndo = "lma"
                Case 3 : abndo = "use"
                Case 4 : abndo = "ccf"
            End Select
            ' For example, with abc 2 and install name "x", the file read is <startup
            ' folder>\imginst\reg\lma\x.
            Dim filereg As String = Application.StartupPath & "\imginst\reg\" & abndo & "\" & nominstall
            Label81.Text = nominstall
            Dim dif As New System.IO.FileInfo(filereg)
            ' A missing file ends the whole load through compmq3 without calling inibas; entries
            ' already added from earlier folders stay in the list.
            If Not dif.Exists Then
                compmq3()
                Exit Sub
            End If
            Dim regestr As String
            Dim readertg2 As StreamReader = New StreamReader(filereg)
            Dim readertg As String
            readertg = readertg2.ReadToEnd()
            Dim readert() As String = readertg.Split(vbNewLine)
            Dim longfichreg As Integer = readert.GetUpperBound(0)
            ' Value is set to the line index before it is incremented, so it runs from 0 up to the
            ' upper bound and never passes Maximum.
            ProgressBar1.Maximum = readert.GetUpperBound(0)
            Dim valreg As Integer
            Dim valreg2 As Integer
            For Each regestr In readert
                If regestr <> "" And regestr <> "Tend////" Then
                    ' Only lines whose first three characters are "key" or "val" are listed; blank
                    ' lines and the "Tend////" marker are skipped.
                    If Mid(regestr, 1, 3) = "key" Or Mid(regestr, 1, 3) = "val" Then
                        CheckedListBox19.Items.Add(regestr)
                    End If
                End If
                ProgressBar1.Value = valreg
                valreg += 1
                ' The status label and list repaint only after every 51 lines: starting from
                ' valreg2 = 0, the first refresh comes when valreg reaches 51, then 102, and so
                ' on.
                If valreg > valreg2 + 50 Then
                    Label2.Text = lng(172) & " : " & valreg
                    Label2.Update()
                    valreg2 = valreg
                    CheckedListBox19.Update()
                End If
            Next
            ' Locals declared inside a loop body without an initializer keep their value between
            ' passes, so both counters are reset here; otherwise the next file's Value would start
            ' past its own Maximum.
            valreg = 0
            valreg2 = 0
            readertg2.Close()
            abc += 1
        Loop Until abc > 4
        ' inibas runs only after all five files have been read.
        inibas()
    End Sub

    ''' <summary>
    ''' Shows only ListView5 and lists each five-line record of the disk image file whose type code
    ''' is not M.
    ''' </summary>
    Private Sub chargcer()
        CheckedListBox19.Visible = False
        ListView5.Visible = True
        ListView6.Visible = False
        sortim = 2
        genrim = 4
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        Else
            ' nominstall changes only on OK; for any other result the name from the previous load
            ' is used in the path.
            If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
            ' This is the same imginst\disk file that chargmodif reads, so the two views split one
            ' file between them.
            Dim filereg As String = Application.StartupPath & "\imginst\disk\" & nominstall
            Dim dif As New System.IO.FileInfo(filereg)
            If Not dif.Exists Then
                compmq3()
                Exit Sub
            End If
            Dim regestr As String
            Dim readertg2 As StreamReader = New StreamReader(filereg)
            Dim readertg As String
            readertg = readertg2.ReadToEnd()
            Dim readert() As String = readertg.Split(vbNewLine)
            Dim longfichreg As Integer = readert.GetUpperBound(0)
            ProgressBar1.Maximum = readert.GetUpperBound(0)
            Dim valreg As Integer
            Dim valreg2 As Integer
            Dim cptreg As Short
            Dim strreg As String
            Dim itemlist(3) As String
            ListView5.Items.Clear()
            For Each regestr In readert
                ' Blank lines are skipped entirely: they neither advance the progress counter nor
                ' count as a record field.
                If regestr <> "" Then
                    ProgressBar1.Value = valreg
                    valreg += 1
                    ' cptreg is the position within the current record: field 0 is the row text,
                    ' and fields 1 to 4 go to itemlist(0) to itemlist(3).
                    If cptreg = 0 Then strreg = regestr
                    If cptreg > 0 Then itemlist(cptreg - 1) = regestr
                    cptreg += 1
                    ' For example, the lines "p", "a", "C", "b", "c" give row "p" with subitems
                    ' "a", lng(187), "b", "c". Trailing lines that do not make up a full record of
                    ' five are never added.
                    If cptreg = 5 Then
                        ' itemlist(1) is the type code. M records are left for chargmodif's view,
                        ' C, E and R become the labels lng(187), lng(188) and lng(189), and any
                        ' other code is shown as it is.
                        If itemlist(1) <> "M" Then
                            If itemlist(1) = "C" Then itemlist(1) = lng(187)
                            If itemlist(1) = "E" Then itemlist(1) = lng(188)
                            If itemlist(1) = "R" Then itemlist(1) = lng(189)
                            ListView5.Items.Add(strreg)
                            ListView5.Items(ListView5.Items.Count - 1).SubItems.AddRange(itemlist)
                        End If
                        ' The counter and fields are reset so the next non-blank line starts a new
                        ' record with no fields carried over.
                        cptreg = 0
                        Array.Clear(itemlist, 0, itemlist.Length)
                        strreg = ""
                    End If
                    ' Uses the same refresh every 51 lines as chargreg, but counts only non-blank
                    ' lines.
                    If valreg > valreg2 + 50 Then
                        Label2.Text = lng(172) & " : " & valreg
                        Label2.Update()
                        valreg2 = valreg
                        ListView5.Update()
                    End If
                End If
            Next
            readertg2.Close()
            inibas()
        End If
    End Sub

    ''' <summary>
    ''' Shows only ListView6 and lists the M-coded records of the same disk image file that chargcer
    ''' reads, using the same five-line record layout.
    ''' </summary>
    Private Sub chargmodif()
        CheckedListBox19.Visible = False
        ListView5.Visible = False
        ListView6.Visible = True
        sortim = 2
        genrim = 4
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then
            Exit Sub
        Else
            If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
            Dim filereg As String = Application.StartupPath & "\imginst\disk\" & nominstall
            Dim dif As New System.IO.FileInfo(filereg)
            If Not dif.Exists Then
                compmq3()
                Exit Sub
            End If
            Dim regestr As String
            Dim readertg2 As StreamReader = New StreamReader(filereg)
            Dim readertg As String
            readertg = readertg2.ReadToEnd()
            Dim readert() As String = readertg.Split(vbNewLine)
            Dim longfichreg As Integer = readert.GetUpperBound(0)
            ProgressBar1.Maximum = readert.GetUpperBound(0)
            Dim valreg As Integer
            Dim valreg2 As Integer
            Dim cptreg As Short
            Dim strreg As String
            Dim itemlist(3) As String
            ListView6.Items.Clear()
            For Each regestr In readert
                If regestr <> "" Then
                    ProgressBar1.Value = valreg
                    valreg += 1
                    If cptreg = 0 Then strreg = regestr
                    If cptreg > 0 Then itemlist(cptreg - 1) = regestr
                    cptreg += 1
                    If cptreg = 5 Then
                        ' Only M records are kept, with the code replaced by lng(185); all other
                        ' codes are dropped because they belong to ListView5.
                        If itemlist(1) = "M" Then
                            itemlist(1) = lng(185)
                            ListView6.Items.Add(strreg)
                            ListView6.Items(ListView6.Items.Count - 1).SubItems.AddRange(itemlist)
                        End If
                        cptreg = 0
                        Array.Clear(itemlist, 0, itemlist.Length)
                        strreg = ""
                    End If
                    If valreg > valreg2 + 50 Then
                        Label2.Text = lng(172) & " : " & valreg
                        Label2.Update()
                        valreg2 = valreg
                        ListView6.Update()
                    End If
                End If
            Next
            readertg2.Close()
            inibas()
        End If
    End Sub
#End Region

#End Region

#Region "public"


    ''' <summary>
    ''' The setup runs only while firstone is 1 and clears firstone at the end, so later activations
    ''' skip it.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If firstone = 1 Then
            ' The Run key is opened read-only. A missing "HD Observer" value compares equal to ""
            ' and counts as not starting with Windows. CheckBox2 keeps the user's saved choice.
            If Not Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValue("HD Observer") = "" Then
                ' When quoi is 0 the form is only shown; values 1 to 4 also pick the tab control
                ' to restore.
                If quoi = 0 Then
                    Show()
                Else
                    Show()
                    ' CreateSubKey opens the per-user settings key, creating it if it is missing;
                    ' the tab restore runs only when the stored State2 value equals True.
                    If Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").GetValue("State2") = True Then
                        If quoi = 1 Then
                            ' Each branch hides the other tab controls, always including
                            ' TabControl4 and TabControl5, then shows its own tab control with a
                            ' fixed page selected.
                            TabControl2.Hide() : TabControl3.Hide() : TabControl4.Hide() : TabControl5.Hide() : TabControl6.Hide()
                            TabControl1.Show()
                            TabControl1.SelectedTab = TabPage1
                            ProgressBar2.Value = 60
                            ' CheckBox19 controls both the reload of provred.dat and the call to
                            ' surveiller.
                            If CheckBox19.Checked Then
                                ites2 = True
                                Dim filereg As String = Application.StartupPath & "\imginst\disk\provred.dat"
                                ' Any read failure is swallowed. Because ListBox5 is cleared only
                                ' after the reader opens, a missing file leaves the old items in
                                ' place.
                                Try
                                    Dim readertg2 As StreamReader = New StreamReader(filereg)
                                    Dim readertg As String
                                    readertg = readertg2.ReadToEnd()
                                    Dim readert() As String = readertg.Split(vbNewLine)
                                    readertg = ""
                                    ListBox5.Items.Clear()
                                    For Each readertg In readert
                                        ' Every line except the "Tend////" marker is copied,
                                        ' including blank ones.
                                        If readertg <> "Tend////" Then
                                            ListBox5.Items.Add(readertg)
                                        End If
                                    Next
                                    readertg2.Close()
                                Catch ex As Exception
                                End Try
                            End If
                            ' ites2 is True only when the checkbox was checked, so State2 is
                            ' written back as True only in that case.
                            If ites2 = True Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                            If CheckBox19.Checked Then surveiller()
                            ProgressBar2.Value = 100
                            ' ites and ites2 are cleared after each branch, and ProgressBar2 goes
                            ' back to 0.
                            ites = 0
                            ites2 = False
                            ProgressBar2.Value = 0
                        End If
                        ' Follows the same steps as quoi 1, but uses TabControl2 with TabPage4 and
                        ' CheckBox18.
                        If quoi = 2 Then
                            TabControl6.Hide() : TabControl1.Hide() : TabControl4.Hide() : TabControl5.Hide() : TabControl3.Hide()
                            TabControl2.Show()
                            TabControl2.SelectedTab = TabPage4
                            ProgressBar2.Value = 55
                            If CheckBox18.Checked Then
                                ites2 = True
                                Dim filereg As String = Application.StartupPath & "\imginst\disk\provred.dat"
                                Try
                                    Dim readertg2 As StreamReader = New StreamReader(filereg)
                                    Dim readertg As String
                                    readertg = readertg2.ReadToEnd()
                                    Dim readert() As String = readertg.Split(vbNewLine)
                                    readertg = ""
                                    ListBox5.Items.Clear()
                                    For Each readertg In readert
                                        If readertg <> "Tend////" Then
                                            ListBox5.Items.Add(readertg)
                                        End If
                                    Next
                                    readertg2.Close()
                                Catch ex As Exception
                                End Try
                            End If
                            If ites2 = True Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                            If CheckBox18.Checked Then surveiller()
                            ProgressBar2.Value = 90
                            ites = 0
                            ites2 = False
                            ProgressBar2.Value = 100
                            ProgressBar2.Value = 0
                        End If
                        ' Follows the same steps as quoi 1, but uses TabControl3 with TabPage6 and
                        ' CheckBox17.
                        If quoi = 3 Then
                            TabControl2.Hide() : TabControl1.Hide() : TabControl4.Hide() : TabControl5.Hide() : TabControl6.Hide()
                            TabControl3.Show()
                            TabControl3.SelectedTab = TabPage6
                            ProgressBar2.Value = 50
                            If CheckBox17.Checked Then
                                ites2 = True
                                Dim filereg As String = Application.StartupPath & "\imginst\disk\provred.dat"
                                Try
                                    Dim readertg2 As StreamReader = New StreamReader(filereg)
                                    Dim readertg As String
                                    readertg = readertg2.ReadToEnd()
                                    Dim readert() As String = readertg.Split(vbNewLine)
                                    readertg = ""
                                    ListBox5.Items.Clear()
                                    For Each readertg In readert
                                        If readertg <> "Tend////" Then
                                            ListBox5.Items.Add(readertg)
                                        End If
                                    Next
                                    readertg2.Close()
                                Catch ex As Exception
                                End Try
                            End If
                            If ites2 = True Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                            If CheckBox17.Checked Then surveiller()
                            ProgressBar2.Value = 90
                            ites = 0
                            ites2 = False
                            ProgressBar2.Value = 100
                            ProgressBar2.Value = 0
                        End If
                        If quoi = 4 Then
                            TabControl2.Hide() : TabControl1.Hide() : TabControl4.Hide() : TabControl5.Hide() : TabControl3.Hide()
                            TabControl6.Show()
                            TabControl6.SelectedTab = TabPage18
                            ProgressBar2.Value = 55
                            ' For quoi 4, provred.dat is read as five-line records into ListView4
                            ' instead of line by line into ListBox5.
                            If CheckBox36.Checked Then
                                ites2 = True
                                Dim filereg As String = Application.StartupPath & "\imginst\disk\provred.dat"
                                Try
                                    Dim readertg2 As StreamReader = New StreamReader(filereg)
                                    Dim readertg As String = readertg2.ReadToEnd()
                                    Dim readert() As String = readertg.Split(vbNewLine)
                                    Dim cpt As Short : Dim cptstr As String
                                    readertg = ""
                                    Dim itemlist(3) As String
                                    ListView4.Items.Clear()
                                    ' Unlike chargcer, blank lines are counted here as record
                                    ' fields.
                                    For Each itm As String In readert
                                        If cpt = 0 Then cptstr = itm
                                        If cpt > 0 Then itemlist(cpt - 1) = itm
                                        ' Field 0 is the row text and fields 1 to 4 fill itemlist.
                                        ' At the fifth field the row is added and cpt is set to
                                        ' -1, so the increment below starts the next record at 0.
                                        If cpt > 3 Then
                                            ListView4.Items.Add(cptstr)
                                            Dim test As String = itemlist(1)
                                            Dim libel As String
                                            ' For example, the lines "a", "b", "C", "d", "e" give
                                            ' row "a" with subitems "b", lng(187), "d", "e".
                                            Select Case test
                                                Case "M" : libel = lng(185)
                                                Case "C" : libel = lng(187)
                                                Case "E" : libel = lng(188)
                                                Case "R" : libel = lng(189)
                                            End Select
                                            itemlist(1) = libel
                                            ListView4.Items(ListView4.Items.Count - 1).SubItems.AddRange(itemlist)
                                            cpt = -1
                                        End If
                                        cpt += 1
                                    Next
                                    readertg2.Close()
                                Catch ex As Exception
                                End Try
                            End If
                            If ites2 = True Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("State2", ites2)
                            ' surveillerW is called whether or not CheckBox36 is checked, unlike
                            ' the monitoring calls in the other branches.
                            surveillerW()
                            ProgressBar2.Value = 100
                            ites = 0
                            ites2 = False
                            ProgressBar2.Value = 0
                        End If
                    End If
                End If
            Else
                ' With no Run value, this handler does not show the form and only unchecks
                ' CheckBox2.
                CheckBox2.Checked = False
            End If
            Dim count As Object
            ' Opacity goes from 0.90 to 1.00 in eleven steps of 0.01, which leaves the form fully
            ' opaque.
            For count = 90 To 100
                Me.Opacity = count / 100
            Next
            firstone = 0
            ' When permno is True, the form closes right after this one-time setup.
            If permno = True Then Close()
        End If

    End Sub
#End Region

End Class
