Public Class FenêtresTests
    ' la clé des réglages que Form1_Load lit
    Private Const Réglages As String = "Software\VeldeVia\HD Observer"

    ' Form7 (ici par Button110) supprime après confirmation la clé, la valeur, le fichier et le dossier (avec son
    ' contenu) qu'il liste
    <Fact>
    Public Sub Form7SupprimeCeQuIlListe()
        Dim f As Form1 = Démarrer()
        Registry.CurrentUser.CreateSubKey("Software\Essai7\Sous").SetValue("x", "1")
        Registry.CurrentUser.CreateSubKey("Software\Essai7").SetValue("v1", "1")
        Registry.CurrentUser.CreateSubKey("Software\Essai7").SetValue("v2", "2")
        Directory.CreateDirectory("c:/essai7")
        File.WriteAllText("c:/essai7/a.txt", "a")
        File.SetAttributes("c:/essai7/a.txt", FileAttributes.ReadOnly)
        Directory.CreateDirectory("c:/essai7/dossier")
        File.WriteAllText("c:/essai7/dossier/b.txt", "b")
        Sur(Sub()
                f.CheckedListBox19.Items.Add("key : HKEY_CURRENT_USER\Software\Essai7\Sous", True)
                f.CheckedListBox19.Items.Add(vbLf & "val : HKEY_CURRENT_USER\Software\Essai7\v1", True)
                f.ListView5.Items.Add("a.txt").SubItems.Add("c:\essai7\a.txt")
                f.ListView5.Items.Add("dossier").SubItems.Add("c:\essai7\dossier")
                f.ListView5.Items(0).Checked = True
                f.ListView5.Items(1).Checked = True
            End Sub)
        Répondre("Form7", Sub(w) w.BeginInvoke(New Action(AddressOf CType(w, Form7).Button1.PerformClick)))
        RépondreMsg(True)
        Sur(Sub()
                f.Button8.PerformClick()
                f.TabControl6.SelectedTab = f.TabPage19
                f.Button110.PerformClick()
            End Sub)
        Dim cle As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Essai7")
        Assert.Equal({"v2"}, cle.GetValueNames())
        Assert.Empty(cle.GetSubKeyNames())
        Assert.False(File.Exists("c:/essai7/a.txt"))
        Assert.False(Directory.Exists("c:/essai7/dossier"))
        Sur(Sub()
                f.CheckedListBox19.Items.Clear()
                f.ListView5.Items.Clear()
            End Sub)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Essai7")
    End Sub

    ' Annuler dans Form9 à l'arrêt d'une surveillance : ni enregistrement ni comparaison, le programme revient au repos
    <Fact>
    Public Sub Form9AnnuléArrêteLaSurveillanceSansEnregistrer()
        Dim f As Form1 = Démarrer()
        Dim disque As String = Application.StartupPath & "/imginst/disk"
        Dim avant As Integer = Directory.GetFiles(disque).Length
        Sur(Sub()
                f.CheckedListBox24.SetItemChecked(3, True)
                f.Button8.PerformClick()
                f.TabControl6.SelectedTab = f.TabPage18
                f.Button42.PerformClick()
            End Sub)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").SetValue("essai9", "c:\essai9.exe")
        Répondre("Form9", Sub(w) CType(w, Form9).Button2.PerformClick())
        Dim n As Integer = Vus.Count
        Sur(Sub() f.Button41.PerformClick())
        Assert.Equal({"Form9"}, Vus.Skip(n))
        Assert.Equal(avant, Directory.GetFiles(disque).Length)
        Assert.False(f.Button41.Enabled)
        Assert.True(f.Button42.Enabled)
        Sur(Sub() f.CheckedListBox24.SetItemChecked(3, False))
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").DeleteValue("essai9")
    End Sub

    ' Form14 : cocher la case écrit dans "av" une valeur pour laquelle Form1_Load ne le montre plus ; sinon "yes"
    <Fact>
    Public Sub Form14ResteAbsentAprèsSonRefus()
        Dim f As Form1 = Démarrer()
        Répondre("Form14", Sub(w)
                               CType(w, Form14).CheckBox1.Checked = True
                               CType(w, Form14).Button1.PerformClick()
                           End Sub)
        Sur(Sub() Call New Form14().ShowDialog())
        Dim av As Object = Registry.CurrentUser.OpenSubKey(Réglages).GetValue("av")
        Assert.False(av = "yes" Or av = "")
        Sur(Sub() Call New Form14().ShowDialog())
        Assert.Equal("yes", Registry.CurrentUser.OpenSubKey(Réglages).GetValue("av"))
    End Sub

    ' Form4 mène à Form5 : Quitter y laisse serval à False (Form1_Load termine alors le programme, vu à la main)
    <Fact>
    Public Sub Form4MèneÀForm5DontQuitterRefuseLaSuite()
        Dim f As Form1 = Démarrer()
        Répondre("Form5", Sub(w) CType(w, Form5).Button1.PerformClick())
        Dim n As Integer = Vus.Count
        Sur(Sub()
                Dim f4 As New Form4
                f4.Show()
                f4.Close()
            End Sub)
        Assert.Equal({"Form5"}, Vus.Skip(n))
        Assert.False(serval)
        serval = True
    End Sub
End Class
