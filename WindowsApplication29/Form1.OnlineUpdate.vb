Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click


        ListBox9.Items.Clear()
        ListBox8.Items.Clear()

        Dim compmq As String
        Dim fichcomp, fichcomp2 As FileInfo
        Dim sr, sr2 As StreamReader
        Dim tex, STR, STR2 As String
        Dim racine As String
        Dim k As String
        Dim tempch As String
        Dim i, j As Integer
        Dim d, d1, d2 As Date
        Dim d3, d4 As Integer
        Dim p, p2 As String
        Dim dirInfo As DirectoryInfo
        Dim objTempFi, objtempfa As FileInfo
        Dim STR3 As String
        Dim STR4 As String
        Dim sr4, sr5 As StreamReader
        Dim temptb() As String
        Dim temptb2() As String
        Dim sw, sw2 As StreamWriter
        Dim wc As System.Net.WebClient
        Dim liveversi As Byte
        Dim str7, str8, str9, str11, str13 As String
        Dim cpt As Integer
        Dim recproxy As String
        Dim recportproxy As Integer

        ' VERIF DU PROXY ET DE SA CONFIGURATION

        Dim mypr As System.Net.WebProxy

        If CheckBox20.Checked = True Then

            If recproxy <> Nothing And Not recportproxy = 0 Then

                mypr = New System.Net.WebProxy(recproxy, recportproxy)
                Net.GlobalProxySelection.Select = mypr

            End If
        End If



        ' UPDATE _ DEBUT MAJ II
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 10
        ProgressBar2.Value = 10

        str8 = "http://www.updates.example/imgmaj/"
        str9 = "http://www.updates.example/imgmaj/HD Observer.exe"
        str11 = Nothing

        Dim stri As Boolean

        wc = New System.Net.WebClient

        ProgressBar1.Value = 20
        ProgressBar2.Value = 20

        ListBox9.Items.Add(lng(579) + "...")

        Try

            wc.DownloadFile("http://www.updates.example/maj/fichelive.dat", Application.StartupPath & "\Live\fichelive.dat")
            wc.DownloadFile("http://www.updates.example/maj/fichelive2.dat", Application.StartupPath & "\Live\fichelive2.dat")

        Catch ex As Net.WebException

            MsgBox(lng(214) + Chr(13) + lng(215))
            ListBox8.Items.Clear()
            ProgressBar1.Value = 0
            ProgressBar2.Value = 0
            ListBox9.Items.Clear()
            Exit Sub

        End Try

        ProgressBar1.Value = 25
        ProgressBar2.Value = 25

        p = Application.StartupPath & "\Live\fichelive.dat"
        p2 = Application.StartupPath & "\Live\fichelivecomp.dat"
        objTempFi = New FileInfo(p)
        objtempfa = New FileInfo(p2)

        If objTempFi.Exists = False Or objtempfa.Exists = False Then

            compmq3()

        Else

            sr = New StreamReader(p)
            sr2 = New StreamReader(p2)
            STR = sr.ReadToEnd()
            STR2 = sr2.ReadToEnd()
            sr.Close()
            sr2.Close()
            temptb = STR.Split("-"c)
            temptb2 = STR2.Split("-"c)
            j = 0
            d4 = 0
            For Each tex In temptb
                If d4 = 2 Then

                    d = CDate(temptb2(0))
                    d1 = CDate(temptb(j - 2))
                    If d.CompareTo(d1) = -1 Then
                        ListBox8.Items.Add(temptb(j))
                    End If
                    If d.CompareTo(d1) = 0 Then
                        d3 = CInt(temptb2(1))
                        d4 = CInt(temptb(j - 1))
                        If d3.CompareTo(d4) = -1 Then
                            ListBox8.Items.Add(temptb(j))
                        End If
                    End If
                    d4 = -1
                End If
                j = j + 1
                d4 = d4 + 1
            Next

            ' DEBUT MAJ 1

            ProgressBar1.Value = 45
            ProgressBar2.Value = 45

            Me.Update()

            Dim wc2 As New System.Net.WebClient
            For Each STR2 In ListBox8.Items
                str11 = str8 + STR2
                str7 = Application.StartupPath & "\tempfl\" & STR2
                Try

                    ListBox9.Items.Add(lng(580) + " : " + STR2)
                    wc2.DownloadFile(str11, str7)

                Catch ex As Net.WebException

                    MsgBox(lng(214) + Chr(13) + lng(215))
                    ListBox8.Items.Clear()
                    ProgressBar1.Value = 0
                    Exit Sub

                End Try
            Next

            ProgressBar1.Value = 65
            ProgressBar2.Value = 65


            compmq = Application.StartupPath
            For Each tex In compmq
                i = i + 1

                If tex = ":" Then
                    racine = Mid(compmq, 1, i) + "\"
                    str13 = Mid(compmq, i + 2, Len(compmq) - i)

                    Exit For
                End If
            Next

            dirInfo = New DirectoryInfo(racine)
            dirInfo.CreateSubdirectory(str13 & "\Live")

            fichcomp = New FileInfo((dirInfo.FullName) & str13 & "\Live" & "\fichelivecomp.dat")
            sw = fichcomp.CreateText()

            d1 = Date.Now

            For Each k In d1.ToString

                If Asc(k) = 32 Then
                    tempch = Mid(CStr(d1), 1, cpt) & "-" & Mid(CStr(d1), cpt + 2, 2) & Mid(CStr(d1), cpt + 5, 2)
                End If

                cpt = cpt + 1

            Next

            sw.Write(tempch)
            sw.Close()


            If ListBox8.Items.Count > 0 Then
                ListBox9.Items.Add(lng(216) + "...")
                liveversi = 1
            Else

                ListBox9.Items.Add(lng(217) + "...")
                liveversi = 0
            End If

            Me.Update()

            ProgressBar1.Value = 75
            ProgressBar2.Value = 75


            ' DEBUT MAJ 2


            ListBox9.Items.Add(lng(581) + "...")


            p = Application.StartupPath & "\Live\fichelive2.dat"
            p2 = Application.StartupPath & "\Live\fichelivecomp2.dat"
            objTempFi = New FileInfo(p)
            objtempfa = New FileInfo(p2)


            If objTempFi.Exists = False Or objtempfa.Exists = False Then
                compmq3()
            Else


                sr4 = New StreamReader(p)
                sr5 = New StreamReader(p2)
                STR3 = sr4.ReadToEnd()
                STR4 = sr5.ReadToEnd()
                sr4.Close()
                sr5.Close()
                temptb = STR3.Split("-"c)
                temptb2 = STR4.Split("-"c)
                stri = False
                d2 = CDate(temptb2(0))
                d1 = CDate(temptb(0))

                If d2.CompareTo(d1) = -1 Then
                    stri = True
                End If


                If d2.CompareTo(d1) = 0 Then
                    d3 = CInt(temptb2(1))
                    d4 = CInt(temptb(1))
                    If d3.CompareTo(d4) = -1 Then
                        stri = True
                    End If

                End If

                If stri = True Then

                    ListBox9.Items.Add(lng(580) + " : HD Observer.exe")

                    Try

                        wc.DownloadFile(str9, Application.StartupPath & "\tempexe\tempex.exe")

                    Catch ex As Net.WebException

                        MsgBox(lng(214) + Chr(13) + lng(215))
                        ListBox8.Items.Clear()
                        ProgressBar1.Value = 0

                        If liveversi = 1 Then

                            Shell(Application.StartupPath & "\Liveaction2.exe", AppWinStyle.NormalFocus)
                            Me.Close()

                        End If

                        Exit Sub

                    End Try

                Else
                    ListBox9.Items.Add(lng(218) + "...")
                End If


                ProgressBar1.Value = 85
                ProgressBar2.Value = 85

                dirInfo = New DirectoryInfo(racine)
                dirInfo.CreateSubdirectory(str13 & "\Live")

                fichcomp2 = New FileInfo((dirInfo.FullName) & str13 & "\Live" & "\fichelivecomp2.dat")
                sw2 = fichcomp2.CreateText()

                d1 = Date.Now
                tempch = ""
                k = ""
                cpt = 0

                For Each k In d1.ToString

                    If Asc(k) = 32 Then
                        tempch = Mid(CStr(d1), 1, cpt) & "-" & Mid(CStr(d1), cpt + 2, 2) & Mid(CStr(d1), cpt + 5, 2)
                    End If

                    cpt = cpt + 1

                Next

                sw2.Write(tempch)
                sw2.Close()

                Me.Update()

                ProgressBar1.Value = 90
                ProgressBar2.Value = 90


                Try

                    If stri = True Then
                        ListBox9.Items.Add(lng(582) + " : HD Observer.exe")
                        Shell(Application.StartupPath & "\Liveaction.exe", AppWinStyle.NormalFocus)
                        Me.Close()
                    End If

                Catch ex As System.IO.FileNotFoundException

                    MsgBox(lng(219) & Chr(13) & lng(220), MsgBoxStyle.Critical)
                    ProgressBar1.Value = 0

                    If liveversi = 1 Then

                        ListBox9.Items.Add(lng(582) + "...")
                        Shell(Application.StartupPath & "\Liveaction2.exe", AppWinStyle.NormalFocus)
                        Me.Close()

                    End If

                    Exit Sub

                End Try

                If liveversi = 1 Then

                    ListBox9.Items.Add(lng(582) + "...")
                    Shell(Application.StartupPath & "\Liveaction2.exe", AppWinStyle.NormalFocus)
                    Me.Close()

                End If

                ProgressBar1.Value = 100
                ProgressBar2.Value = 100
                ProgressBar1.Value = 0
                ProgressBar2.Value = 0

            End If
        End If

    End Sub


    Private Sub Button95_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button95.Click

        CheckBox25.Checked = True
        CheckBox28.Checked = True
        CheckBox31.Checked = True
        CheckBox34.Checked = True

    End Sub

    Private Sub Button96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button96.Click

        CheckBox25.Checked = True
        CheckBox28.Checked = False
        CheckBox31.Checked = False
        CheckBox34.Checked = False

    End Sub

    Private Sub Button115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button115.Click

        For i As Int16 = 0 To CheckedListBox15.Items.Count - 1
            CheckedListBox15.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub Button116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button116.Click

        For i As Int16 = 0 To CheckedListBox15.Items.Count - 1
            CheckedListBox15.SetItemChecked(i, False)
        Next

    End Sub

    Private Sub Button99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        cl12()

    End Sub

    Private Sub Button107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button107.Click

        If CheckedListBox19.Visible = True Then
            cl14()
        End If
        If ListView5.Visible = True Then
            cl12()
        End If
        If ListView6.Visible = True Then
            cl13()
        End If
        If RichTextBox5.Visible = True And RichTextBox6.Visible = True Then
            clen()
        End If

    End Sub

    Private Sub Button100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        detout12()

    End Sub

    Private Sub Button98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        tout12()

    End Sub

    Private Sub Button106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button106.Click

        If CheckedListBox19.Visible = True Then
            tout14()
        End If
        If ListView5.Visible = True Then
            tout12()
        End If
        If ListView6.Visible = True Then
            tout13()
        End If

    End Sub

    Private Sub Button101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        inverse12()

    End Sub

    Private Sub Button109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button109.Click

        If CheckedListBox19.Visible = True Then
            inverse14()
        End If
        If ListView5.Visible = True Then
            inverse12()
        End If
        If ListView6.Visible = True Then
            inverse13()
        End If

    End Sub

    Private Sub Button108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button108.Click

        If CheckedListBox19.Visible = True Then
            detout14()
        End If
        If ListView5.Visible = True Then
            detout12()
        End If
        If ListView6.Visible = True Then
            detout13()
        End If

    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        Me.Hide()

    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        Me.Show()
        Me.Activate()

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If CheckBox2.Checked = True Then
            Dim registry As Microsoft.Win32.RegistryKey
            registry = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run")
            registry.SetValue("HD Observer", Application.ExecutablePath)
        Else
            Dim registry As Microsoft.Win32.RegistryKey
            registry = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run")
            registry.DeleteValue("HD Observer")
        End If

    End Sub

    Private Sub Button119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button119.Click

        progdemref()

    End Sub

    ' CALCUL PROGRAMMES DEMARRAGE

    Private Sub progdemref()
        Dim lance As String
        Dim lance2 As String
        Dim v As Integer = -1
        Dim v2 As Integer = -1
        Dim programesdem As New ArrayList
        Dim programesdem2 As New ArrayList

        prgdemqw = False

        ListView7.Items.Clear()

        programesdem.Clear()
        programesdem.AddRange(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValueNames())

        programesdem2.AddRange(Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv2").GetValueNames)

        For Each lance In programesdem

            If lance = "HD Observer" Then

                v = programesdem.IndexOf(lance)

            End If

        Next
        If v >= 0 Then
            programesdem.RemoveAt(v)
        End If

        For Each lance In programesdem2

            If lance = "HD Observer" Then

                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv2").DeleteValue(lance)

            End If

        Next

        For i As Integer = 0 To (programesdem.Count - 1)

            Try

                ListView7.Items.Add(programesdem(i))
                ListView7.Items(i).SubItems.Add(Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValue(ListView7.Items(i).Text))

            Catch ex As Exception

                MsgBox(ex.GetType().ToString())

            End Try
        Next


        For i As Integer = 0 To (programesdem2.Count - 1)

            Try

                ListView7.Items.Add(programesdem2(i))
                ListView7.Items(i + programesdem.Count).SubItems.Add(Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv2").GetValue(ListView7.Items(i + programesdem.Count).Text))
                ListView7.Items(i + programesdem.Count).Checked = True

            Catch ex As Exception

                MsgBox(ex.GetType().ToString())

            End Try
        Next
        '--------------------------------------------------------------------------------------------USER
        ListView8.Items.Clear()
        programesdem.Clear()
        programesdem2.Clear()

        programesdem.AddRange(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValueNames())
        programesdem2.AddRange(Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv").GetValueNames)

        For Each lance2 In programesdem

            If lance2 = "HD Observer" Then

                v2 = programesdem.IndexOf(lance2)

            End If

        Next

        If v2 >= 0 Then
            programesdem.RemoveAt(v2)
        End If

        For Each lance2 In programesdem2

            If lance2 = "HD Observer" Then

                Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv").DeleteValue(lance2)

            End If

        Next

        For i As Integer = 0 To (programesdem.Count - 1)

            Try

                ListView8.Items.Add(programesdem(i))
                ListView8.Items(i).SubItems.Add(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValue(ListView8.Items(i).Text))

            Catch ex As Exception

                MsgBox(ex.GetType().ToString())

            End Try

        Next
        For i As Integer = 0 To (programesdem2.Count - 1)

            Try

                ListView8.Items.Add(programesdem2(i))
                ListView8.Items(i + programesdem.Count).SubItems.Add(Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").CreateSubKey("prgsv").GetValue(ListView8.Items(i + programesdem.Count).Text))
                ListView8.Items(i + programesdem.Count).Checked = True

            Catch ex As Exception

                MsgBox(ex.GetType().ToString())

            End Try

        Next

        prgdemqw = True

    End Sub


    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click

        Me.Show()
        Me.Activate()

    End Sub

End Class
