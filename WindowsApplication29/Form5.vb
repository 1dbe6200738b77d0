' Runs a serial-number registration and trial-period check stored under HKLM\Software\hdo, with
' values keyed to the id that RecupIdHdd returns for drive C. On load, tester decodes the stored
' DWs value and compares it with the reference codes in mat; a match closes the form with serval
' True. Otherwise testerd decodes the install date in DWss and shows the days left, which decides
' whether Button2 (continue) is enabled. The five text boxes collect a 25-character serial, five
' characters each. valider checks that serial and stores it, encoded, in DWs. Button1 and Button2
' close the form with serval set to False or True.
Imports Microsoft.Win32
Imports System.IO
Public Class Form5

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Set by compmq when the icon or background file is missing, so that Form6_Activated closes
    ''' the form with serval False.
    ''' </summary>
    Dim permno As Boolean = False
    ''' <summary>
    ''' Each of the first four boxes uppercases its text, and once it holds exactly 5 characters it
    ''' locks itself and passes focus to the next box, so the serial is entered strictly left to
    ''' right.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        TextBox1.Text = TextBox1.Text.ToUpper
        If Len(TextBox1.Text) = 5 Then
            TextBox1.Enabled = False
            TextBox2.Enabled = True
            TextBox2.Focus()
        Else
            ' Setting Text moves the caret, so a Ctrl+Right keystroke puts it back after the typed
            ' text.
            SendKeys.SendWait("^{RIGHT}")
        End If
    End Sub
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        TextBox2.Text = TextBox2.Text.ToUpper
        If Len(TextBox2.Text) = 5 Then
            TextBox2.Enabled = False
            TextBox3.Enabled = True
            TextBox3.Focus()
        Else
            SendKeys.SendWait("^{RIGHT}")
        End If
    End Sub
    Private Sub TextBox3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        TextBox3.Text = TextBox3.Text.ToUpper
        If Len(TextBox3.Text) = 5 Then
            TextBox3.Enabled = False
            TextBox4.Enabled = True
            TextBox4.Focus()
        Else
            SendKeys.SendWait("^{RIGHT}")
        End If
    End Sub
    Private Sub TextBox4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.TextChanged
        TextBox4.Text = TextBox4.Text.ToUpper
        If Len(TextBox4.Text) = 5 Then
            TextBox4.Enabled = False
            TextBox5.Enabled = True
            TextBox5.Focus()
        Else
            SendKeys.SendWait("^{RIGHT}")
        End If
    End Sub
    ''' <summary>
    ''' The last box has no box to hand over to, so a full group sends Enter, which reaches
    ''' TextBox5_KeyPress and starts the check.
    ''' </summary>
    Private Sub TextBox5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.TextChanged
        TextBox5.Text = TextBox5.Text.ToUpper
        SendKeys.SendWait("^{RIGHT}")
        If TextBox5.Text.Length = 5 Then
            SendKeys.Send("{ENTER}")
        End If
    End Sub
    ''' <summary>
    ''' Fires on the next key once 5 characters are present, normally the Enter sent above. OK
    ''' validates the serial and Cancel quits through Button1 with serval False.
    ''' </summary>
    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        If Len(TextBox5.Text) = 5 Then
            TextBox5.Enabled = False
            If MsgBox(lng(272), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Call valider()
            Else
                Button1.PerformClick()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same confirm-then-validate sequence as TextBox5_KeyPress, without the length test.
    ''' </summary>
    Private Sub oii()
        TextBox5.Enabled = False
        If MsgBox(lng(272), MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Call valider()
        Else
            Button1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Reference character codes for the 25 serial positions, filled in Form1_Load and used by both
    ''' valider and tester.
    ''' </summary>
    Dim mat(24) As Object
    Dim mat2(24) As Object
    ''' <summary>
    ''' Joins the five boxes into the serial. If every character matches mat, it encodes the serial
    ''' with the disk id, stores the result and enables Button2. Otherwise it reports the failure
    ''' and closes.
    ''' </summary>
    Private Sub valider()
        Dim serie As String = TextBox1.Text & TextBox2.Text & TextBox3.Text & TextBox4.Text & TextBox5.Text
        Dim carac As String
        Dim est As Integer
        For t = 0 To 24
            carac = Mid(serie, t + 1, 1)
            ' A position passes when its character code is within 1 of mat(t). The comparisons are
            ' strict, so mat(t) = 78 accepts codes 77, 78 and 79.
            If mat(t) > Asc(carac) - 2 And mat(t) < Asc(carac) + 2 Then
                est = est + 1
            End If
        Next
        If est = 25 Then
            Dim idh As String = RecupIdHdd("c:\")
            Dim len1 As Integer = Len(idh)
            Dim idok As String
            ' Repeats the disk id end to end until it reaches at least 25 characters, then cuts it
            ' to 25, so each serial position has an id character.
            Do
                For i = 0 To len1 - 1
                    Dim car As String = Mid(idh, i + 1, 1)
                    idok = idok & car
                Next i
            Loop Until Len(idok) >= 25
            idok = Mid(idok, 1, 25)
            Dim tx As String
            Dim t As Integer
            Dim mat1(24) As Object
            For t = 0 To 24
                tx = Mid(idok, t + 1, 1)
                mat1(t) = tx
            Next
            Dim id As String
            Dim mat3(24) As Object
            For t = 0 To 24
                id = Mid(serie, t + 1, 1)
                mat3(t) = id
            Next
            Dim mat4(24) As Object
            Dim dws As Object
            For t = 0 To 24
                ' Each stored group is the decimal sum of two character codes, for example 65 + 66
                ' gives "131". tester reads back three digits per position, so this layout relies
                ' on every sum having three digits.
                mat4(t) = Asc(mat1(t)) + Asc(mat3(t))
                dws = dws & mat4(t)
            Next

            Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").SetValue("DWs", dws)
            ' DWsss is set to "1" here after a successful registration, while Form1_Load sets it
            ' to "0" while the trial is running.
            Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").SetValue("DWsss", "1")
            MsgBox(lng(584))
            Button2.Enabled = True
            Button2.Focus()
            Dim f5 As New Form5
            f5.Close()
        Else
            ' A wrong serial closes the form without setting serval here.
            MsgBox(lng(273) & Chr(13) & lng(274))
            Me.Close()
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Appliquer_Style_XP(Me)
        Try
            Me.Icon = New Icon(Application.StartupPath & "\" & "logoicotray.ico")
            Me.BackgroundImage = Image.FromFile(Application.StartupPath & "\" & "fondhg.jpg")
        Catch err As FileNotFoundException
            Call compmq()
        End Try
        TextBox2.Enabled = False
        TextBox3.Enabled = False
        TextBox4.Enabled = False
        TextBox5.Enabled = False
        Label1.Text = lng(266)
        Label2.Text = lng(267)
        Label3.Text = lng(268)
        Label5.Text = lng(269)
        Button1.Text = lng(270)
        Button2.Text = lng(271)
        ' DWs holds the encoded serial and DWss the encoded first-run date. When both are empty,
        ' today's date is encoded and stored as the trial start.
        Dim datinst As String = CType(Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").GetValue("DWs"), String)
        Dim datdera As String = CType(Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").GetValue("DWss"), String)
        ' The table must be filled before tester runs, because tester compares against it.
        mat(0) = 78
        mat(1) = 80
        mat(2) = 84
        mat(3) = 76
        mat(4) = 82
        mat(5) = 70
        mat(6) = 68
        mat(7) = 66
        mat(8) = 52
        mat(9) = 85
        mat(10) = 90
        mat(11) = 67
        mat(12) = 78
        mat(13) = 77
        mat(14) = 76
        mat(15) = 57
        mat(16) = 57
        mat(17) = 90
        mat(18) = 89
        mat(19) = 52
        mat(20) = 53
        mat(21) = 84
        mat(22) = 76
        mat(23) = 70
        mat(24) = 68
        Dim datserial As String
        Dim joursrest As Integer
        If datinst = "" And datdera = "" Then
            enterdate(datserial)
            Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").SetValue("DWss", datserial)
        End If
        Dim erz As Boolean = False
        ' erz becomes True only when a stored serial decodes to one that matches mat.
        tester(erz)
        If erz = False Then
            Dim hyt As Boolean = False
            testerd(hyt, joursrest)
            If hyt = False Then
                Button2.Enabled = False
                Label4.Text = "0"
                Label5.Text = lng(592)
            End If
            If hyt = True Then
                Button2.Enabled = True
                ' joursrest comes from testerd. A value of 0 or 1 shows the lng(592) text instead
                ' of lng(269).
                Label4.Text = joursrest
                If joursrest > 1 Then
                    Label5.Text = lng(269)
                End If
                If joursrest < 2 Then
                    Label5.Text = lng(592)
                End If
                Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").SetValue("DWsss", "0")
            End If
        Else
            serval = True
        End If
    End Sub
    ''' <summary>
    ''' Reverses valider's encoding. Each 3-digit group of DWs minus the code of the matching
    ''' disk-id character gives back a serial character, which is then checked against mat with the
    ''' same ±1 tolerance. On Error Resume Next makes any failing step continue with the next
    ''' statement.
    ''' </summary>
    Private Sub tester(ByRef rvbnmt)
        On Error Resume Next
        Dim datin As String = CType(Registry.LocalMachine.CreateSubKey("Software").OpenSubKey("hdo").GetValue("DWs"), String)
        Dim t As Integer
        Dim mat1(24) As Object
        For t = 0 To 24
            mat1(t) = Mid(datin, ((t * 3) + 1), 3)
        Next
        Dim idh As String = RecupIdHdd("c:\")
        Dim len1 As Integer = Len(idh)
        Dim idok As String
        Do
            For i = 0 To len1 - 1
                Dim car As String = Mid(idh, i + 1, 1)
                idok = idok & car
            Next i
        Loop Until Len(idok) >= 25
        idok = Mid(idok, 1, 25)
        Dim tx As String
        Dim mat2(24) As Object
        For t = 0 To 24
            tx = Mid(idok, t + 1, 1)
            mat2(t) = tx
        Next
        Dim mat3(24) As Object
        For t = 0 To 24
            mat3(t) = mat1(t) - Asc(mat2(t))
        Next
        Dim mat4(24) As Object
        Dim ch As String
        For t = 0 To 24
            mat4(t) = Chr(mat3(t))
            ch = ch & mat4(t)
        Next
        Dim carac As String
        Dim est As Integer
        For t = 0 To 24
            carac = Mid(ch, t + 1, 1)
            If mat(t) > Asc(carac) - 2 And mat(t) < Asc(carac) + 2 Then
                est = est + 1
            End If
        Next
        ' A mismatch calls valider, which reads the text boxes. A match sets the ByRef flag and
        ' closes the form.
        If est <> 25 Then
            valider()

        Else
            rvbnmt = True
            Close()
        End If

    End Sub
    ''' <summary>
    ''' Decodes the trial start date from DWss and sets sdatmm to whether the one-month trial is
    ''' still running. When it is, datresfin receives the days remaining.
    ''' </summary>
    Private Sub testerd(ByRef sdatmm, ByRef datresfin)
        Dim ch As String
        Dim c As Integer = 1
        Dim datd As Date
        Dim datf As Date
        Dim datfA As Date
        Dim datfM As Date
        Dim datden As String = Registry.LocalMachine.CreateSubKey("Software").OpenSubKey("hdo").GetValue("DWss")
        If datden = "" Then
            enterdate(datden)
        End If
        Dim idh As String = RecupIdHdd("c:\")
        Dim mat1() = New Object(Len(datden) / 3) {}
        Dim mat2() = New Object(Len(datden) / 3) {}
        Dim mat3() = New Object(Len(datden) / 3) {}
        Dim iv As Integer
        Dim zf As String
        For i1 = 1 To Len(datden) Step 3
            zf = Mid(datden, i1, 3)
            ' enterdate pads sums below 100 with "X" so each group is 3 characters. The pad is
            ' removed before subtracting.
            If Mid(zf, 3, 1) = "X" Then
                zf = Mid(zf, 1, 2)
            End If
            mat1(iv) = zf
            iv = iv + 1
        Next
        For t As Integer = 0 To Len(datden) / 3 - 1
            ' The disk-id characters are cycled from position 1, as in enterdate, so each date
            ' character is paired with the same id character it was encoded with.
            mat2(t) = Asc(Mid(idh, c, 1))
            c = c + 1
            If c > Len(idh) Then
                c = 1
            End If
        Next
        For t As Integer = 0 To Len(datden) / 3 - 1
            mat3(t) = mat1(t) - mat2(t)
            ch = ch & Chr(mat3(t))
        Next
        ' The decoded text is converted to a Date implicitly, so it must parse in the same date
        ' format that Date.Today produced in enterdate.
        datf = ch
        datd = Date.Today
        datfA = datf
        datfM = datf.AddMonths(1)
        ' CompareTo returns 1 once today is past start plus one month. Form13 is shown, and a Tag
        ' of 1 quits through Button1.
        If datd.CompareTo(datfM) = 1 Then
            Dim jsu As New Form13
            jsu.ShowDialog()
            If jsu.Tag = 1 Then
                Button1.PerformClick()
            End If
            sdatmm = False
        Else
            sdatmm = True
            Dim tt1 As Integer = datd.Day
            Dim tt2 As Integer = datd.Month
            Dim tt3 As Integer = datfM.Day
            Dim tt4 As Integer = datfM.Month
            ' Start 10 Jan gives an end of 10 Feb. On 5 Feb the result is 10 - 5 = 5. On 25 Jan it
            ' is 10 + (31 - 25) = 16.
            If tt2 = tt4 Then
                datresfin = tt3 - tt1
            End If
            If tt2 <> tt4 Then
                Dim qqt3 As Integer = tt3
                Dim qqt1 As Integer = System.DateTime.DaysInMonth(datd.Year, datd.Month) - datd.Day
                datresfin = qqt3 + qqt1
            End If
        End If
        ' A current date earlier than the stored start also ends the trial and closes the form.
        If datd.CompareTo(datfA) = -1 Then
            sdatmm = False
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Encodes Date.Today's string form by adding each character's code to the code of a disk-id
    ''' character, cycling through the id. It returns the result and also writes it to DWss.
    ''' </summary>
    Private Sub enterdate(ByRef datserial As Object)
        Dim dat As String = Date.Today
        Dim ch As String
        Dim idh As String = RecupIdHdd("c:\")
        Dim d As String = idh
        Dim mat1() As Integer
        ReDim mat1(Len(dat))
        Dim c As Integer = 1
        Dim mat2() As Integer
        ReDim mat2(Len(dat))
        Dim t As Integer
        For t = 0 To Len(dat) - 1
            mat1(t) = Asc(Mid(d, c, 1))
            c = c + 1
            If c > Len(d) Then
                c = 1
            End If
        Next
        Dim cr As String
        Dim e As Integer
        For Each cr In dat
            mat2(e) = Asc(cr)
            e = e + 1
        Next cr
        Dim mat3() = New String(Len(dat)) {}
        For t = 0 To Len(dat) - 1
            mat3(t) = mat2(t) + mat1(t)
            ' Sums below 100 get an "X" so testerd can split on fixed 3-character groups. For
            ' example, '/' (47) + '0' (48) gives "95X".
            If Val(mat3(t)) < 100 Then
                mat3(t) = mat3(t) & "X"
            End If
            ch = ch & mat3(t)
        Next
        datserial = ch
        Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("hdo").SetValue("DWss", datserial)
    End Sub
    ''' <summary>
    ''' Continues into the program, which serval True signals to the caller.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        serval = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Quits with serval False, and is also reached from the Cancel answers and the Form13 result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        serval = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shows a message for the missing image files and flags the form to close on activation.
    ''' </summary>
    Private Sub compmq()
        MsgBox(lng(508) & Chr(13) & lng(507))
        permno = True
    End Sub

    ''' <summary>
    ''' Closes the form as soon as it is shown when compmq has flagged a missing file during load.
    ''' </summary>
    Private Sub Form6_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If permno = True Then
            serval = False
            Me.Close()
        End If
    End Sub
End Class
