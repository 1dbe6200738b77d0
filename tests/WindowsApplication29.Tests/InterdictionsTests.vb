' Page "Interdictions" (règles d'interdiction, ListView1 pour l'installation) et recherches dans les enregistrements
Public Class InterdictionsTests
    Private Shared ReadOnly img As String = "c:\Program Files\WindowsApplication29\imginst\"

    ' la page des règles, liste vidée comme l'utilisateur la vide (tout sélectionner, Button120)
    Private Shared Sub PageRègles()
        Démarrer()
        Directory.CreateDirectory("c:\zqr\sous")
        Directory.CreateDirectory("c:\zqautre")
        For Each f As String In {"c:\zqr\zqa.txt", "c:\zqr\zqb.txt", "c:\zqr\sous\zqa.txt", "c:\zqr\sous\zqb.txt"}
            File.WriteAllText(f, "x")
        Next
        Sur(Sub()
                F.Button6.PerformClick()
                F.TabControl5.SelectedTab = F.TabPage16
                F.ComboBox1.SelectedIndex = 0
                For Each it As ListViewItem In F.ListView1.Items
                    it.Selected = True
                Next
                F.Button120.PerformClick()
            End Sub)
    End Sub

    ' double-clic sur un fichier de TreeView2 (les dossiers s'ouvrent un à un) ; réponses : demander, dossier proposé, sous-répertoires
    Private Shared Sub Interdire(ByVal chemin As String, ByVal demander As Boolean, ByVal sousRép As Boolean, Optional ByVal suite As Integer = 0, Optional ByVal dossier As DialogResult = DialogResult.OK)
        Répondre("msg", Sub(m) m.DialogResult = If(demander, DialogResult.Yes, DialogResult.No))
        Répondre("msg", Sub(m) m.DialogResult = dossier)
        If dossier = DialogResult.OK Then Répondre("msg", Sub(m) m.DialogResult = If(sousRép, DialogResult.Yes, DialogResult.No))
        ' messages suivants (refus, absorption d'une règle imbriquée) : OK
        For i As Integer = 1 To suite
            RépondreMsg(True)
        Next
        Sur(Sub()
                Dim nœuds As TreeNodeCollection = F.TreeView2.Nodes
                Dim n As TreeNode = Nothing
                For Each part As String In chemin.Split("\"c)
                    n = nœuds.Cast(Of TreeNode).First(Function(x) x.Text = part)
                    n.Collapse()
                    n.Expand()
                    nœuds = n.Nodes
                Next
                F.TreeView2.SelectedNode = n
                F.Button121.PerformClick()
            End Sub)
    End Sub

    Private Shared Function Règles() As String()
        Dim r As String() = Nothing
        Sur(Sub() r = F.ListView1.Items.Cast(Of ListViewItem).Select(Function(it) String.Join("|", it.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray())
        Return r
    End Function

    Private Shared Sub Choisir(ByVal ParamArray lignes() As Integer)
        Sur(Sub()
                F.ListView1.SelectedItems.Clear()
                For Each i As Integer In lignes
                    F.ListView1.Items(i).Selected = True
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub UneRègleSAjouteChangeSeDéplaceEtSeRetire()
        PageRègles()
        Sur(Sub() F.ComboBox1.SelectedIndex = 3)
        Assert.Equal({False, False, False, True}, {F.ListView1.Visible, F.ListView19.Visible, F.ListView20.Visible, F.ListView21.Visible})
        Sur(Sub() F.ComboBox1.SelectedIndex = 0)
        Assert.Equal({True, False, False, False}, {F.ListView1.Visible, F.ListView19.Visible, F.ListView20.Visible, F.ListView21.Visible})
        Interdire("c:\zqr\zqa.txt", True, False)
        Interdire("c:\zqr\sous\zqb.txt", False, False)
        Assert.Equal({"zqa.txt|Demander|c:\zqr|Non", "zqb.txt|Détruire|c:\zqr\sous|Non"}, Règles())
        ' le dialogue du dossier annulé, rien ne s'ajoute
        Interdire("c:\zqr\zqb.txt", True, False, dossier:=DialogResult.Cancel)
        Assert.Equal({"zqa.txt|Demander|c:\zqr|Non", "zqb.txt|Détruire|c:\zqr\sous|Non"}, Règles())
        Choisir(0)
        Sur(Sub()
                F.Button125.PerformClick()
                F.Button122.PerformClick()
            End Sub)
        Assert.Equal("zqa.txt|Détruire|c:\zqr|Oui", Règles()(0))
        Sur(Sub()
                F.Button124.PerformClick()
                F.Button123.PerformClick()
            End Sub)
        Assert.Equal("zqa.txt|Demander|c:\zqr|Non", Règles()(0))
        ' Button126 : l'utilisateur choisit c:\zqautre dans le dialogue
        Répondre("msg", Sub(m)
                            F.FolderBrowserDialog3.SelectedPath = "c:\zqautre"
                            m.DialogResult = DialogResult.OK
                        End Sub)
        Sur(Sub() F.Button126.PerformClick())
        Assert.Equal("zqa.txt|Demander|c:\zqautre|Non", Règles()(0))
        Choisir(1)
        Sur(Sub() F.Button24.PerformClick())
        Assert.Equal("zqb.txt|Détruire|Partout|Oui", Règles()(1))
        Choisir(0, 1)
        Sur(Sub() F.Button120.PerformClick())
        Assert.Empty(Règles())
        ' trois règles choisies vers c:\zqr : la première absorbe la ligne 1, choisie aussi, et la ligne 2 se déplace encore
        Directory.CreateDirectory("c:\zqr\autre")
        File.WriteAllText("c:\zqr\autre\zqa.txt", "x")
        Interdire("c:\zqr\sous\zqa.txt", True, True)
        Interdire("c:\zqr\autre\zqa.txt", True, False)
        Interdire("c:\zqr\sous\zqb.txt", False, False)
        Choisir(0, 1, 2)
        Répondre("msg", Sub(m)
                            F.FolderBrowserDialog3.SelectedPath = "c:\zqr"
                            m.DialogResult = DialogResult.OK
                        End Sub)
        RépondreMsg(True)
        RépondreMsg(True)
        Sur(Sub() F.Button126.PerformClick())
        Assert.Equal({"zqa.txt|Demander|c:\zqr|Oui", "zqb.txt|Détruire|c:\zqr|Non"}, Règles())
        ' de même Button24 (partout) : la ligne 1 absorbée, la ligne 2 choisie change encore
        Choisir(0, 1)
        Sur(Sub() F.Button120.PerformClick())
        Interdire("c:\zqr\sous\zqa.txt", True, False)
        Interdire("c:\zqr\autre\zqa.txt", True, False)
        Interdire("c:\zqr\sous\zqb.txt", False, False)
        Choisir(0, 2)
        RépondreMsg(True)
        Sur(Sub() F.Button24.PerformClick())
        Assert.Equal({"zqa.txt|Demander|Partout|Oui", "zqb.txt|Détruire|Partout|Oui"}, Règles())
    End Sub

    <Fact>
    Public Sub UneRègleEnDoubleEstRefuséeEtLesRèglesImbriquéesAbsorbées()
        PageRègles()
        Interdire("c:\zqr\sous\zqb.txt", False, False)
        Interdire("c:\zqr\sous\zqb.txt", False, False, 1)
        Assert.Equal({"zqb.txt|Détruire|c:\zqr\sous|Non"}, Règles())
        ' Button122 sur la règle du dossier parent absorbe celle du sous-dossier (OK), ici en ligne 0
        Interdire("c:\zqr\zqb.txt", False, False)
        Choisir(1)
        RépondreMsg(True)
        Sur(Sub() F.Button122.PerformClick())
        Assert.Equal({"zqb.txt|Détruire|c:\zqr|Oui"}, Règles())
        ' de même une règle ajoutée avec sous-répertoires
        Interdire("c:\zqr\sous\zqa.txt", True, False)
        Interdire("c:\zqr\zqa.txt", True, True, 1)
        Assert.Equal({"zqb.txt|Détruire|c:\zqr|Oui", "zqa.txt|Demander|c:\zqr|Oui"}, Règles())
        Choisir(0, 1)
        Sur(Sub() F.Button120.PerformClick())
    End Sub

    ' sous c:\Program Files, que l'arbre montre en minuscules
    <Fact>
    Public Sub UneRègleSeFaitSousProgramFiles()
        PageRègles()
        Directory.CreateDirectory("c:\Program Files\ZQ Outil")
        File.WriteAllText("c:\Program Files\ZQ Outil\zq.exe", "x")
        Interdire("c:\program files\zq outil\zq.exe", False, False)
        Assert.Equal({"zq.exe|Détruire|c:\program files\zq outil|Non"}, Règles())
        Choisir(0)
        Sur(Sub() F.Button120.PerformClick())
    End Sub

    ' un enregistrement de disque comme l'installation l'écrit (sans "Tend////"), et un du Disk Watcher
    Private Shared Function ChercherFichiers(ByVal motif As String, Optional ByVal sansInstallation As Boolean = False) As String()
        Dim r As String() = Nothing
        Sur(Sub()
                F.TabControl5.SelectedTab = F.TabPage17
                F.CheckedListBox28.SetItemChecked(0, Not sansInstallation)
                F.TextBox1.Text = motif
                F.Button127.PerformClick()
                F.CheckedListBox28.SetItemChecked(0, True)
                r = F.ListView2.Items.Cast(Of ListViewItem).Where(Function(it) it.SubItems(3).Text.StartsWith("zqessai")).Select(Function(it) it.Text & "|" & it.SubItems(1).Text & "|" & it.SubItems(3).Text & "|" & it.SubItems(4).Text).OrderBy(Function(x) x).ToArray()
            End Sub)
        Return r
    End Function

    <Fact>
    Public Sub LaRechercheDeFichiersTrouveChaqueFormeDeMotifParÉtape()
        Démarrer()
        File.WriteAllText(img & "disk\zqessai.dat1", "dir  : c:\zq\outils" & vbCr & "file : c:\zq\outils\zqsetup.exe" & vbCr & "file : c:\zq\zqlire.txt" & vbCr)
        File.WriteAllText(img & "disk\zqessai.dat4", String.Join(vbCr, {"zqsetup.exe", "c:\zq\w\zqsetup.exe", "Créé", "01/12/2026", "", "Tend////"}))
        Dim attendu As String() = {"zqsetup.exe|c:\zq\outils\zqsetup.exe|zqessai.dat1|Installation", "zqsetup.exe|c:\zq\w\zqsetup.exe|zqessai.dat4|Disk Watcher"}
        For Each motif As String In {"ZQsetup*", "*tup.exe", "*qset*", "zqsetup.exe"}
            Assert.Equal(attendu, ChercherFichiers(motif))
        Next
        Assert.Equal({"zqlire.txt|c:\zq\zqlire.txt|zqessai.dat1|Installation"}, ChercherFichiers("*.txt"))
        Assert.Equal({attendu(1)}, ChercherFichiers("zqsetup*", True))
    End Sub

    ' un enregistrement du Registre à la façon de l'installation, un autre du téléchargement
    Private Shared Function ChercherRegistre(ByVal motif As String, Optional ByVal sansClés As Boolean = False, Optional ByVal sansTéléchargement As Boolean = False) As String()
        Dim r As String() = Nothing
        Sur(Sub()
                F.TabControl5.SelectedTab = F.TabPage20
                F.CheckedListBox29.SetItemChecked(1, Not sansTéléchargement)
                F.CheckedListBox30.SetItemChecked(0, Not sansClés)
                F.CheckedListBox30.SetItemChecked(1, True)
                F.TextBox2.Text = motif
                F.Button128.PerformClick()
                F.CheckedListBox29.SetItemChecked(1, True)
                F.CheckedListBox30.SetItemChecked(0, True)
                r = F.ListView3.Items.Cast(Of ListViewItem).Where(Function(it) it.SubItems(3).Text.StartsWith("zqessai")).Select(Function(it) it.Text & "|" & it.SubItems(2).Text & "|" & it.SubItems(3).Text & "|" & it.SubItems(4).Text).ToArray()
            End Sub)
        Return r
    End Function

    <Fact>
    Public Sub LaRechercheDansLeRegistreTrouveChaqueFormeParÉtapeEtParType()
        Démarrer()
        File.WriteAllText(img & "reg\cus\zqessai.dat1", "key : HKEY_CURRENT_USER\software\zqcle" & vbCrLf & "val : HKEY_CURRENT_USER\software\zqcle\zqval" & vbCrLf & "Newdat : dat : HKEY_CURRENT_USER\software\zqcle\zqval\>zqdonnee" & vbCrLf & "Tend////")
        File.WriteAllText(img & "reg\use\zqessai.dat2", "key : HKEY_USERS\s\zqcle2" & vbCrLf & "Tend////")
        Assert.Equal({"zqcle|key : |zqessai.dat1|Installation"}, ChercherRegistre("ZQcle"))
        Assert.Equal({"zqval|val : |zqessai.dat1|Installation"}, ChercherRegistre("*val"))
        Assert.Equal({"zqcle|key : |zqessai.dat1|Installation", "zqval|val : |zqessai.dat1|Installation", "zqdonnee|Newdat|zqessai.dat1|Installation", "zqcle2|key : |zqessai.dat2|Téléchargement"}, ChercherRegistre("zq*"))
        Assert.Equal({"zqval|val : |zqessai.dat1|Installation", "zqdonnee|Newdat|zqessai.dat1|Installation"}, ChercherRegistre("zq*", sansClés:=True, sansTéléchargement:=True))
    End Sub
End Class
