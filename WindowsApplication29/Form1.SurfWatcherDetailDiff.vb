' Builds side-by-side, colour-coded comparisons of registry snapshot files kept under the
' application's imginst\reg folder, taking five categories in a fixed order. For each category
' file, one reader makes a first pass that shows the "New", "kBe" and "kAf" header lines and
' counts lines for the progress bar. Two more readers then walk the file's "Befor" and "After"
' blocks in lockstep, so that matching lines can be compared field by field. Before-state text
' goes to the left box and after-state text to the right box: equal fields are green, differing or
' unmatched fields red, and identical lines black. Both methods share ProgressBar1 and the
' nominstall field.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Renders the comparison for the snapshot named by Label79 into RichTextBox3 (before) and
    ''' RichTextBox4 (after). It goes through the categories cla, cus, lma, use and ccf in that
    ''' order. A missing category file hands over to compmq3 and ends the method, while an empty one
    ''' is skipped.
    ''' </summary>
    Private Sub extrsurf()
        proginstall = New Form2
        Dim cls, st As String
        Dim ncl As Byte

        Dim fsurf As FileInfo
        Dim srbd As IO.StreamReader
        Dim srad As IO.StreamReader
        Dim srl As IO.StreamReader

        Dim txbd, txad, txl As String
        Dim tbd As Object
        Dim tb1, tb2, tb3, tb4 As String
        Dim cpt, cpt2 As Integer
        Dim tbx1() As String
        Dim tbx2() As String
        Dim nmx As Integer
        Dim j As Integer

        If proginstall.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If
        RichTextBox3.Clear()
        RichTextBox4.Clear()
        ' Whatever the dialog checks above produced, the file name used for every category is
        ' Label79's text.
        nominstall = Label79.Text
        ncl = 0
        ' ncl selects the category. The loop ends once ncl passes 4, either through the empty-file
        ' branch or after the last file is processed.
        While True
            Select Case ncl
                Case 0
                    cls = "cla"
                Case 1
                    cls = "cus"
                Case 2
                    cls = "lma"
                Case 3
                    cls = "use"
                Case 4
                    cls = "ccf"
            End Select

            st = Application.StartupPath & "\imginst\reg\" & cls & "\" & nominstall
            fsurf = New FileInfo(st)

            ' A missing file stops the whole method after compmq3, so later categories are not
            ' shown and the boxes keep whatever earlier categories wrote.
            If fsurf.Exists = False Then
                compmq3()
                Exit Sub
            End If

            ' An empty file moves on to the next category. When ncl reaches 5, the While ends and
            ' the progress bar is reset below.
            If fsurf.Length = 0 Then
                ncl = ncl + 1
                If ncl < 5 Then
                    Continue While
                Else
                    Exit While
                End If
            End If

            ' Three separate readers are opened on the same path: srl for the header and count
            ' pass, srbd for the Befor blocks and srad for the After blocks. Each keeps its own
            ' position, so the passes below don't disturb one another.
            srbd = New IO.StreamReader(st)
            srad = New IO.StreamReader(st)
            srl = New IO.StreamReader(st)
            cpt = 0
            cpt2 = 0

            Button27.Enabled = False


            ' The first pass has no exit other than reading a line that is exactly "Tend////", so
            ' every category file must end its content with that marker.
            Do
                txl = srl.ReadLine
                ' For a "New" line, the text from character 10 onward goes only to the after box,
                ' prefixed with "ND : ".
                If Mid(txl, 1, 3) = "New" Then
                    RichTextBox4.SelectionColor = Color.Red
                    RichTextBox4.AppendText("ND : " & Mid(txl, 10) & Chr(13))
                End If

                ' For a "dat " line, tb1 is characters 10 up to just before "\>", and tb2 is the
                ' rest, starting at "\>". For example, if "\>" sits at position 20, InStr gives
                ' 20, tb1 = Mid(txl, 10, 10) covers characters 10–19, and tb2 = Mid(txl, 20)
                ' begins with "\>".
                If Mid(txl, 1, 3) = "kBe" Then
                    If Mid(txl, 10, 4) = "dat " Then
                        RichTextBox3.SelectionColor = Color.Green
                        tb1 = Mid(txl, 10, InStr(txl, "\>", CompareMethod.Text) - 10)
                        RichTextBox3.AppendText("MD : " & tb1)
                        RichTextBox3.SelectionColor = Color.Red
                        tb2 = Mid(txl, Len(tb1) + 10)
                        RichTextBox3.AppendText(tb2 & Chr(13))
                    End If

                    ' A "data" line is cut at "{[" in the same way, but its remainder is not
                    ' printed here. It is kept in tbd so that the following kAf data line can be
                    ' compared against it, which means a kBe data line must come before its kAf
                    ' partner.
                    If Mid(txl, 10, 4) = "data" Then
                        RichTextBox3.SelectionColor = Color.Green
                        tb1 = Mid(txl, 10, InStr(txl, "{[", CompareMethod.Text) - 10)
                        RichTextBox3.AppendText("MD : " & tb1)
                        RichTextBox3.SelectionColor = Color.Red
                        tbd = Mid(txl, Len(tb1) + 10)
                    End If
                End If


                ' "kAf" lines mirror the kBe handling into the after box.
                If Mid(txl, 1, 3) = "kAf" Then
                    If Mid(txl, 10, 4) = "dat " Then
                        RichTextBox4.SelectionColor = Color.Green
                        tb3 = Mid(txl, 10, InStr(txl, "\>", CompareMethod.Text) - 10)
                        RichTextBox4.AppendText("MD : " & tb3)
                        RichTextBox4.SelectionColor = Color.Red
                        tb4 = Mid(txl, Len(tb3) + 10)
                        RichTextBox4.AppendText(tb4 & Chr(13))
                    End If

                    If Mid(txl, 10, 4) = "data" Then
                        RichTextBox4.SelectionColor = Color.Green
                        tb3 = Mid(txl, 10, InStr(txl, "{[", CompareMethod.Text) - 10)
                        RichTextBox4.AppendText("MD : " & tb3)
                        RichTextBox4.SelectionColor = Color.Red
                        tb4 = Mid(txl, Len(tb3) + 10)
                        ' Both remainders are split on ";" and compared position by position, so
                        ' the displayed colours mark individual fields rather than whole lines.
                        tbx1 = tbd.Split(";")
                        tbx2 = tb4.Split(";")
                        ' nmx becomes the larger of the two upper bounds, so the loop visits every
                        ' field present on either side.
                        If tbx1.GetUpperBound(0) > tbx2.GetUpperBound(0) Then
                            nmx = tbx1.GetUpperBound(0)
                        End If
                        If tbx1.GetUpperBound(0) < tbx2.GetUpperBound(0) Then
                            nmx = tbx2.GetUpperBound(0)
                        End If
                        If tbx1.GetUpperBound(0) = tbx2.GetUpperBound(0) Then
                            nmx = tbx1.GetUpperBound(0)
                        End If
                        ' Example: before "a;b;c" and after "a;x" give upper bounds 2 and 1, so
                        ' nmx = 2. At j = 0, "a;" is printed green in both boxes. At j = 1, "b;"
                        ' and "x;" are printed red. At j = 2 the field exists only before, so "c;"
                        ' is printed red in the before box alone.
                        For j = 0 To nmx
                            If j <= tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                If tbx2(j) = tbx1(j) Then
                                    RichTextBox3.SelectionColor = Color.Green
                                    RichTextBox4.SelectionColor = Color.Green
                                Else
                                    RichTextBox3.SelectionColor = Color.Red
                                    RichTextBox4.SelectionColor = Color.Red
                                End If
                                RichTextBox3.AppendText(tbx1(j) & ";")
                                RichTextBox4.AppendText(tbx2(j) & ";")
                            End If
                            ' A field beyond the shorter list is red and is written only to the
                            ' box that has it, so the two boxes' lines can differ in length.
                            If j > tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                RichTextBox4.SelectionColor = Color.Red
                                RichTextBox4.AppendText(tbx2(j) & ";")
                            End If
                            If j <= tbx1.GetUpperBound(0) And j > tbx2.GetUpperBound(0) Then
                                RichTextBox3.SelectionColor = Color.Red
                                RichTextBox3.AppendText(tbx1(j) & ";")
                            End If

                        Next
                        ' Chr(13) closes the field line in both boxes.
                        RichTextBox3.AppendText(Chr(13))
                        RichTextBox4.AppendText(Chr(13))
                    End If
                End If

                ' Counts every line that doesn't start with "key" or "val", the end marker
                ' included. Half of this count becomes the progress maximum.
                If Mid(txl, 1, 3) <> "key" And Mid(txl, 1, 3) <> "val" Then
                    cpt2 = cpt2 + 1
                End If
            Loop Until txl = "Tend////"
            ' cpt2 / 2 is a Double and is rounded to an Integer on assignment, with halves going
            ' to the even value. For example, cpt2 = 7 gives 3.5, which becomes 4, while cpt2 = 5
            ' gives 2.5, which becomes 2.
            ProgressBar1.Maximum = cpt2 / 2

            ' Each outer iteration pairs one Befor block with the After block that follows it.
            Do

                ' Each reader advances until it sits on its own marker, and a reader already on
                ' its marker waits while the other catches up. txbd and txad keep their values
                ' from the previous block and the previous category, so a reader left on a marker
                ' is not read again. Reaching "Tend////" on either side ends this pass.
                Do
                    If Not txbd = "Befor" Then txbd = srbd.ReadLine
                    If Not txad = "After" Then txad = srad.ReadLine
                Loop Until (txad = "After" And txbd = "Befor") Or txad = "Tend////" Or txbd = "Tend////"
                If txad = "Tend////" Or txbd = "Tend////" Then
                    Exit Do
                End If
                ' Both readers advance one line per iteration, so line n of the Befor block is
                ' compared with line n of the After block. cpt counts these pairs for the progress
                ' bar.
                Do
                    cpt = cpt + 1

                    txbd = srbd.ReadLine
                    txad = srad.ReadLine

                    ' Marker lines reached by the before reader are not displayed.
                    If Not txbd = "Befor" And Not txbd = "After" Then

                        ' A line starting with "data" gets an empty line before it in its own box,
                        ' which separates entries visually.
                        If Mid(txbd, 1, 4) = "data" Then RichTextBox3.AppendText(Chr(13))
                        If Mid(txad, 1, 4) = "data" Then RichTextBox4.AppendText(Chr(13))

                        ' Lines that differ get the same field-by-field colouring as the kAf data
                        ' lines above.
                        If txad <> txbd Then
                            RichTextBox3.SelectionColor = Color.Green
                            RichTextBox4.SelectionColor = Color.Green
                            tbx1 = txbd.Split(";")
                            tbx2 = txad.Split(";")
                            If tbx1.GetUpperBound(0) > tbx2.GetUpperBound(0) Then
                                nmx = tbx1.GetUpperBound(0)
                            End If
                            If tbx1.GetUpperBound(0) < tbx2.GetUpperBound(0) Then
                                nmx = tbx2.GetUpperBound(0)
                            End If
                            If tbx1.GetUpperBound(0) = tbx2.GetUpperBound(0) Then
                                nmx = tbx1.GetUpperBound(0)
                            End If
                            For j = 0 To nmx
                                If j <= tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                    If tbx2(j) = tbx1(j) Then
                                        RichTextBox3.SelectionColor = Color.Green
                                        RichTextBox4.SelectionColor = Color.Green
                                    Else
                                        RichTextBox3.SelectionColor = Color.Red
                                        RichTextBox4.SelectionColor = Color.Red
                                    End If
                                    RichTextBox3.AppendText(tbx1(j) & ";")
                                    RichTextBox4.AppendText(tbx2(j) & ";")
                                End If
                                If j > tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                    RichTextBox4.SelectionColor = Color.Red
                                    RichTextBox4.AppendText(tbx2(j) & ";")
                                End If
                                If j <= tbx1.GetUpperBound(0) And j > tbx2.GetUpperBound(0) Then
                                    RichTextBox3.SelectionColor = Color.Red
                                    RichTextBox3.AppendText(tbx1(j) & ";")
                                End If
                            Next
                        Else
                            ' Identical lines are copied into both boxes in black, each followed
                            ' by a line break.
                            RichTextBox3.SelectionColor = Color.Black
                            RichTextBox4.SelectionColor = Color.Black
                            RichTextBox3.AppendText(txbd & Chr(13))
                            RichTextBox4.AppendText(txad & Chr(13))
                        End If
                        ' The comparison uses the unrounded half of cpt2, so Value never passes
                        ' Maximum. For example, with cpt2 = 7, Value is set only for cpt 1 to 3,
                        ' against a Maximum of 4.
                        If cpt < (cpt2 / 2) Then ProgressBar1.Value = cpt
                        ProgressBar1.Update()
                    End If
                Loop Until txad = "Befor" Or txad = "Tend////"
            Loop Until txad = "Tend////"
            ' The readers are closed before ncl moves on, and the next category opens new ones.
            srbd.Close()
            srad.Close()
            srl.Close()

            ncl = ncl + 1
            If ncl > 4 Then Exit While

        End While
        ' The shared progress bar is reset once the categories are exhausted.
        ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Performs the same comparison as extrsurf for the snapshot named by Label81, writing
    ''' before-state text to RichTextBox5 and after-state text to RichTextBox6, and disabling
    ''' Button28. Its markers, field offsets and colours match extrsurf, so both methods read the
    ''' same file layout.
    ''' </summary>
    Private Sub extrsurv()
        proginstall = New Form2
        Dim cls, st As String
        Dim ncl As Byte

        Dim fsurf As FileInfo
        Dim srbd As IO.StreamReader
        Dim srad As IO.StreamReader
        Dim srl As IO.StreamReader

        Dim txbd, txad, txl As String
        Dim tbd As Object
        Dim tb1, tb2, tb3, tb4 As String
        Dim cpt, cpt2 As Integer
        Dim tbx1() As String
        Dim tbx2() As String
        Dim nmx As Integer
        Dim j As Integer

        If proginstall.DialogResult = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        If proginstall.DialogResult = System.Windows.Forms.DialogResult.OK Then
            nominstall = proginstall.ListBox1.SelectedItem
        End If
        RichTextBox5.Clear()
        RichTextBox6.Clear()
        ' Label81's text, not the dialog selection, is the file name looked up in every category
        ' folder.
        nominstall = Label81.Text
        ncl = 0
        While True
            Select Case ncl
                Case 0
                    cls = "cla"
                Case 1
                    cls = "cus"
                Case 2
                    cls = "lma"
                Case 3
                    cls = "use"
                Case 4
                    cls = "ccf"
            End Select

            st = Application.StartupPath & "\imginst\reg\" & cls & "\" & nominstall
            fsurf = New FileInfo(st)

            ' As in extrsurf, a missing category file calls compmq3 and ends the method, leaving
            ' RichTextBox5 and RichTextBox6 with any earlier categories' output.
            If fsurf.Exists = False Then
                compmq3()
                Exit Sub
            End If

            If fsurf.Length = 0 Then
                ncl = ncl + 1
                If ncl < 5 Then
                    Continue While
                Else
                    Exit While
                End If
            End If

            ' srl counts lines and shows headers, while srbd and srad later track the Befor and
            ' After blocks of the same file independently.
            srbd = New IO.StreamReader(st)
            srad = New IO.StreamReader(st)
            srl = New IO.StreamReader(st)
            cpt = 0
            cpt2 = 0

            Button28.Enabled = False


            ' This pass reads up to the "Tend////" line, which is its only exit.
            Do
                txl = srl.ReadLine
                If Mid(txl, 1, 3) = "New" Then
                    RichTextBox6.SelectionColor = Color.Red
                    RichTextBox6.AppendText("ND : " & Mid(txl, 10) & Chr(13))
                End If

                If Mid(txl, 1, 3) = "kBe" Then
                    If Mid(txl, 10, 4) = "dat " Then
                        RichTextBox5.SelectionColor = Color.Green
                        ' tb1 runs from character 10 to just before "\>", and tb2 takes the rest
                        ' of the line starting at "\>".
                        tb1 = Mid(txl, 10, InStr(txl, "\>", CompareMethod.Text) - 10)
                        RichTextBox5.AppendText("MD : " & tb1)
                        RichTextBox5.SelectionColor = Color.Red
                        tb2 = Mid(txl, Len(tb1) + 10)
                        RichTextBox5.AppendText(tb2 & Chr(13))
                    End If

                    If Mid(txl, 10, 4) = "data" Then
                        RichTextBox5.SelectionColor = Color.Green
                        tb1 = Mid(txl, 10, InStr(txl, "{[", CompareMethod.Text) - 10)
                        RichTextBox5.AppendText("MD : " & tb1)
                        RichTextBox5.SelectionColor = Color.Red
                        ' The before-state remainder waits in tbd for the next kAf data line to
                        ' compare against.
                        tbd = Mid(txl, Len(tb1) + 10)
                    End If
                End If


                If Mid(txl, 1, 3) = "kAf" Then
                    If Mid(txl, 10, 4) = "dat " Then
                        RichTextBox6.SelectionColor = Color.Green
                        tb3 = Mid(txl, 10, InStr(txl, "\>", CompareMethod.Text) - 10)
                        RichTextBox6.AppendText("MD : " & tb3)
                        RichTextBox6.SelectionColor = Color.Red
                        tb4 = Mid(txl, Len(tb3) + 10)
                        RichTextBox6.AppendText(tb4 & Chr(13))
                    End If

                    If Mid(txl, 10, 4) = "data" Then
                        RichTextBox6.SelectionColor = Color.Green
                        tb3 = Mid(txl, 10, InStr(txl, "{[", CompareMethod.Text) - 10)
                        RichTextBox6.AppendText("MD : " & tb3)
                        RichTextBox6.SelectionColor = Color.Red
                        tb4 = Mid(txl, Len(tb3) + 10)
                        ' The stored before-state fields and the current after-state fields are
                        ' split on ";" for a positional comparison.
                        tbx1 = tbd.Split(";")
                        tbx2 = tb4.Split(";")
                        If tbx1.GetUpperBound(0) > tbx2.GetUpperBound(0) Then
                            nmx = tbx1.GetUpperBound(0)
                        End If
                        If tbx1.GetUpperBound(0) < tbx2.GetUpperBound(0) Then
                            nmx = tbx2.GetUpperBound(0)
                        End If
                        If tbx1.GetUpperBound(0) = tbx2.GetUpperBound(0) Then
                            nmx = tbx1.GetUpperBound(0)
                        End If
                        For j = 0 To nmx
                            If j <= tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                If tbx2(j) = tbx1(j) Then
                                    RichTextBox5.SelectionColor = Color.Green
                                    RichTextBox6.SelectionColor = Color.Green
                                Else
                                    RichTextBox5.SelectionColor = Color.Red
                                    RichTextBox6.SelectionColor = Color.Red
                                End If
                                RichTextBox5.AppendText(tbx1(j) & ";")
                                RichTextBox6.AppendText(tbx2(j) & ";")
                            End If
                            If j > tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                RichTextBox6.SelectionColor = Color.Red
                                RichTextBox6.AppendText(tbx2(j) & ";")
                            End If
                            ' Before-only fields appear red in RichTextBox5 alone.
                            If j <= tbx1.GetUpperBound(0) And j > tbx2.GetUpperBound(0) Then
                                RichTextBox5.SelectionColor = Color.Red
                                RichTextBox5.AppendText(tbx1(j) & ";")
                            End If

                        Next
                        RichTextBox5.AppendText(Chr(13))
                        RichTextBox6.AppendText(Chr(13))
                    End If
                End If

                If Mid(txl, 1, 3) <> "key" And Mid(txl, 1, 3) <> "val" Then
                    cpt2 = cpt2 + 1
                End If
            Loop Until txl = "Tend////"
            ' Half the counted lines, rounded, becomes the progress maximum.
            ProgressBar1.Maximum = cpt2 / 2

            Do

                ' Each reader is brought to its own marker. Whichever reader arrives first stands
                ' still, and either reader reaching the end marker ends the pass.
                Do
                    If Not txbd = "Befor" Then txbd = srbd.ReadLine
                    If Not txad = "After" Then txad = srad.ReadLine
                Loop Until (txad = "After" And txbd = "Befor") Or txad = "Tend////" Or txbd = "Tend////"
                If txad = "Tend////" Or txbd = "Tend////" Then
                    Exit Do
                End If
                ' Befor and After lines are compared pair by pair until the after reader reaches
                ' the next "Befor" marker or the end marker.
                Do
                    cpt = cpt + 1

                    txbd = srbd.ReadLine
                    txad = srad.ReadLine

                    If Not txbd = "Befor" And Not txbd = "After" Then

                        If Mid(txbd, 1, 4) = "data" Then RichTextBox5.AppendText(Chr(13))
                        If Mid(txad, 1, 4) = "data" Then RichTextBox6.AppendText(Chr(13))

                        If txad <> txbd Then
                            RichTextBox5.SelectionColor = Color.Green
                            RichTextBox6.SelectionColor = Color.Green
                            tbx1 = txbd.Split(";")
                            tbx2 = txad.Split(";")
                            If tbx1.GetUpperBound(0) > tbx2.GetUpperBound(0) Then
                                nmx = tbx1.GetUpperBound(0)
                            End If
                            If tbx1.GetUpperBound(0) < tbx2.GetUpperBound(0) Then
                                nmx = tbx2.GetUpperBound(0)
                            End If
                            If tbx1.GetUpperBound(0) = tbx2.GetUpperBound(0) Then
                                nmx = tbx1.GetUpperBound(0)
                            End If
                            For j = 0 To nmx
                                If j <= tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                    If tbx2(j) = tbx1(j) Then
                                        RichTextBox5.SelectionColor = Color.Green
                                        RichTextBox6.SelectionColor = Color.Green
                                    Else
                                        RichTextBox5.SelectionColor = Color.Red
                                        RichTextBox6.SelectionColor = Color.Red
                                    End If
                                    RichTextBox5.AppendText(tbx1(j) & ";")
                                    RichTextBox6.AppendText(tbx2(j) & ";")
                                End If
                                If j > tbx1.GetUpperBound(0) And j <= tbx2.GetUpperBound(0) Then
                                    RichTextBox6.SelectionColor = Color.Red
                                    RichTextBox6.AppendText(tbx2(j) & ";")
                                End If
                                If j <= tbx1.GetUpperBound(0) And j > tbx2.GetUpperBound(0) Then
                                    RichTextBox5.SelectionColor = Color.Red
                                    RichTextBox5.AppendText(tbx1(j) & ";")
                                End If
                            Next
                        Else
                            RichTextBox5.SelectionColor = Color.Black
                            RichTextBox6.SelectionColor = Color.Black
                            RichTextBox5.AppendText(txbd & Chr(13))
                            RichTextBox6.AppendText(txad & Chr(13))
                        End If
                        ' Value is set only while cpt is below the unrounded half of cpt2, which
                        ' keeps it within the progress bar's Maximum.
                        If cpt < (cpt2 / 2) Then ProgressBar1.Value = cpt
                        ProgressBar1.Update()
                    End If
                Loop Until txad = "Befor" Or txad = "Tend////"
            Loop Until txad = "Tend////"
            ' Each category's readers are closed before the next path is opened.
            srbd.Close()
            srad.Close()
            srl.Close()

            ncl = ncl + 1
            If ncl > 4 Then Exit While

        End While
        ' ProgressBar1 is reset after the last category or after an empty final file.
        ProgressBar1.Value = 0
    End Sub
End Class
