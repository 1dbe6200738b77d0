
' Section "Download" : surveillance d'une session de téléchargement et lecture de ses enregistrements
Public Class TéléchargementTests
    Private Const Img As String = "c:/Program Files/WindowsApplication29/imginst/"
    Private Const Ie As String = "Software\Microsoft\Internet Explorer"

    ' page "Download" de la section ; le dossier de téléchargement choisi par Button23 (la boîte s'ouvre sur lui, OK)
    Private Shared Sub Dossier(ByVal f As Form1, ByVal chemin As String)
        Sur(Sub()
                f.Button3.PerformClick()
                f.TabControl2.SelectedTab = f.TabPage4
                f.FolderBrowserDialog1.SelectedPath = chemin
                f.Button23.PerformClick()
            End Sub)
    End Sub

    Private Shared Sub Nommer(ByVal nom As String)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = nom
                              CType(w, Form9).Button1.PerformClick()
                          End Sub)
    End Sub

    Private Shared Function Chemins(ByVal lv As ListView) As String()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub UneSessionEnregistreLesFichiersApparusAvecLAdresseTapéeEtSupprimeLesBannis()
        Dim f As Form1 = Démarrer()
        Dim avant As String = CStr(Registry.CurrentUser.OpenSubKey(Ie).GetValue("Download Directory"))
        Directory.CreateDirectory("c:/telech/sous")
        Directory.CreateDirectory("c:/ailleurs")
        Registry.CurrentUser.CreateSubKey(Ie & "\TypedURLs").SetValue("url1", "http://telechargement.test/")
        Dossier(f, "c:\telech")
        Assert.Equal("c:\telech", f.Label28.Text)
        Assert.Equal("c:\telech", Registry.CurrentUser.OpenSubKey(Ie).GetValue("Download Directory"))
        Sur(Sub()
                ' règles d'interdiction : dans ce dossier même, et sous ce dossier
                f.ListView19.Items.Add("banni.exe").SubItems.AddRange({lng(244), "c:\telech", lng(176)})
                f.ListView19.Items.Add("banni2.exe").SubItems.AddRange({lng(244), "c:\telech\sous", lng(177)})
                f.Button22.PerformClick()
            End Sub)
        For Each n In {"c:/telech/a.exe", "c:/telech/banni.exe", "c:/telech/sous/banni2.exe", "c:/ailleurs/b.txt"}
            File.WriteAllText(n, "x")
        Next
        Thread.Sleep(1500)
        ' chaque fichier vient avec la ligne "s:" de son adresse, que le compte des fichiers laisse
        Sur(Sub() Assert.Equal(lng(166) & " : " & f.ListBox5.Items.Count \ 2, f.Label2.Text))
        Nommer("session")
        Sur(Sub()
                f.Button25.PerformClick()
                f.ListView19.Items.Clear()
            End Sub)
        Dim t As String = File.ReadAllText(Img & "disk/session.dat2")
        Assert.Contains("s:http://telechargement.test/" & vbCr & "---- - c:\telech\a.exe" & vbCr, t)
        Assert.Contains("---- - c:\ailleurs\b.txt" & vbCr, t)
        Assert.False(File.Exists("c:/telech/banni.exe"))
        Assert.False(File.Exists("c:/telech/sous/banni2.exe"))
        Assert.True(File.Exists("c:/telech/a.exe"))
        Assert.True(f.Button22.Enabled And f.Button23.Enabled And Not f.Button25.Enabled)
        Registry.CurrentUser.CreateSubKey(Ie & "\TypedURLs").SetValue("url1", "http://www.google.fr/")
        Dossier(f, avant)
    End Sub

    <Fact>
    Public Sub LeLecteurRangeLesFichiersDansEtHorsDuDossierEtSupprimeLesCochés()
        Dim f As Form1 = Démarrer()
        Dim avant As String = CStr(Registry.CurrentUser.OpenSubKey(Ie).GetValue("Download Directory"))
        Directory.CreateDirectory("c:/telech2")
        Directory.CreateDirectory("c:/autre")
        File.WriteAllText("c:/telech2/x.exe", "x")
        File.WriteAllText("c:/autre/y.txt", "y")
        Registry.CurrentUser.CreateSubKey("Software\VueTest")
        Directory.CreateDirectory(Img & "disk")
        File.WriteAllText(Img & "disk/vue.dat2", Join({"s:http://vue.test/", "---- - c:\telech2\x.exe", "---- - c:\autre\y.txt", "Tend////"}, vbCr))
        For Each ruche In {"cla", "cus", "lma", "use", "ccf"}
            Directory.CreateDirectory(Img & "reg/" & ruche)
            File.WriteAllText(Img & "reg/" & ruche & "/vue.dat2", If(ruche = "cus", Join({"key : HKEY_CURRENT_USER\Software\VueTest", "Newdat : HKEY_CURRENT_USER\Software\VueTest", "Tend////"}, vbCr), ""))
        Next
        Dossier(f, "c:\telech2")
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "vue.dat2"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Sur(Sub()
                f.TabControl2.SelectedTab = f.TabPage5
                f.Button29.PerformClick()
            End Sub)
        Assert.Equal("vue.dat2", f.Label80.Text)
        Assert.Equal({"key : HKEY_CURRENT_USER\Software\VueTest"}, f.CheckedListBox4.Items.Cast(Of String))
        Assert.Contains("ND : HKEY_CURRENT_USER\Software\VueTest", f.RichTextBox8.Text)
        Assert.True(f.Button33.Enabled)
        Assert.Equal({"c:\telech2\x.exe"}, Chemins(f.ListView10))
        Assert.Equal({"c:\autre\y.txt"}, Chemins(f.ListView11))
        Assert.Equal("http://vue.test/", f.ListView10.Items(0).SubItems(5).Text)
        ' la vue des deux textes cache la liste cochée : les vider la laisse entière
        Sur(Sub()
                f.ComboBox7.SelectedIndex = 1
                f.Button90.PerformClick()
            End Sub)
        Assert.Equal("", f.RichTextBox8.Text)
        Assert.Equal(1, f.CheckedListBox4.Items.Count)
        ' on coche la clé et le fichier du dossier de téléchargement, puis Suppression (Form7)
        Sur(Sub()
                f.ComboBox7.SelectedIndex = 2
                f.Button89.PerformClick()
                f.ComboBox7.SelectedIndex = 0
                f.Button89.PerformClick()
            End Sub)
        Répondre("Form7", Sub(w) w.BeginInvoke(New Action(AddressOf CType(w, Form7).Button1.PerformClick)))
        Sur(Sub() f.Button37.PerformClick())
        Assert.False(File.Exists("c:/telech2/x.exe"))
        Assert.True(File.Exists("c:/autre/y.txt"))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\VueTest"))
        Dossier(f, avant)
    End Sub

    ' annuler : le relevé du disque (souris sur la zone d'annulation, Oui), le nom (Form9) et la lecture (Form2)
    <Fact>
    Public Sub LAnnulationArrêteSansEnregistrer()
        Dim f As Form1 = Démarrer()
        Dossier(f, f.Label28.Text)
        Dim msgs As Integer = Vus.Where(Function(v) v = "msg").Count()
        Répondre("msg", Sub(m) m.DialogResult = DialogResult.Yes)
        Sur(Sub()
                f.CheckBox22.Checked = True
                Cursor.Position = New Drawing.Point(f.Left + 80, f.Top + 490)
            End Sub)
        Thread.Sleep(500)
        Sur(Sub()
                f.Button22.PerformClick()
                        Cursor.Position = New Drawing.Point(0, 0)
                f.CheckBox18.Checked = True
            End Sub)
        Assert.Equal(msgs + 1, Vus.Where(Function(v) v = "msg").Count())
        Assert.True(f.Button22.Enabled And Not f.Button25.Enabled)

        Sur(Sub() f.Button22.PerformClick())
        Répondre("Form9", Sub(w) CType(w, Form9).Button2.PerformClick())
        Sur(Sub() f.Button25.PerformClick())
        Dim n As Integer = f.ListBox5.Items.Count
        File.WriteAllText("c:/apres.txt", "x")
        Thread.Sleep(1000)
        Assert.Equal(n, f.ListBox5.Items.Count)
        Assert.True(f.Button22.Enabled And Not f.Button25.Enabled)
        Assert.Empty(Directory.GetFiles(Img & "disk", "Exitsubonetwo*"))

        Répondre("Form2", Sub(w) w.DialogResult = DialogResult.Cancel)
        Sur(Sub()
                f.TabControl2.SelectedTab = f.TabPage5
                f.Button29.PerformClick()
            End Sub)
        Assert.Empty(f.CheckedListBox4.Items.Cast(Of Object))
        Assert.Empty(f.ListView10.Items.Cast(Of ListViewItem))
    End Sub
End Class
