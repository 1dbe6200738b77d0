' Loads text files chosen through Form2 from the imginst folder under the startup path and shows
' them on this form. A disk listing goes into ListBox5. For each of five registry folders (cla,
' cus, lma, use, ccf), the key and value lines go into CheckedListBox1, and a before/after
' comparison goes into RichTextBox1 and RichTextBox2. Button20_Click drives the sequence: freemem
' clears every view, charginsreg asks for the file name and fills the list, then chargins and
' chargmod run while ProgressBar2 marks each stage. The chosen name is shared through nominstall
' and Label74, and abando tells the caller that the dialog was cancelled. Each registry file is
' line based, with sections opened by Befor and After lines, and ends with a line reading
' Tend////.
Imports System.IO
Imports System.IO.File
Imports System.IO.StreamWriter
Imports System.IO.FileStream
Imports System.IO.FileInfo
Imports System.Runtime.InteropServices

Imports Microsoft.Win32

Imports System.ServiceProcess
Imports System.ServiceProcess.ServiceController

Imports System.Data.DataTable
Imports System.Data.SqlClient


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a file from imginst\disk and lists its non-empty pieces in ListBox5,
    ''' refreshing the display as it goes.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        sortim = 2
        genrim = 1

        proginstall = New Form2
        proginstall.ShowDialog()
        ' On Cancel nothing is loaded. Any result other than Cancel or OK falls through with
        ' nominstall left as it was.
        If proginstall.DialogResult = DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        Dim nomfin As String = Application.StartupPath & "\imginst\disk\" & nominstall
        Dim instprop As StreamReader = New StreamReader(nomfin)
        Dim ttt As String = instprop.ReadToEnd
        ' The text is split on carriage return alone. Any line feed that follows a carriage return
        ' therefore stays at the start of the next piece.
        Dim sparse() As String = ttt.Split(Chr(13))
        Dim splign As String
        Dim maxva, yy As Integer
        Dim cc, bb As Integer

        maxva = sparse.GetUpperBound(0)
        ' Maximum is the last index and cc runs from 0 to that index, so Value never exceeds it.
        ' For example, 200 pieces give Maximum 199 and cc values 0 to 199.
        ProgressBar1.Maximum = sparse.GetUpperBound(0)
        ListBox5.Items.Clear()
        Label1.Text = "Chargement des données"
        Label1.Update()
        For Each splign In sparse
            If Not splign = "" Then ListBox5.Items.Add(splign)
            ProgressBar1.Value = cc
            cc += 1
            ' The count label and list are repainted once every 51 pieces. For example, when cc
            ' reaches 51 the label shows 51 and bb becomes 51, so the next refresh comes at 102.
            ' Update forces the repaint while this loop holds the UI thread.
            If cc > bb + 50 Then
                Label2.Text = lng(171) & " : " & cc.ToString
                Label2.Update()
                bb = cc
                ListBox5.Update()
            End If
        Next
        instprop.Close()
        inibas()
    End Sub

    ''' <summary>
    ''' Asks for a file name and fills CheckedListBox1 with the key and val lines from the file of
    ''' that name in each of the five registry folders. It sets abando when the user cancels.
    ''' </summary>
    Private Sub charginsreg()

        Dim instl As String
        Dim ty As Byte

        ' Cleared first so that an earlier cancellation does not stop the sequence in
        ' Button20_Click.
        abando = False


        sortim = 1
        genrim = 1
        proginstall = New Form2
        ' The dialog is shown again until it closes with OK or Cancel. Any other result reopens
        ' it.
        Do
            proginstall.ShowDialog()
        Loop Until proginstall.DialogResult = DialogResult.Cancel Or proginstall.DialogResult = DialogResult.OK
        If proginstall.DialogResult = DialogResult.Cancel Then abando = True : Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        Dim nomfin As String
        Dim instprop As StreamReader
        Dim ttt As String

        CheckedListBox1.Items.Clear()

        ' The same file name is looked up in each of the five folders in turn.
        For ty = 0 To 4

            Select Case ty
                Case 0
                    instl = "cla"
                Case 1
                    instl = "cus"
                Case 2
                    instl = "lma"
                Case 3
                    instl = "use"
                Case 4
                    instl = "ccf"
            End Select

            nomfin = Application.StartupPath & "\imginst\reg\" & instl & "\" & nominstall
            ' Keeps the chosen name visible. extrins later reads it back from this label as its
            ' file name.
            Label74.Text = nominstall
            Dim infot As FileInfo = New FileInfo(nomfin)
            ' A missing file calls compmq3 and leaves the whole method. Later folders and inibas
            ' are then skipped, and abando stays False, so Button20_Click carries on with the next
            ' stages.
            If infot.Exists = False Then compmq3() : Exit Sub
            instprop = New StreamReader(nomfin)
            ttt = instprop.ReadToEnd
            Dim sparse() As String = ttt.Split(Chr(13))
            Dim splign As String
            Dim maxva, yy As Integer
            Dim cc, bb As Integer


            maxva = sparse.GetUpperBound(0)
            ProgressBar1.Maximum = sparse.GetUpperBound(0)
            For Each splign In sparse
                ' The Tend//// terminator and empty pieces are dropped, and only pieces starting
                ' with key or val are listed.
                If splign <> "" And splign <> "Tend////" Then
                    If Mid(splign, 1, 3) = "key" Or Mid(splign, 1, 3) = "val" Then CheckedListBox1.Items.Add(splign)
                End If
                ProgressBar1.Value = cc
                cc += 1
                If cc > bb + 50 Then
                    Label2.Text = lng(172) & " : " & cc.ToString
                    Label2.Update()
                    bb = cc
                    CheckedListBox1.Update()
                End If
            Next
            ' In VB, locals declared in a loop body without an initializer keep their value on the
            ' next pass. Without this reset, cc would start at the previous file's count and could
            ' exceed the next Maximum, making the Value assignment throw
            ' ArgumentOutOfRangeException.
            cc = 0
            bb = 0
            instprop.Close()


        Next ty
        inibas()
    End Sub

    ''' <summary>
    ''' Shows exactly one of three views: index 0 for the key/val list, 1 for the two rich text
    ''' boxes with Label32 and Button26, and 2 for ListView9. Label17 shows an item count, except
    ''' for index 1, where it shows the character length of RichTextBox2. Other indexes change
    ''' nothing.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.SelectedIndex = 0 Then RichTextBox1.Visible = False : RichTextBox2.Visible = False : ListView9.Visible = False : CheckedListBox1.Visible = True : Label32.Visible = False : Button26.Visible = False : Label17.Text = lng(173) & " : " & CheckedListBox1.Items.Count.ToString
        If ComboBox6.SelectedIndex = 1 Then RichTextBox1.Visible = True : RichTextBox2.Visible = True : CheckedListBox1.Visible = False : ListView9.Visible = False : Label32.Visible = True : Button26.Visible = True : Label17.Text = lng(173) & " : " & RichTextBox2.Text.Length.ToString
        If ComboBox6.SelectedIndex = 2 Then RichTextBox1.Visible = False : RichTextBox2.Visible = False : ListView9.Visible = True : CheckedListBox1.Visible = False : Label32.Visible = False : Button26.Visible = False : Label17.Text = lng(173) & " : " & ListView9.Items.Count.ToString
    End Sub

    ''' <summary>
    ''' Empties every list, list view and rich text box that the loading methods fill, so a new load
    ''' does not append to old results.
    ''' </summary>
    Private Sub freemem()
        CheckedListBox1.Items.Clear()
        ListView9.Items.Clear()
        RichTextBox1.Clear()
        RichTextBox2.Clear()
        CheckedListBox10.Items.Clear()
        ListView17.Items.Clear()
        ListView16.Items.Clear()
        ListView15.Items.Clear()
        ListView14.Items.Clear()
        RichTextBox3.Clear()
        RichTextBox4.Clear()
        CheckedListBox19.Items.Clear()
        ListView6.Items.Clear()
        ListView5.Items.Clear()
        RichTextBox5.Clear()
        RichTextBox6.Clear()
        CheckedListBox4.Items.Clear()
        ListView13.Items.Clear()
        ListView10.Items.Clear()
        RichTextBox7.Clear()
        RichTextBox8.Clear()

    End Sub
	
  ''' <summary>
  ''' Runs the full load in a fixed order, because each stage uses the nominstall value chosen in
  ''' charginsreg.
  ''' </summary>
  Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        freemem()

        ' ProgressBar2 is a stage meter with fixed steps (10, 40, 75 and 100), not a count of
        ' lines.
        ProgressBar2.Maximum = 100
        ProgressBar2.Value = 10


        charginsreg()


        ' The user cancelled the file dialog, so both bars are reset and no later stage runs.
        If abando = True Then
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            Exit Sub
        End If


        ProgressBar2.Value = 40

        chargins()
        ProgressBar2.Value = 75
        chargmod()
        ProgressBar2.Value = 100

        ' The bar is returned to 0 straight after reaching 100, ready for the next run.
        ProgressBar2.Value = 0
  End Sub
  ''' <summary>
  ''' For each registry folder, writes the header lines to the rich text boxes. It then pairs each
  ''' line after a Befor marker with the line at the same offset after the following After marker,
  ''' colouring differing pairs green and identical pairs black.
  ''' </summary>
  Private Sub chargmod()
        Dim ty As Byte
        Dim instl As String

        sortim = 2
        genrim = 1
        ' Form2 is not shown here. Unless its constructor sets a DialogResult, neither check
        ' matches and nominstall keeps the name chosen in charginsreg.
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem

        RichTextBox1.Clear()
        RichTextBox2.Clear()
        For ty = 0 To 4

            Select Case ty
                Case 0
                    instl = "cla"
                Case 1
                    instl = "cus"
                Case 2
                    instl = "lma"
                Case 3
                    instl = "use"
                Case 4
                    instl = "ccf"
            End Select

            Dim nomfin As String = Application.StartupPath & "\imginst\reg\" & instl & "\" & nominstall
            Dim infot As FileInfo = New FileInfo(nomfin)
            ' A missing file calls compmq3 and ends the method. An empty file is skipped with
            ' Continue For, so the next folder is still read.
            If infot.Exists = False Then compmq3() : Exit Sub
            If infot.Length = 0 Then Continue For

            ' Three independent readers are opened on one file. mq makes a first pass for headers
            ' and counting, instprop follows the Befor sections and mp follows the After sections.
            Dim instprop As StreamReader = New StreamReader(nomfin)

            Dim mp As StreamReader = New StreamReader(nomfin)

            Dim mq As StreamReader = New StreamReader(nomfin)

            Dim lig, ttt As String
            Dim totlig As Integer = 0
            ' The loop ends only on a line exactly equal to Tend////, so each file must contain
            ' that line.
            Do
                lig = mq.ReadLine

                ' Mid from position 10 drops the first nine characters, which hold the line's tag,
                ' and keeps the rest.
                If Mid(lig, 1, 3) = "New" Then
                    RichTextBox2.SelectionColor = Color.Green
                    Me.RichTextBox2.AppendText("ND : " & Mid(lig, 10) & Chr(13))
                End If

                If Mid(lig, 1, 3) = "kBe" Then
                    RichTextBox1.SelectionColor = Color.Green
                    Me.RichTextBox1.AppendText("MD : " & Mid(lig, 10) & Chr(13))
                End If

                If Mid(lig, 1, 3) = "kAf" Then
                    RichTextBox2.SelectionColor = Color.Green
                    Me.RichTextBox2.AppendText("MD : " & Mid(lig, 10) & Chr(13))
                End If

                ' Every line not starting with key or val is counted, markers included. Half of
                ' this count sizes the progress bar.
                If Mid(lig, 1, 3) <> "key" And Mid(lig, 1, 3) <> "val" Then totlig += 1
            Loop Until lig = "Tend////"

            Dim pos, mod1, mod2 As String
            Dim cpt As Integer = 0, tlig As Integer
            ' CInt rounds halves to even: a totlig of 101 gives 50.5, which becomes 50, while 103
            ' gives 51.5, which becomes 52. The guard before each Value assignment keeps Value
            ' below totlig / 2.
            ProgressBar1.Maximum = CInt(totlig / 2)
            Do
                ' Each reader advances until it reaches its own marker, instprop to Befor and mp
                ' to After, then stands still while the other catches up.
                Do
                    If Not pos = "Befor" Then pos = instprop.ReadLine
                    If Not mod1 = "After" Then mod1 = mp.ReadLine()
                Loop Until (mod1 = "After" And pos = "Befor") Or mod1 = "Tend////" Or pos = "Tend////"
                ' If either reader hits the terminator before both markers are found, there are no
                ' more pairs to compare.
                If mod1 = "Tend////" Or pos = "Tend////" Then
                    Exit Do
                Else
                    ' Both readers now advance one line at a time, so the k-th line after Befor is
                    ' compared with the k-th line after After. The pass stops when mod1 reaches
                    ' the next Befor or the terminator.
                    Do
                        cpt += 1
                        pos = instprop.ReadLine
                        mod1 = mp.ReadLine
                        ' Marker lines read by instprop are not printed.
                        If Not pos = "Befor" And Not pos = "After" Then

                            ' Lines starting with data get a blank line before them in their own
                            ' box.
                            If Mid(pos, 1, 4) = "data" Then Me.RichTextBox1.AppendText(Chr(13))
                            If Mid(mod1, 1, 4) = "data" Then Me.RichTextBox2.AppendText(Chr(13))

                            ' Differing pairs are written green and identical pairs black, each
                            ' box receiving its side of the pair.
                            If mod1 <> pos Then
                                RichTextBox1.SelectionColor = Color.Green
                                RichTextBox2.SelectionColor = Color.Green
                                Me.RichTextBox1.AppendText(pos & Chr(13))
                                Me.RichTextBox2.AppendText(mod1 & Chr(13))
                            Else
                                RichTextBox1.SelectionColor = Color.Black
                                RichTextBox2.SelectionColor = Color.Black
                                Me.RichTextBox1.AppendText(pos & Chr(13))
                                Me.RichTextBox2.AppendText(mod1 & Chr(13))
                            End If
                            If cpt < (totlig / 2) Then ProgressBar1.Value = cpt
                            ProgressBar1.Update()
                        End If
                    Loop Until mod1 = "Befor" Or mod1 = "Tend////"
                End If

            Loop Until mod1 = "Tend////"
            ' Closes all three readers before the next folder.
            instprop.Close()
            mp.Close()
            mq.Close()
            ProgressBar1.Value = 0
        Next ty
        ' extrins disables Button26 while it runs, and this re-enables it.
        Button26.Enabled = True
    End Sub

    ''' <summary>
    ''' Same walk as chargmod, but data headers and differing line pairs are compared field by field
    ''' on semicolons, with matching fields green and differing or extra fields red.
    ''' </summary>
    Private Sub extrins()
        Dim ty As Byte
        Dim instl As String

        sortim = 2
        genrim = 1
        proginstall = New Form2
        If proginstall.DialogResult = DialogResult.Cancel Then Exit Sub
        If proginstall.DialogResult = DialogResult.OK Then nominstall = proginstall.ListBox1.SelectedItem
        RichTextBox1.Clear()
        RichTextBox2.Clear()
        ' The name shown in Label74, set by charginsreg, replaces nominstall for all five folders.
        nominstall = Label74.Text

        For ty = 0 To 4

            Select Case ty
                Case 0
                    instl = "cla"
                Case 1
                    instl = "cus"
                Case 2
                    instl = "lma"
                Case 3
                    instl = "use"
                Case 4
                    instl = "ccf"
            End Select

            Dim nomfin As String = Application.StartupPath & "\imginst\reg\" & instl & "\" & nominstall
            Dim infot As FileInfo = New FileInfo(nomfin)
            If infot.Exists = False Then compmq3() : Exit Sub
            If infot.Length = 0 Then Continue For

            Dim instprop As StreamReader = New StreamReader(nomfin)

            Dim mp As StreamReader = New StreamReader(nomfin)

            Dim mq As StreamReader = New StreamReader(nomfin)

            Dim lig As String, ttt As Object
            Dim totlig As Integer = 0
            Button26.Enabled = False
            Do
                lig = mq.ReadLine
                If Mid(lig, 1, 3) = "New" Then
                    RichTextBox2.SelectionColor = Color.Red
                    Me.RichTextBox2.AppendText("ND : " & Mid(lig, 10) & Chr(13))
                End If
                If Mid(lig, 1, 3) = "kBe" Then
                    'NOUVELLE GESTION AVEC DATA!
                    If Mid(lig, 10, 4) = "dat " Then
                        RichTextBox1.SelectionColor = Color.Green
                        ' Text up to the \> delimiter is shown green. For example, with dat a
                        ' starting at position 10 and \> at 15, the length is 15 − 10 = 5, giving
                        ' dat a, and the red rest begins at 15 with \>. A line without \> makes
                        ' InStr return 0, so the negative length makes Mid throw.
                        Dim strr = Mid(lig, 10, InStr(lig, "\>", CompareMethod.Text) - 10)
                        Me.RichTextBox1.AppendText("MD : " & strr)
                        RichTextBox1.SelectionColor = Color.Red
                        Dim strr2 = Mid(lig, Len(strr) + 10)
                        Me.RichTextBox1.AppendText(strr2 & Chr(13))
                    End If
                    'ANCIENNE GESTION DES DATA!
                    If Mid(lig, 10, 4) = "data" Then
                        RichTextBox1.SelectionColor = Color.Green
                        ' Older header format: the part before {[ is shown green, and the part
                        ' from {[ on is kept rather than printed.
                        Dim strr = Mid(lig, 10, InStr(lig, "{[", CompareMethod.Text) - 10)
                        Me.RichTextBox1.AppendText("MD : " & strr)
                        RichTextBox1.SelectionColor = Color.Red
                        ' ttt holds the Before side's remainder so that the next kAf data line can
                        ' be compared with it field by field.
                        ttt = Mid(lig, Len(strr) + 10)
                    End If
                End If
                If Mid(lig, 1, 3) = "kAf" Then
                    'NOUVELLE GESTION AVEC DATA!
                    If Mid(lig, 10, 4) = "dat " Then
                        RichTextBox2.SelectionColor = Color.Green
                        Dim strr = Mid(lig, 10, InStr(lig, "\>", CompareMethod.Text) - 10)
                        Me.RichTextBox2.AppendText("MD : " & strr)
                        RichTextBox2.SelectionColor = Color.Red
                        Dim strr2 = Mid(lig, Len(strr) + 10)
                        Me.RichTextBox2.AppendText(strr2 & Chr(13))
                    End If
                    'ANCIENNE GESTION DES DATA
                    If Mid(lig, 10, 4) = "data" Then
                        ' Relies on a preceding kBe data line having set ttt. ttt is an Object, so
                        ' its Split call is late bound.
                        RichTextBox2.SelectionColor = Color.Green
                        Dim strr = Mid(lig, 10, InStr(lig, "{[", CompareMethod.Text) - 10)
                        Me.RichTextBox2.AppendText("MD : " & strr)
                        RichTextBox2.SelectionColor = Color.Red
                        Dim strr2 = Mid(lig, Len(strr) + 10)
                        Dim tttzn() As String
                        Dim fixmz As Integer
                        Dim tttzn2() As String
                        Dim aff As Integer

                        tttzn = ttt.Split(";")
                        tttzn2 = strr2.Split(";")
                        ' The three tests together set fixmz to the larger of the two upper
                        ' bounds.
                        If tttzn.GetUpperBound(0) > tttzn2.GetUpperBound(0) Then fixmz = tttzn.GetUpperBound(0)
                        If tttzn.GetUpperBound(0) < tttzn2.GetUpperBound(0) Then fixmz = tttzn2.GetUpperBound(0)
                        If tttzn.GetUpperBound(0) = tttzn2.GetUpperBound(0) Then fixmz = tttzn.GetUpperBound(0)
                        ' Example: {[a;b;c against {[a;x. Index 0 is equal, so both sides are
                        ' green. Index 1 differs, so b and x are red. Index 2 exists only on the
                        ' left, so c is red in RichTextBox1 alone.
                        For aff = 0 To fixmz
                            If aff <= tttzn.GetUpperBound(0) And aff <= tttzn2.GetUpperBound(0) Then
                                If tttzn2(aff) = tttzn(aff) Then
                                    RichTextBox1.SelectionColor = Color.Green
                                    RichTextBox2.SelectionColor = Color.Green
                                Else
                                    RichTextBox1.SelectionColor = Color.Red
                                    RichTextBox2.SelectionColor = Color.Red
                                End If
                                Me.RichTextBox1.AppendText(tttzn(aff) & Chr(59))
                                Me.RichTextBox2.AppendText(tttzn2(aff) & Chr(59))
                            End If
                            ' Fields present on only one side are written red in that side's box
                            ' only.
                            If aff > tttzn.GetUpperBound(0) And aff <= tttzn2.GetUpperBound(0) Then
                                RichTextBox2.SelectionColor = Color.Red
                                Me.RichTextBox2.AppendText(tttzn2(aff) & Chr(59))
                            End If
                            If aff <= tttzn.GetUpperBound(0) And aff > tttzn2.GetUpperBound(0) Then
                                RichTextBox1.SelectionColor = Color.Red
                                Me.RichTextBox1.AppendText(tttzn(aff) & Chr(59))
                            End If
                        Next

                        ' Ends the field lists with a line break in both boxes.
                        Me.RichTextBox1.AppendText(Chr(13))
                        Me.RichTextBox2.AppendText(Chr(13))
                    End If
                End If
                If Mid(lig, 1, 3) <> "key" And Mid(lig, 1, 3) <> "val" Then totlig += 1
            Loop Until lig = "Tend////"

            ' pos and mod1 have no initializer, so they carry their last values into the next
            ' folder. cpt and totlig are re-initialised on each pass.
            Dim pos, mod1, mod2 As String
            Dim cpt As Integer = 0, tlig As Integer
            ProgressBar1.Maximum = CInt(totlig / 2)
            Dim lg1() As String
            Dim lg2() As String
            Dim cglen1, cglen2, cga, cgb, cgc, cgd, cge As Integer
            Do
                Do
                    If Not pos = "Befor" Then pos = instprop.ReadLine
                    If Not mod1 = "After" Then mod1 = mp.ReadLine()
                Loop Until (mod1 = "After" And pos = "Befor") Or mod1 = "Tend////" Or pos = "Tend////"
                If mod1 = "Tend////" Or pos = "Tend////" Then
                    Exit Do
                Else
                    Do
                        cpt += 1
                        pos = instprop.ReadLine
                        mod1 = mp.ReadLine
                        If Not pos = "Befor" And Not pos = "After" Then
                            If Mid(pos, 1, 4) = "data" Then Me.RichTextBox1.AppendText(Chr(13))
                            If Mid(mod1, 1, 4) = "data" Then Me.RichTextBox2.AppendText(Chr(13))
                            ' A differing pair is split on semicolons and coloured per field, like
                            ' the data headers above. Identical pairs are written whole in black.
                            If mod1 <> pos Then
                                RichTextBox1.SelectionColor = Color.Green
                                RichTextBox2.SelectionColor = Color.Green
                                lg1 = pos.Split(";")
                                lg2 = mod1.Split(";")
                                ' cglen1 becomes the larger upper bound, so every field on either
                                ' side is visited.
                                If lg1.GetUpperBound(0) > lg2.GetUpperBound(0) Then cglen1 = lg1.GetUpperBound(0)
                                If lg1.GetUpperBound(0) < lg2.GetUpperBound(0) Then cglen1 = lg2.GetUpperBound(0)
                                If lg1.GetUpperBound(0) = lg2.GetUpperBound(0) Then cglen1 = lg1.GetUpperBound(0)
                                For cga = 0 To cglen1
                                    If cga <= lg1.GetUpperBound(0) And cga <= lg2.GetUpperBound(0) Then
                                        If lg2(cga) = lg1(cga) Then
                                            RichTextBox1.SelectionColor = Color.Green
                                            RichTextBox2.SelectionColor = Color.Green
                                        Else
                                            RichTextBox1.SelectionColor = Color.Red
                                            RichTextBox2.SelectionColor = Color.Red
                                        End If
                                        Me.RichTextBox1.AppendText(lg1(cga) & Chr(59))
                                        Me.RichTextBox2.AppendText(lg2(cga) & Chr(59))
                                    End If
                                    If cga > lg1.GetUpperBound(0) And cga <= lg2.GetUpperBound(0) Then
                                        RichTextBox2.SelectionColor = Color.Red
                                        Me.RichTextBox2.AppendText(lg2(cga) & Chr(59))
                                    End If
                                    If cga <= lg1.GetUpperBound(0) And cga > lg2.GetUpperBound(0) Then
                                        RichTextBox1.SelectionColor = Color.Red
                                        Me.RichTextBox1.AppendText(lg1(cga) & Chr(59))
                                    End If
                                Next
                                Me.RichTextBox1.AppendText(Chr(13))
                                Me.RichTextBox2.AppendText(Chr(13))
                            Else
                                RichTextBox1.SelectionColor = Color.Black
                                RichTextBox2.SelectionColor = Color.Black
                                Me.RichTextBox1.AppendText(pos & Chr(13))
                                Me.RichTextBox2.AppendText(mod1 & Chr(13))
                            End If
                            If cpt < (totlig / 2) Then ProgressBar1.Value = cpt
                            ProgressBar1.Update()
                        End If
                    Loop Until mod1 = "Befor" Or mod1 = "Tend////"
                End If

            Loop Until mod1 = "Tend////"
            instprop.Close()
            mp.Close()
            mq.Close()


        Next ty
        ' The bar is reset once after all folders, not after each one as in chargmod.
        ProgressBar1.Value = 0



    End Sub
End Class
