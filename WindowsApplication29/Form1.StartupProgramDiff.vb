' Records two lists of startup entries to text files and compares two such recordings to find the
' entries that appeared between them. ListView7 is paired with the machine-wide Run registry key
' and ListView8 with the per-user Run key. progdemav saves both lists under the prefix prov1 and
' progdemap under prov2, each after calling progdemref. progdemcomp then reads the four files and
' shows a Form6 dialog for each name found only in the prov2 file; depending on the shared shdb1
' value, it checks the list item or deletes the matching Run value. The remaining handlers delete
' or mark selected entries and switch tabs for menu items.
Imports Microsoft.Win32
Imports System.IO


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes the prov1 snapshot. It must run before progdemap and progdemcomp, which read the
    ''' files it creates, and it shares the nominst field with progdemap.
    ''' </summary>
    Private Sub progdemav()

        progdemref()

        nominst = "prov1"
        Dim emplacement As String
        Dim nomale As String
        Dim arrivale As String
        Dim chemin As String
        Dim pos As Integer
        nomale = Application.StartupPath
        ' Finds the first colon in the startup path, with pos as its 1-based index. For
        ' "C:\Apps\Tool", pos is 2, chemin becomes "C:\" and arrivale becomes Mid(path, 4, 10),
        ' which is "Apps\Tool" because Mid stops at the end of the string. Only a path that
        ' contains a drive colon sets chemin.
        For Each letter As Char In nomale
            emplacement = CType(letter, String)
            pos = pos + 1
            If emplacement = ":" Then chemin = Mid(nomale, 1, pos) & "\" : arrivale = Mid(nomale, pos + 2, Len(nomale) - pos) : Exit For
        Next
        ' DirectoryInfo("C:\").FullName keeps its trailing backslash, so FullName & arrivale
        ' rebuilds the startup folder. The file ends up at "<startup
        ' folder>\imginst\progdem\prov1All.dat", the same place progdemcomp reads from.
        Dim dossierprogdem As New DirectoryInfo(chemin)
        dossierprogdem.CreateSubdirectory(arrivale & "\imginst\progdem")
        Dim FichierListerAll As FileInfo = New FileInfo(dossierprogdem.FullName & arrivale & "\imginst\progdem\" & nominst & "All.dat")
        Dim swListerAll As StreamWriter
        ' CreateText overwrites any earlier snapshot. Each name is followed by a lone carriage
        ' return, so three items give "A\rB\rC\r". Splitting that text later yields four elements,
        ' the last of them empty.
        swListerAll = FichierListerAll.CreateText()
        For Each item As ListViewItem In ListView7.Items
            swListerAll.Write(item.Text & CChar(vbCr))
        Next item
        swListerAll.Close()

        ' The same folder is created again, which does nothing when it already exists, and the
        ' per-user list is written to prov1Me.dat.
        Dim dossierprogdem2 As New DirectoryInfo(chemin)
        dossierprogdem2.CreateSubdirectory(arrivale & "\imginst\progdem")
        Dim FichierListerMe As FileInfo = New FileInfo(dossierprogdem2.FullName & arrivale & "\imginst\progdem\" & nominst & "Me.dat")
        Dim swListerMe As StreamWriter
        swListerMe = FichierListerMe.CreateText()
        For Each item As ListViewItem In ListView8.Items
            swListerMe.Write(item.Text & CChar(vbCr))
        Next item
        swListerMe.Close()

        inibas()

    End Sub
    ''' <summary>
    ''' Identical to progdemav except that it uses the prov2 prefix. The files it writes are the
    ''' second side of the comparison in progdemcomp.
    ''' </summary>
    Private Sub progdemap()

        progdemref()

        nominst = "prov2"
        Dim emplacement As String
        Dim nomale As String
        Dim arrivale As String
        Dim chemin As String
        Dim pos As Integer
        nomale = Application.StartupPath
        For Each letter As Char In nomale
            emplacement = CType(letter, String)
            pos = pos + 1
            If emplacement = ":" Then chemin = Mid(nomale, 1, pos) & "\" : arrivale = Mid(nomale, pos + 2, Len(nomale) - pos) : Exit For
        Next
        Dim dossierprogdem As New DirectoryInfo(chemin)
        dossierprogdem.CreateSubdirectory(arrivale & "\imginst\progdem")
        Dim FichierListerAll As FileInfo = New FileInfo(dossierprogdem.FullName & arrivale & "\imginst\progdem\" & nominst & "All.dat")
        Dim swListerAll As StreamWriter
        swListerAll = FichierListerAll.CreateText()
        For Each item As ListViewItem In ListView7.Items
            swListerAll.Write(item.Text & CChar(vbCr))
        Next item
        swListerAll.Close()

        Dim dossierprogdem2 As New DirectoryInfo(chemin)
        dossierprogdem2.CreateSubdirectory(arrivale & "\imginst\progdem")
        Dim FichierListerMe As FileInfo = New FileInfo(dossierprogdem2.FullName & arrivale & "\imginst\progdem\" & nominst & "Me.dat")
        Dim swListerMe As StreamWriter
        swListerMe = FichierListerMe.CreateText()
        For Each item As ListViewItem In ListView8.Items
            swListerMe.Write(item.Text & CChar(vbCr))
        Next item
        swListerMe.Close()

        inibas()

    End Sub
    ''' <summary>
    ''' Runs two passes with the same logic, first over the All files and then over the Me files.
    ''' Each pass collects every name in the prov2 file that has no exact, case-sensitive match in
    ''' the prov1 file. Only when both pairs of files exist does it show the dialogs and refresh the
    ''' lists; if either pair is missing, compmq3 runs instead.
    ''' </summary>
    Private Sub progdemcomp()

        Dim av1 As Integer
        Dim av2 As Integer
        Dim fich1 As FileInfo
        Dim fich2 As FileInfo
        Dim fichme As FileInfo
        Dim fich2me As FileInfo
        Dim compt1 As Integer
        Dim compt2 As Integer
        Dim compt3 As Integer
        Dim compt4 As Integer
        Dim b1 As Boolean = False
        nominstall = "prov1All.dat"
        nominstall2 = "prov2All.dat"
        Dim fichietat As String = Application.StartupPath & "\imginst\progdem\" & nominstall
        Dim fichietat2 As String = Application.StartupPath & "\imginst\progdem\" & nominstall2
        fich1 = New FileInfo(fichietat)
        fich2 = New FileInfo(fichietat2)

        Dim b2 As Boolean

        Dim i As Integer
        Dim i2 As Integer
        Dim notseenav As ArrayList
        Dim seenav As ArrayList
        Dim fichierlecteur As StreamReader
        Dim fichierlecteur2 As StreamReader
        Dim fichierlecteurme As StreamReader
        Dim fichierlecteur2me As StreamReader
        Dim listeallpr1 As String
        Dim logiciel() As String
        Dim logicielme() As String
        Dim maxall As Integer
        Dim maxallme As Integer
        Dim tlog As String
        Dim logiciel2() As String
        Dim logiciel2me() As String
        Dim tlogme As String
        Dim listeallpr1me As String
        Dim chemin As String
        Dim erreur8 As String
        If fich1.Exists And fich2.Exists Then

            fichierlecteur = New StreamReader(fichietat)
            fichierlecteur2 = New StreamReader(fichietat2)
            listeallpr1 = fichierlecteur.ReadToEnd
            tlog = fichierlecteur2.ReadToEnd
            ' Both files end with a carriage return, so both arrays end with an empty element.
            ' These empty elements match each other and are never reported. An empty list produces
            ' an empty file, which Split turns into a single empty string.
            logiciel = listeallpr1.Split(CChar(vbCr))
            logiciel2 = tlog.Split(CChar(vbCr))
            fichierlecteur.Close()
            fichierlecteur2.Close()
            av1 = 0
            notseenav = New ArrayList
            notseenav.Clear()

            maxall = logiciel.GetUpperBound(0)
            ' The maximum is the upper bound of the array, one less than its length. Because
            ' compt3 starts at 0 and rises by one per element, the progress value goes from 0 up
            ' to exactly Maximum. For example, three entries give four elements, a maximum of 3
            ' and the values 0 to 3.
            ProgressBar1.Maximum = logiciel2.GetUpperBound(0)

            For Each lg As String In logiciel2
                b1 = False

                ' This is a linear search, so the pass costs up to the product of the two list
                ' lengths.
                For i = 0 To maxall
                    If lg = logiciel(i) Then

                        b1 = True
                        Exit For
                    End If
                    compt1 = compt1 + 1
                Next

                If b1 Then
                    compt1 = 0
                    av1 = av1 + 1
                Else
                    notseenav.Add(lg)

                    b1 = False
                End If


                ProgressBar1.Value = compt3
                Me.Update()

                compt3 = compt3 + 1


                ' Me.Update repaints the form but does not process input, so the loop checks for
                ' cancellation itself. Each iteration it tests whether the cursor, measured from
                ' the form's top-left corner, lies in the area from 21 to 139 across and from 464
                ' to 515 down. The cancel prompt is therefore triggered by hovering over that
                ' area, not by clicking it.
                If MousePosition.X - Left > 20 And MousePosition.X - Left < 140 And MousePosition.Y - Top > 463 And MousePosition.Y - Top < 516 Then

                    annuler()

                    If responseannuler = vbYes Then
                        inibas()
                        Exit Sub
                    End If

                End If


            Next


            ' The second pass repeats the first with the per-user files. It only runs when the
            ' first pass was not cancelled.
            b2 = False
            nominstall = "prov1Me.dat"
            nominstall2 = "prov2Me.dat"
            Dim fichietatme As String = Application.StartupPath & "\imginst\progdem\" & nominstall
            Dim fichietat2me As String = Application.StartupPath & "\imginst\progdem\" & nominstall2
            fichme = New FileInfo(fichietatme)
            fich2me = New FileInfo(fichietat2me)
            If fichme.Exists And fich2me.Exists Then

                fichierlecteurme = New StreamReader(fichietatme)
                fichierlecteur2me = New StreamReader(fichietat2me)

                listeallpr1me = fichierlecteurme.ReadToEnd
                tlogme = fichierlecteur2me.ReadToEnd

                logicielme = listeallpr1me.Split(CChar(vbCr))

                logiciel2me = tlogme.Split(CChar(vbCr))

                fichierlecteurme.Close()

                fichierlecteur2me.Close()
                av2 = 0
                seenav = New ArrayList

                seenav.Clear()

                maxallme = logicielme.GetUpperBound(0)
                ProgressBar1.Maximum = logiciel2me.GetUpperBound(0)

                For Each lg As String In logiciel2me
                    b2 = False


                    For i2 = 0 To maxallme

                        If lg = logicielme(i2) Then

                            b2 = True
                            Exit For
                        End If
                        compt2 = compt2 + 1
                    Next

                    If b2 Then
                        compt2 = 0
                        av2 = av2 + 1
                    Else
                        seenav.Add(lg)

                        b2 = False
                    End If

                    ProgressBar1.Value = compt4
                    Me.Update()


                    compt4 = compt4 + 1


                    If MousePosition.X - Left > 20 And MousePosition.X - Left < 140 And MousePosition.Y - Top > 463 And MousePosition.Y - Top < 516 Then

                        annuler()

                        If responseannuler = vbYes Then
                            inibas()
                            Exit Sub
                        End If

                    End If


                Next


                ' inibas runs before any dialog appears, so the form is restored while the user is
                ' deciding.
                inibas()


                shdb1 = 0

                ' Each new machine-wide entry gets a modal Form6 dialog. After the dialog closes,
                ' shdb1 decides the action: 1 checks the matching ListView7 item, 2 deletes the
                ' Run value of that name, and any other value does nothing.
                For Each t As String In notseenav

                    Dim f6 As New Form6

                    f6.Label1.Text = lng(221)
                    f6.TextBox1.Text = lng(222)


                    ' If several items share the name, the last one supplies the path shown in the
                    ' dialog. If none matches, chemin keeps its earlier value.
                    For Each l As ListViewItem In ListView7.Items
                        If l.Text = t Then chemin = l.SubItems.Item(1).Text
                    Next

                    f6.TextBox2.Text = lng(140) & " : " & t
                    f6.TextBox3.Text = lng(223) & " : " & chemin
                    f6.TextBox4.Text = lng(202)
                    f6.TextBox5.Text = lng(224)
                    f6.TextBox6.Text = lng(225)
                    f6.TextBox7.Text = lng(226)
                    f6.TextBox8.Text = lng(227)
                    f6.Button1.Text = lng(205)
                    f6.Button10.Text = lng(228)
                    f6.Button13.Text = lng(229)

                    f6.ShowDialog()


                    If shdb1 > 0 Then


                        If shdb1 = 1 Then
                            For Each l As ListViewItem In ListView7.Items

                                If l.Text = t Then l.Checked = True

                            Next

                        Else
                            If shdb1 = 2 Then

                                For Each l As ListViewItem In ListView7.Items

                                    ' Each CreateSubKey call opens the key, or creates it if
                                    ' missing, with write access, which DeleteValue needs. This
                                    ' call is not inside a Try block.
                                    If l.Text = t Then Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").DeleteValue(l.Text)
                                Next
                            End If
                        End If
                    End If
                Next

                shdb1 = 0

                ' Same handling for new per-user entries, using ListView8 and the current user's
                ' Run key.
                For Each t As String In seenav
                    Dim f6 As New Form6
                    f6.Label1.Text = lng(221)
                    f6.TextBox1.Text = lng(222)
                    For Each l As ListViewItem In ListView8.Items
                        If l.Text = t Then
                            erreur8 = l.SubItems.Item(1).Text
                        End If
                    Next

                    f6.TextBox2.Text = lng(140) & " : " & t
                    f6.TextBox3.Text = lng(223) & " : " & erreur8
                    f6.TextBox4.Text = lng(202)
                    f6.TextBox5.Text = lng(224)
                    f6.TextBox6.Text = lng(225)
                    f6.TextBox7.Text = lng(226)
                    f6.TextBox8.Text = lng(227)
                    f6.Button1.Text = lng(205)
                    f6.Button10.Text = lng(228)
                    f6.Button13.Text = lng(229)

                    f6.ShowDialog()

                    If shdb1 > 0 Then


                        If shdb1 = 1 Then
                            For Each l As ListViewItem In ListView8.Items

                                If l.Text = t Then l.Checked = True

                            Next

                        Else
                            If shdb1 = 2 Then

                                For Each l As ListViewItem In ListView8.Items

                                    If l.Text = t Then Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").DeleteValue(l.Text)


                                Next
                            End If
                        End If
                    End If


                Next
                ' Reloads the lists so that they reflect any Run values deleted above.
                progdemref()
            Else
                compmq3()
            End If

        Else
            compmq3()
        End If


    End Sub
    ''' <summary>
    ''' Deletes the Run values for the selected items of whichever list is visible: ListView7 uses
    ''' the machine-wide key and ListView8 the current user's key. An empty selection or a Cancel
    ''' answer leaves the method early, so Button119 is not clicked in those cases.
    ''' </summary>
    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        If ListView7.Visible Then
            Dim nomlog2 As Object

            If ListView7.SelectedItems.Count = 0 Then

                MsgBox(lng(230) & vbCr & lng(231))

                Exit Sub
            End If

            If MsgBox(lng(232) & vbCr & lng(233) & vbCr & lng(234), vbOKCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            Else


                For Each nomlog As ListViewItem In ListView7.SelectedItems

                    ' The item is unchecked before the delete is attempted. Any failure is
                    ' swallowed, such as a value that is already gone or a key that cannot be
                    ' written, so the rest of the selection is still processed.
                    nomlog.Checked = False
                    nomlog2 = nomlog.Text

                Try
                    Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").DeleteValue(CStr(nomlog2))

                Catch ex As Exception

                End Try
                Next

            End If
        End If

        ' This check is separate from the one above, so if both lists are visible the user is
        ' asked twice.
        If ListView8.Visible Then
            Dim nomlog2 As Object

            If ListView8.SelectedItems.Count = 0 Then

                MsgBox(lng(230) & vbCr & lng(231))

                Exit Sub
            End If

            If MsgBox(lng(232) & vbCr & lng(233) & vbCr & lng(234), vbOKCancel) = MsgBoxResult.Cancel Then
                Exit Sub
            Else


                For Each nomlog As ListViewItem In ListView8.SelectedItems

                    nomlog.Checked = False
                    nomlog2 = nomlog.Text

                Try
                    Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").DeleteValue(CStr(nomlog2))

                Catch ex As Exception

                End Try
                Next

            End If
        End If
        ' Runs only after both blocks have finished without an early exit.
        Button119.PerformClick()


    End Sub
    ''' <summary>
    ''' estim runs on every repaint of the tab, not just when the tab is first shown.
    ''' </summary>
    Private Sub TabPage14_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage14.Paint


        estim()


    End Sub
    Private Sub MenuItem4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click


        ' frm3op stops this handler from opening a second Form3. The form is shown without
        ' blocking, so any follow-up work happens in the Closed handler below.
        If frm3op Then Exit Sub
        Dim f3 As New Form3
        ' Its "Mise à jour" leads to the update page, as from Button48 (apropxx), and fth ends with it.
        AddHandler f3.Closed, Sub()
                                  ' fth is cleared after every close, so the jump to TabPage9
                                  ' happens at most once for each time it was requested.
                                  If fth Then Me.Show() : Me.Activate() : Button5.PerformClick() : TabControl4.SelectedTab = TabPage9
                                  fth = False
                              End Sub
        f3.Show()


    End Sub
    Private Sub MenuItem5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        ' Starts Internet Explorer from its fixed install path with a start page. Shell fails if
        ' the browser is not at that path.
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE www.bluewin.ch", vbNormalFocus)

    End Sub
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        ' This and the following menu handlers all reuse Button6's click handler and then pick one
        ' page of TabControl5; only the target page differs.
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage10
    End Sub
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage14
    End Sub
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage11
    End Sub
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage12
    End Sub
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage13
    End Sub
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage15
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Closes the main form, which ends the application.
        Close()
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click


        ' quoi selects which section is active, and this menu item does nothing once any section
        ' is selected. Otherwise it opens the browser and then moves to TabPage6 and clicks
        ' Button30.
        If quoi > 0 Then Exit Sub
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE www.bluewin.ch", vbNormalFocus)
        Button2.PerformClick()
        TabControl3.SelectedTab = TabPage6
        Button30.PerformClick()

    End Sub
    ''' <summary>
    ''' Each value of quoi from 1 to 4 opens its section, selects its tab and clicks that section's
    ''' button. A value of 0 shows a message, and any other value does nothing. Only SEHException is
    ''' caught here.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        Try
            If quoi = 0 Then MsgBox(lng(239))
            If quoi = 1 Then
                Button4.PerformClick()
                TabControl1.SelectedTab = TabPage1
                Button13.PerformClick()

            End If
            If quoi = 2 Then
                Button3.PerformClick()
                TabControl2.SelectedTab = TabPage4
                Button25.PerformClick()

            End If

            If quoi = 3 Then
                Button2.PerformClick()
                TabControl3.SelectedTab = TabPage6
                Button31.PerformClick()

            End If
            If quoi = 4 Then
                Button8.PerformClick()
                TabControl6.SelectedTab = TabPage18
                Button41.PerformClick()

            End If
        Catch ex As System.Runtime.InteropServices.SEHException
            MsgBox(ex.Message)

        End Try

    End Sub
    Private Sub TreeView2_BeforeExpand(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView2.BeforeExpand

        Try

            ' Children are cleared before AjouteDossiersFichiers refills them, so expanding a node
            ' again does not add duplicate nodes. Errors are shown with their full stack trace.
            e.Node.Nodes.Clear()
            AjouteDossiersFichiers(e.Node)

        Catch ex As Exception
            MessageBox.Show(ex.ToString, Me.Text)


        End Try

    End Sub
    ''' <summary>
    ''' Removes the selected rows from every visible list among ListView1, 19, 20 and 21. This only
    ''' changes the lists on screen; nothing is written to the registry or to disk.
    ''' </summary>
    Private Sub Button120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button120.Click

        If ListView1.Visible Then
            Dim previtem As ListViewItem
            For Each previtem In ListView1.SelectedItems
                ListView1.Items.Remove(previtem)

            Next
        End If


        If ListView19.Visible Then
            Dim previtem As ListViewItem
            For Each previtem In ListView19.SelectedItems
                ListView19.Items.Remove(previtem)

            Next
        End If
        If ListView20.Visible Then
            Dim previtem As ListViewItem
            For Each previtem In ListView20.SelectedItems
                ListView20.Items.Remove(previtem)

            Next
        End If
        If ListView21.Visible Then
            Dim previtem As ListViewItem
            For Each previtem In ListView21.SelectedItems
                ListView21.Items.Remove(previtem)

            Next
        End If

    End Sub
    ''' <summary>
    ''' All of the work is done by placerint.
    ''' </summary>
    Private Sub Button121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button121.Click

        placerint()

    End Sub
    ''' <summary>
    ''' For each visible list among ListView1, 19, 20 and 21, sets the status column (index 3) of
    ''' every selected row to lng(176). Rows whose column 2 equals lng(519) get lng(177) instead,
    ''' and a message is shown once for each such row. An empty selection in any visible list shows
    ''' lng(526) and stops, so later lists are not processed.
    ''' </summary>
    Private Sub Button123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button123.Click
        Dim i As Integer
        If ListView1.Visible Then
            If ListView1.SelectedIndices.Count = 0 Then

                MsgBox(lng(526))

                Exit Sub


            End If
            For Each i In ListView1.SelectedIndices

                ' Rows must have at least four columns, because indices 2 and 3 are accessed
                ' without a check.
                ListView1.Items.Item(i).SubItems(3).Text = lng(176)
                If ListView1.Items.Item(i).SubItems(2).Text = lng(519) Then ListView1.Items.Item(i).SubItems(3).Text = lng(177) : MsgBox(lng(525))
            Next

        End If
        If ListView19.Visible Then
            If ListView19.SelectedIndices.Count = 0 Then

                MsgBox(lng(526))

                Exit Sub


            End If
            For Each i In ListView19.SelectedIndices

                ListView19.Items.Item(i).SubItems(3).Text = lng(176)
                If ListView19.Items.Item(i).SubItems(2).Text = lng(519) Then ListView19.Items.Item(i).SubItems(3).Text = lng(177) : MsgBox(lng(525))
            Next

        End If


        If ListView20.Visible Then
            If ListView20.SelectedIndices.Count = 0 Then

                MsgBox(lng(526))

                Exit Sub


            End If
            For Each i In ListView20.SelectedIndices

                ListView20.Items.Item(i).SubItems(3).Text = lng(176)
                If ListView20.Items.Item(i).SubItems(2).Text = lng(519) Then ListView20.Items.Item(i).SubItems(3).Text = lng(177) : MsgBox(lng(525))
            Next

        End If
        If ListView21.Visible Then
            If ListView21.SelectedIndices.Count = 0 Then

                MsgBox(lng(526))

                Exit Sub


            End If
            For Each i In ListView21.SelectedIndices

                ListView21.Items.Item(i).SubItems(3).Text = lng(176)
                If ListView21.Items.Item(i).SubItems(2).Text = lng(519) Then ListView21.Items.Item(i).SubItems(3).Text = lng(177) : MsgBox(lng(525))
            Next

        End If


    End Sub
End Class
