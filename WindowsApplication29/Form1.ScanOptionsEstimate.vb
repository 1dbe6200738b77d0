' The form lets the user tick or clear a fixed group of twenty option boxes, opens Form3 modally
' behind a fade, and loads line-split text files chosen in a Form2 dialog into checked list boxes.
' It also estimates four time figures from the options and disk sizes, and saves option states to
' the registry. The loaders share form-level state: they set sortim and genrim before creating
' Form2, read nominstall from its list selection, and end with inibas, or switch to compmq3 when a
' file is missing. saveopt and saveopt2 write positional string arrays as multi-string registry
' values, so index order is the stored format and any reader must match it.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ticks the same twenty boxes that Button46 clears, which are also the boxes saved at indices
    ''' 3 to 22 by saveopt, so the three lists must be kept in step; each box that changes state
    ''' raises its CheckedChanged event.
    ''' </summary>
    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        CheckBox10.Checked = True
        CheckBox6.Checked = True
        CheckBox14.Checked = True
        CheckBox9.Checked = True
        CheckBox5.Checked = True
        CheckBox13.Checked = True
        CheckBox8.Checked = True
        CheckBox4.Checked = True
        CheckBox12.Checked = True
        CheckBox7.Checked = True
        CheckBox3.Checked = True
        CheckBox11.Checked = True
        CheckBox19.Checked = True
        CheckBox18.Checked = True
        CheckBox17.Checked = True
        CheckBox40.Checked = True
        CheckBox39.Checked = True
        CheckBox38.Checked = True
        CheckBox37.Checked = True
        CheckBox36.Checked = True


    End Sub

    ''' <summary>
    ''' Mirror of Button39: clears exactly the same twenty boxes.
    ''' </summary>
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        CheckBox10.Checked = False
        CheckBox6.Checked = False
        CheckBox14.Checked = False
        CheckBox9.Checked = False
        CheckBox5.Checked = False
        CheckBox13.Checked = False
        CheckBox8.Checked = False
        CheckBox4.Checked = False
        CheckBox12.Checked = False
        CheckBox7.Checked = False
        CheckBox3.Checked = False
        CheckBox11.Checked = False
        CheckBox19.Checked = False
        CheckBox18.Checked = False
        CheckBox17.Checked = False
        CheckBox40.Checked = False
        CheckBox39.Checked = False
        CheckBox38.Checked = False
        CheckBox37.Checked = False
        CheckBox36.Checked = False
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        apropxx()
    End Sub
    ''' <summary>
    ''' Does nothing while frm3op is True; otherwise half-fades the form, shows Form3 modally, fades
    ''' back, then acts on fth.
    ''' </summary>
    Private Sub apropxx()
        If frm3op Then Exit Sub
        Dim transp2 As Integer
        ' Counting from 100 down to 50 gives 51 steps, taking opacity from 1.00 to 0.50; Update
        ' repaints on each step so the fade is visible even though the loop holds the UI thread.
        For transp2 = 100 To 50 Step -1
            Me.Opacity = transp2 / 100
            Me.Update()
        Next
        Dim fr3 As New Form3
        ' ShowDialog blocks here until Form3 closes, so fth is read only after the dialog has
        ' finished.
        fr3.ShowDialog()
        For transp2 = 50 To 100
            Me.Opacity = transp2 / 100
            Me.Update()
        Next
        ' When fth is set, this simulates a click on Button5 and switches to TabPage9; fth is
        ' cleared on every path so the next call starts from False.
        If fth Then
            Button5.PerformClick()
            TabControl4.SelectedTab = TabPage9
        Else
            fth = False
        End If
        fth = False
    End Sub
    ''' <summary>
    ''' Sets abando to False and fixes sortim to 1 and genrim to 2 before Form2 is created, then
    ''' loads five same-named files into CheckedListBox4 and ends with inibas.
    ''' </summary>
    Private Sub chargdowreg()
        Dim int1, int2, int3 As Integer
        Dim txtd As String
        Dim regim As String
        abando = False
        sortim = 1
        genrim = 2
        proginstall = New Form2
        ' Form2 is shown again until it closes with OK or Cancel; any other dialog result brings
        ' it back.
        Do
            proginstall.ShowDialog()
        Loop Until proginstall.DialogResult = System.Windows.Forms.DialogResult.Cancel Or proginstall.DialogResult = System.Windows.Forms.DialogResult.OK

        ' Cancel sets abando to True and returns before any file is read, so code after this call
        ' can tell that the user gave up.
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            abando = True
            Exit Sub
        End If
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        ' The list is cleared once, before the five passes, so it collects the matching lines of
        ' all five files in order.
        CheckedListBox4.Items.Clear()
        Dim iv1 As Byte
        ' Each pass maps 0 to 4 onto one of five subfolders, and the path is
        ' StartupPath\imginst\reg\<subfolder>\<nominstall>.
        For iv1 = 0 To 4
            Select Case iv1
                Case 0 : regim = "cla"
                Case 1 : regim = "cus"
                Case 2 : regim = "lma"
                Case 3 : regim = "use"
                Case 4 : regim = "ccf"
            End Select
            Dim fisnam1 As String = Application.StartupPath + "\imginst\reg\" + regim + "\" + nominstall
            Label80.Text = nominstall
            Dim fisname As New IO.FileInfo(fisnam1)
            ' A missing file in any pass calls compmq3 and returns without inibas; lines from
            ' earlier passes stay in the list.
            If Not fisname.Exists Then
                compmq3()
                Exit Sub
            End If

            Dim fsm1 As New IO.StreamReader(fisnam1)

            Dim txt2 As String = fsm1.ReadToEnd
            Dim bwrit As String
            txtd = txt2
            ' The text is split on carriage returns only; a piece is kept when it is not empty and
            ' its first three characters are "key" or "val", which also drops the "Tend////"
            ' marker.
            Dim vctd() As String = txtd.Split(Chr(13))
            Dim wint1 As Integer
            wint1 = vctd.GetUpperBound(0)
            ' Maximum is the upper bound and int1 runs from 0 up to it, so each Value set stays
            ' within range; int1 and int2 are reset after every file.
            ProgressBar1.Maximum = vctd.GetUpperBound(0)

            For Each bwrit In vctd
                If bwrit <> "" And bwrit <> "Tend////" Then
                    If Mid(bwrit, 1, 3) = "key" Or Mid(bwrit, 1, 3) = "val" Then
                        CheckedListBox4.Items.Add(bwrit)
                    End If
                End If
                ProgressBar1.Value = int1
                int1 += 1
                ' int2 holds int1 at the last refresh, so the count label and the list repaint
                ' about every 51 lines, e.g. at int1 = 51, then 102.
                If int1 > int2 + 50 Then
                    Label2.Text = lng(172) & " : " & int1
                    Label2.Update()
                    int2 = int1
                    CheckedListBox4.Update()
                End If
            Next
            int1 = 0
            int2 = 0
            fsm1.Close()
        Next
        ' inibas runs only after all five files have loaded.
        inibas()
    End Sub
    ''' <summary>
    ''' Same flow as chargdowreg, but with genrim 3, a single dialog showing, and one file taken
    ''' directly from the reg folder; every nonempty line goes into CheckedListBox10 with no prefix
    ''' filter.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim regim As String
        Dim int1, int2 As Integer
        sortim = 1
        genrim = 3
        proginstall = New Form2
        proginstall.ShowDialog()
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If

        Dim fisnam1 As String = Application.StartupPath + "\imginst\reg\" + nominstall
        Dim fisname As New IO.FileInfo(fisnam1)
        If Not fisname.Exists Then
            compmq3()
            Exit Sub
        End If

        Dim fsm1 As New IO.StreamReader(fisnam1)

        Dim txt2 As String = fsm1.ReadToEnd
        Dim bwrit As String
        Dim txtd As String = txt2
        Dim vctd() As String = txtd.Split(Chr(13))
        Dim wint1 As Integer
        wint1 = vctd.GetUpperBound(0)
        ProgressBar1.Maximum = vctd.GetUpperBound(0)
        CheckedListBox10.Items.Clear()

        For Each bwrit In vctd
            If bwrit <> "" Then
                CheckedListBox10.Items.Add(bwrit)
            End If
            ProgressBar1.Value = int1
            int1 += 1
            If int1 > int2 + 50 Then
                Label2.Text = lng(172) & " : " & int1
                Label2.Update()
                int2 = int1
                CheckedListBox10.Update()
            End If
        Next

        fsm1.Close()
        inibas()
    End Sub
    ''' <summary>
    ''' Builds four totals, divides each by 60, and writes the whole part plus the fraction turned
    ''' into sixtieths to four labels, using lng(183) and lng(184) as unit texts.
    ''' </summary>
    Private Sub estim()
        Dim wint2, wint3, wint4, wint5 As Object
        Dim use1, use2, use3 As Double
        Dim wint, wint1, instud, instra, instul, wint6 As Double
        Dim k As Integer
        Dim z1, z2, z3, z4 As String
        Dim z5, z6, z7, z8 As String
        Dim bool2 As Boolean
        Dim userpath, specpath, ulmapath As String
        Dim adr_cla, adr_cus, adr_lma As Integer
        Dim nf1, nf2, nf3 As Integer
        Dim iv1 As String
        ' Each checked path adds three times its GetDiskSpace value; the first three groups get
        ' this extra term, the fourth does not.
        If CheckBox23.Checked Then
            For Each userpath In CheckedListBox11.CheckedItems
                use1 += GetDiskSpace(userpath & "\") * 3
            Next
        Else
            use1 = 0
        End If
        If CheckBox22.Checked Then
            For Each specpath In CheckedListBox12.CheckedItems
                use2 += GetDiskSpace(specpath & "\") * 3
            Next
        Else
            use2 = 0
        End If

        If CheckBox21.Checked Then
            For Each ulmapath In CheckedListBox13.CheckedItems
                use3 += GetDiskSpace(ulmapath & "\") * 3
            Next
        Else
            use3 = 0
        End If

        instud = 0
        ' Each level box resets the group total and adds weights for the four checked items:
        ' 7,1,6,1, then 12,1,8,1, then 18,36,45,39. The levels are tested in this order, so when
        ' several are ticked the last one wins; e.g. CheckBox9 with items 0 and 2 gives 12 + 8 =
        ' 20.
        If CheckBox10.Checked Then
            instud = 0
            If CheckedListBox2.GetItemChecked(0) Then instud += 7
            If CheckedListBox2.GetItemChecked(1) Then instud += 1
            If CheckedListBox2.GetItemChecked(2) Then instud += 6
            If CheckedListBox2.GetItemChecked(3) Then instud += 1
        End If
        If CheckBox9.Checked Then
            instud = 0
            If CheckedListBox2.GetItemChecked(0) Then instud += 12
            If CheckedListBox2.GetItemChecked(1) Then instud += 1
            If CheckedListBox2.GetItemChecked(2) Then instud += 8
            If CheckedListBox2.GetItemChecked(3) Then instud += 1
        End If
        If CheckBox8.Checked Then
            instud = 0
            If CheckedListBox2.GetItemChecked(0) Then instud += 18
            If CheckedListBox2.GetItemChecked(1) Then instud += 36
            If CheckedListBox2.GetItemChecked(2) Then instud += 45
            If CheckedListBox2.GetItemChecked(3) Then instud += 39
        End If
        If CheckBox6.Checked Then
            instra = 0
            If CheckedListBox3.GetItemChecked(0) Then instra += 7
            If CheckedListBox3.GetItemChecked(1) Then instra += 1
            If CheckedListBox3.GetItemChecked(2) Then instra += 6
            If CheckedListBox3.GetItemChecked(3) Then instra += 1
        End If
        If CheckBox5.Checked Then
            instra = 0

            If CheckedListBox3.GetItemChecked(0) Then instra += 12
            If CheckedListBox3.GetItemChecked(1) Then instra += 1
            If CheckedListBox3.GetItemChecked(2) Then instra += 8
            If CheckedListBox3.GetItemChecked(3) Then instra += 1
        End If
        If CheckBox4.Checked Then
            instra = 0
            If CheckedListBox3.GetItemChecked(0) Then instra += 18
            If CheckedListBox3.GetItemChecked(1) Then instra += 36
            If CheckedListBox3.GetItemChecked(2) Then instra += 45
            If CheckedListBox3.GetItemChecked(3) Then instra += 39
        End If
        If CheckBox14.Checked Then
            instul = 0
            If CheckedListBox5.GetItemChecked(0) Then instul += 7
            If CheckedListBox5.GetItemChecked(1) Then instul += 1
            If CheckedListBox5.GetItemChecked(2) Then instul += 6
            If CheckedListBox5.GetItemChecked(3) Then instul += 1
        End If
        If CheckBox13.Checked Then
            instul = 0

            If CheckedListBox5.GetItemChecked(0) Then instul += 12
            If CheckedListBox5.GetItemChecked(1) Then instul += 1
            If CheckedListBox5.GetItemChecked(2) Then instul += 8
            If CheckedListBox5.GetItemChecked(3) Then instul += 1
        End If
        If CheckBox12.Checked Then
            instul = 0
            If CheckedListBox5.GetItemChecked(0) Then instul += 18
            If CheckedListBox5.GetItemChecked(1) Then instul += 36
            If CheckedListBox5.GetItemChecked(2) Then instul += 45
            If CheckedListBox5.GetItemChecked(3) Then instul += 39
        End If


        ' The fourth group uses CheckedListBox6 and the same three weight tables, with no
        ' disk-space term.
        If CheckBox40.Checked Then
            wint6 = 0
            If CheckedListBox6.GetItemChecked(0) Then wint6 += 7
            If CheckedListBox6.GetItemChecked(1) Then wint6 += 1
            If CheckedListBox6.GetItemChecked(2) Then wint6 += 6
            If CheckedListBox6.GetItemChecked(3) Then wint6 += 1
        End If
        If CheckBox39.Checked Then
            wint6 = 0
            If CheckedListBox6.GetItemChecked(0) Then wint6 += 12
            If CheckedListBox6.GetItemChecked(1) Then wint6 += 1
            If CheckedListBox6.GetItemChecked(2) Then wint6 += 8
            If CheckedListBox6.GetItemChecked(3) Then wint6 += 1
        End If
        If CheckBox38.Checked Then
            wint6 = 0
            If CheckedListBox6.GetItemChecked(0) Then wint6 += 18
            If CheckedListBox6.GetItemChecked(1) Then wint6 += 36
            If CheckedListBox6.GetItemChecked(2) Then wint6 += 45
            If CheckedListBox6.GetItemChecked(3) Then wint6 += 39
        End If

        ' "#0.00" always yields exactly two digits after the separator; e.g. 20 / 60 formats as
        ' "0.33" and 90 / 60 as "1.50".
        wint2 = Format((instud + use1) / 60, "#0.00")
        wint3 = Format((instra + use2) / 60, "#0.00")
        wint4 = Format((instul + use3) / 60, "#0.00")
        wint5 = Format(wint6 / 60, "#0.00")

        bool2 = False
        ' Format uses the current culture's separator, so the scan must match it, e.g. "0,33" in a
        ' culture with a comma separator.
        Dim separateur As String = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        ' This collects the digits after the decimal separator of the formatted value. They are
        ' hundredths and are turned into sixtieths below.
        For k = 1 To Len(wint2)
            z1 = Mid(wint2, k, 1)
            If bool2 Then z5 &= z1
            If z1 = separateur Then bool2 = True
        Next
        ' z5 starts as Nothing, which & treats as empty, so it holds just the two digits; "33"
        ' becomes 33 × 60 / 100 = 19.8, and "50" becomes 30.
        z5 = CDbl(z5) * 60 / 100
        bool2 = False
        For k = 1 To Len(wint3)
            z2 = Mid(wint3, k, 1)
            If bool2 Then z6 &= z2
            If z2 = separateur Then bool2 = True
        Next
        z6 = CDbl(z6) * 60 / 100

        bool2 = False
        For k = 1 To Len(wint4)
            z3 = Mid(wint4, k, 1)
            If bool2 Then z7 &= z3
            If z3 = separateur Then bool2 = True
        Next
        z7 = CDbl(z7) * 60 / 100

        bool2 = False
        For k = 1 To Len(wint5)
            z4 = Mid(wint5, k, 1)
            If bool2 Then z8 &= z4
            If z4 = separateur Then bool2 = True
        Next
        z8 = CDbl(z8) * 60 / 100


        ' Int converts the formatted string back with the current culture. When the whole part is
        ' 0, only the sixtieths are shown, so "0.33" displays as 19 with lng(184), and "1.50" as 1
        ' lng(183) 30 lng(184).
        If Int(wint2) > 0 Then
            Label51.Text = lng(582) & " : " & Int(wint2) & lng(183) & Int(z5) & lng(184)
        Else
            Label51.Text = lng(582) & " : " & Int(z5) & lng(184)
        End If
        If Int(wint3) > 0 Then
            Label68.Text = lng(27) & " : " & Int(wint3) & lng(183) & Int(z6) & lng(184)
        Else
            Label68.Text = lng(27) & " : " & Int(z6) & lng(184)
        End If
        If Int(wint4) > 0 Then
            Label69.Text = lng(94) & " : " & Int(wint4) & lng(183) & Int(z7) & lng(184)
        Else
            Label69.Text = lng(94) & " : " & Int(z7) & lng(184)
        End If
        If Int(wint5) > 0 Then
            Label82.Text = lng(54) & " : " & Int(wint5) & lng(183) & Int(z8) & lng(184)
        Else
            Label82.Text = lng(54) & " : " & Int(z8) & lng(184)
        End If
    End Sub

    ''' <summary>
    ''' Stores 34 strings: the combo indexes at 0 and 32 as numbers, and every other slot as "True"
    ''' or "False" from CStr. Position is the only key, so reordering entries breaks reading back.
    ''' </summary>
    Private Sub saveopt()
        Dim st1 As String() = New String(33) {}

        st1(0) = CStr(ComboBox2.SelectedIndex)
        st1(1) = CStr(CheckBox1.Checked)
        st1(2) = CStr(CheckBox15.Checked)
        st1(3) = CStr(CheckBox10.Checked)
        st1(4) = CStr(CheckBox6.Checked)
        st1(5) = CStr(CheckBox14.Checked)
        st1(6) = CStr(CheckBox40.Checked)
        st1(7) = CStr(CheckBox9.Checked)
        st1(8) = CStr(CheckBox5.Checked)
        st1(9) = CStr(CheckBox13.Checked)
        st1(10) = CStr(CheckBox39.Checked)
        st1(11) = CStr(CheckBox8.Checked)
        st1(12) = CStr(CheckBox4.Checked)
        st1(13) = CStr(CheckBox12.Checked)
        st1(14) = CStr(CheckBox38.Checked)
        st1(15) = CStr(CheckBox7.Checked)
        st1(16) = CStr(CheckBox3.Checked)
        st1(17) = CStr(CheckBox11.Checked)
        st1(18) = CStr(CheckBox37.Checked)
        st1(19) = CStr(CheckBox19.Checked)
        st1(20) = CStr(CheckBox18.Checked)
        st1(21) = CStr(CheckBox17.Checked)
        st1(22) = CStr(CheckBox36.Checked)
        st1(23) = CStr(CheckBox23.Checked)
        st1(24) = CStr(CheckBox22.Checked)
        st1(25) = CStr(CheckBox21.Checked)
        st1(26) = CStr(CheckBox35.Checked)
        st1(27) = CStr(CheckBox2.Checked)
        st1(28) = CStr(CheckBox25.Checked)
        st1(29) = CStr(CheckBox28.Checked)
        st1(30) = CStr(CheckBox31.Checked)
        st1(31) = CStr(CheckBox34.Checked)
        st1(32) = CStr(ComboBox1.SelectedIndex)
        st1(33) = CStr(CheckBox20.Checked)


        ' CreateSubKey opens the subkey under the current user's hive, creating it if absent;
        ' Using releases the handle, and the string array is stored as a multi-string value named
        ' Opt1.
        Using optKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt1", st1)
        End Using
    End Sub
    ''' <summary>
    ''' Stores 23 flags: the first four items of five lists at offsets 0, 4, 8, 12 and 16, then
    ''' three items of CheckedListBox30 at 20 to 22. Each list must hold at least that many items,
    ''' or GetItemChecked throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub saveopt2()
        Dim int1 As Int16
        Dim st1 As String() = New String(22) {}
        For int1 = 0 To 3

            st1(int1) = CStr(CheckedListBox27.GetItemChecked(int1))

        Next
        For int1 = 0 To 3

            st1(int1 + 4) = CStr(CheckedListBox24.GetItemChecked(int1))

        Next
        For int1 = 0 To 3

            st1(int1 + 8) = CStr(CheckedListBox15.GetItemChecked(int1))

        Next
        For int1 = 0 To 3

            st1(int1 + 12) = CStr(CheckedListBox28.GetItemChecked(int1))

        Next
        For int1 = 0 To 3

            st1(int1 + 16) = CStr(CheckedListBox29.GetItemChecked(int1))

        Next
        For int1 = 0 To 2

            st1(int1 + 20) = CStr(CheckedListBox30.GetItemChecked(int1))

        Next

        ' Written as Opt2 to the same subkey used by saveopt, leaving Opt1 untouched.
        Using optKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt2", st1)
        End Using
    End Sub


End Class
