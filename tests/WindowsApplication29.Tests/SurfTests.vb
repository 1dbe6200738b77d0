' Navigation surveillée (Button30 / Button31) sur c:\surf et lecture de ses enregistrements (Button32)
Public Class SurfTests
    Private Const Main As String = "Software\Microsoft\Internet Explorer\Main"

    ' section Navigation : dossier c:\surf, surveillance des dossiers, registre HKCU (données) si demandé
    Private Shared Sub Préparer(ByVal registre As Boolean)
        Démarrer()
        Directory.CreateDirectory("c:\surf\sous")
        Sur(Sub()
                F.Button2.PerformClick()
                F.TabControl3.SelectedTab = F.TabPage6
                F.CheckedListBox22.Items(0) = "c:\surf"
                F.CheckedListBox22.SetItemChecked(0, True)
                F.CheckBox17.Checked = True
                F.CheckBox14.Checked = registre
                F.CheckBox12.Checked = registre
                F.ListView20.Items.Clear()
            End Sub)
    End Sub

    ' l'adresse tapée dans le navigateur
    Private Shared Sub Adresse(ByVal url As String)
        Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\TypedURLs").SetValue("url1", url)
    End Sub

    Private Shared Sub Attendre(ByVal fait As Func(Of Boolean))
        Dim fin As Date = Now.AddSeconds(10)
        While Not fait() AndAlso Now < fin
            Threading.Thread.Sleep(100)
        End While
    End Sub

    Private Shared Function Vus6() As Integer
        Return Vus.ToArray().Count(Function(n) n = "Form6")
    End Function

    ' Button31 ; nom Nothing : Annuler dans Form9
    Private Shared Sub Arrêter(ByVal nom As String)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = nom
                              w.DialogResult = If(nom Is Nothing, DialogResult.Cancel, DialogResult.OK)
                          End Sub)
        Sur(Sub() F.Button31.PerformClick())
    End Sub

    ' une session : adresse tapée, une clé et un fichier nouveaux, puis l'enregistrement nom.dat3
    Private Shared Sub Session(ByVal nom As String, ByVal fichier As String)
        Préparer(True)
        Sur(Sub() F.Button30.PerformClick())
        Adresse("http://exemple.test/" & nom)
        Registry.CurrentUser.CreateSubKey("Software\Surf" & nom).SetValue("vu", "1")
        File.WriteAllText("c:\surf\" & fichier, "x")
        Attendre(Function() F.ListBox5.Items.Contains("---- - c:\surf\" & fichier))
        Arrêter(nom)
    End Sub

    <Fact>
    Public Sub UneNavigationEnregistreSesFichiersSonAdresseEtSonRegistre()
        Session("nav1", "page.htm")
        Dim img As String = Application.StartupPath & "/imginst/"
        Dim disque As String() = File.ReadAllText(img & "disk/nav1.dat3").Split(vbCr)
        Assert.Equal({"s:http://exemple.test/nav1", "---- - c:\surf\page.htm", "Tend////"}, disque)
        Dim reg As String = File.ReadAllText(img & "reg/cus/nav1.dat3")
        Assert.Contains("key : HKEY_CURRENT_USER\software\surfnav1" & vbCr, reg)
        Assert.Contains("kAfter : dat : HKEY_CURRENT_USER\software\microsoft\internet explorer\typedurls\url1\>http://exemple.test/nav1", reg)
        Assert.True(F.Button30.Enabled)
    End Sub

    <Fact>
    Public Sub LeLecteurMontreLEnregistrementEtSupprimeLesCochés()
        Session("lu1", "lu.htm")
        Adresse("http://exemple.test/ensuite")
        Dim l4 As String() = Nothing, l5 As String() = Nothing, lv As ListView = Nothing
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "lu1.dat3"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Répondre("Form7", Sub(w)
                              Dim f7 As Form7 = CType(w, Form7)
                              l4 = f7.ListBox4.Items.Cast(Of String).ToArray()
                              l5 = f7.ListBox5.Items.Cast(Of String).ToArray()
                              f7.BeginInvoke(Sub() f7.Button1.PerformClick())
                          End Sub)
        Sur(Sub()
                F.TabControl3.SelectedTab = F.TabPage7
                F.Button32.PerformClick()
                Assert.Equal("lu1.dat3", F.Label79.Text)
                Dim clé As String = "key : HKEY_CURRENT_USER\software\surflu1"
                Assert.Contains(clé, F.CheckedListBox10.Items.Cast(Of String))
                ' rien de coché : inverser coche tout
                F.Button76.PerformClick()
                Assert.Equal(F.CheckedListBox10.Items.Count, F.CheckedListBox10.CheckedItems.Count)
                F.Button75.PerformClick()
                F.CheckedListBox10.SetItemChecked(F.CheckedListBox10.Items.IndexOf(clé), True)
                F.ComboBox8.SelectedIndex = 1
                Assert.True(F.RichTextBox3.Visible And F.Button27.Enabled)
                Assert.Contains("url1\>http://exemple.test/lu1", F.RichTextBox4.Text)
                F.Button27.PerformClick()
                Assert.Contains("surflu1\vu\>1", F.RichTextBox4.Text)
                ' la liste qui tient le fichier (ici, sans dossiers Cookies/Cache/Favoris, ListView15)
                Dim lvs As ListView() = {F.ListView14, F.ListView15, F.ListView16, F.ListView17}
                Dim n As Integer = Array.FindIndex(lvs, Function(l) l.Items.Cast(Of ListViewItem).Any(Function(i) i.Text = "lu.htm"))
                F.ComboBox8.SelectedIndex = 2 + n
                lv = lvs(n)
                Dim ligne As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "lu.htm")
                Assert.Equal("c:\surf\lu.htm", ligne.SubItems(1).Text)
                Assert.Equal("http://exemple.test/lu1", ligne.SubItems(5).Text)
                F.Button73.PerformClick()
                Assert.Equal(lv.Items.Count, lv.CheckedItems.Count)
                F.Button76.PerformClick()
                Assert.Equal(0, lv.CheckedItems.Count)
                Assert.Equal(1, F.CheckedListBox10.CheckedItems.Count)
                ligne.Checked = True
                F.Button36.PerformClick()
            End Sub)
        Attendre(Function() Not File.Exists("c:\surf\lu.htm"))
        Assert.Equal({"key : HKEY_CURRENT_USER\software\surflu1"}, l4)
        Assert.Equal({"c:\surf\lu.htm"}, l5)
        Assert.False(File.Exists("c:\surf\lu.htm"))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Surflu1"))
        ' vider : la liste affichée seulement
        Sur(Sub()
                F.Button74.PerformClick()
                Assert.Equal(0, lv.Items.Count)
                Assert.NotEqual(0, F.CheckedListBox10.Items.Count)
            End Sub)
    End Sub

    ' le menu de l'icône : ouvrir le navigateur (Internet Explorer, par son chemin sans guillemets) puis surveiller
    <Fact>
    Public Sub LeMenuDeLIcôneOuvreLeNavigateurPuisSurveilleLeSurf()
        Préparer(False)
        Sur(Sub() F.MenuItem6.PerformClick())
        Assert.True(F.TabControl3.Visible And F.Button31.Enabled And Not F.Button30.Enabled)
        File.WriteAllText("c:\surf\menu.htm", "x")
        Attendre(Function() F.ListBox5.Items.Contains("---- - c:\surf\menu.htm"))
        Assert.Contains("---- - c:\surf\menu.htm", F.ListBox5.Items.Cast(Of String))
        Arrêter(Nothing)
        Assert.True(F.Button30.Enabled)
    End Sub

    ' page de démarrage : inchangée (pas de question), changée et gardée, changée et rétablie
    <Theory>
    <InlineData(False, False)>
    <InlineData(True, False)>
    <InlineData(True, True)>
    Public Sub LaPageDeDémarrageChangéeEstRétablieSiLUtilisateurLeVeut(ByVal changer As Boolean, ByVal rétablir As Boolean)
        Préparer(False)
        Dim avant As String = Registry.CurrentUser.OpenSubKey(Main).GetValue("Start Page")
        Sur(Sub() F.Button30.PerformClick())
        If changer Then Registry.CurrentUser.OpenSubKey(Main, True).SetValue("Start Page", "http://pirate.test/")
        Dim vus As Integer = Vus6()
        Répondre("Form6", Sub(w) If rétablir Then CType(w, Form6).Button10.PerformClick() Else CType(w, Form6).Button1.PerformClick())
        Arrêter(Nothing)
        Assert.Equal(If(changer, vus + 1, vus), Vus6())
        Assert.Equal(If(changer And Not rétablir, "http://pirate.test/", avant), Registry.CurrentUser.OpenSubKey(Main).GetValue("Start Page"))
        Registry.CurrentUser.OpenSubKey(Main, True).SetValue("Start Page", avant)
        Réponses.Remove("Form6")
    End Sub

    ' règle d'interdiction : détruire sans demander, ou demander (oui / non) ; dossier exact ou avec ses sous-dossiers
    <Theory>
    <InlineData(False, True, False)>
    <InlineData(True, True, True)>
    <InlineData(True, False, False)>
    Public Sub UnFichierInterditEstDétruitÀSaCréation(ByVal demander As Boolean, ByVal oui As Boolean, ByVal sous As Boolean)
        Préparer(False)
        Sur(Sub() F.ListView20.Items.Add(New ListViewItem({"pub.exe", lng(If(demander, 243, 244)), "c:\surf", lng(If(sous, 177, 176))})))
        Dim chemin As String = If(sous, "c:\surf\sous\pub.exe", "c:\surf\pub.exe")
        Sur(Sub() F.Button30.PerformClick())
        Dim vus As Integer = Vus6()
        If demander Then Répondre("Form6", Sub(w) If oui Then CType(w, Form6).Button10.PerformClick() Else CType(w, Form6).Button1.PerformClick())
        File.WriteAllText(chemin, "x")
        Attendre(Function() Not File.Exists(chemin) Or Vus6() > vus)
        Threading.Thread.Sleep(300)
        Assert.Equal(If(demander, vus + 1, vus), Vus6())
        Assert.Equal(demander And Not oui, File.Exists(chemin))
        Arrêter(Nothing)
        File.Delete(chemin)
    End Sub
End Class
