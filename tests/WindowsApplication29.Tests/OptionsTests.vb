Imports System.Reflection

' Section "Options" : sauvegarde et rétablissement, valeurs par défaut, grille du scan et estimation, lecteurs
' et répertoires par tâche, exclusions, langue, bulles d'aide, démarrage avec Windows, raccourci sur le bureau
Public Class OptionsTests
    ' la clé des réglages que le programme ouvre
    Private Const Clé As String = "Software\VeldeVia\HD Observer"

    Private Shared Sub Page(ByVal p As TabPage)
        F.Button6.PerformClick()
        F.TabControl5.SelectedTab = p
    End Sub

    Private Shared Sub DoubleClic(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' l'utilisateur choisit ce répertoire dans la boîte de dialogue
    Private Shared Sub Choisir(ByVal chemin As String)
        Répondre("msg", Sub(m)
                            F.FolderBrowserDialog2.SelectedPath = chemin
                            m.DialogResult = DialogResult.OK
                        End Sub)
    End Sub

    ' le programme relancé : une nouvelle fenêtre principale démarre comme la première, puis l'utilisateur la quitte
    Private Shared Sub Relancer(ByVal a As Action(Of Form1))
        Sur(Sub()
                Dim g As New Form1
                g.Show()
                Try
                    a(g)
                Finally
                    g.Button9.PerformClick()
                End Try
            End Sub)
    End Sub

    ' double-clic sur la première ligne de la liste
    Private Shared Sub DoubleClicLigne(ByVal l As ListBox)
        Sur(Sub()
                l.SelectedIndex = 0
                DoubleClic(l)
            End Sub)
    End Sub

    <Fact>
    Public Sub LesOptionsSauvegardéesSontRétabliesEtRelues()
        Démarrer()
        Sur(Sub()
                Page(F.TabPage10)
                F.CheckBox1.Checked = False
                F.CheckBox40.Checked = True
                F.Button52.PerformClick()
                F.CheckBox1.Checked = True
                F.CheckBox40.Checked = False
                F.Button51.PerformClick()
            End Sub)
        Assert.False(F.CheckBox1.Checked)
        Assert.True(F.CheckBox40.Checked)
        Relancer(Sub(g)
                     Assert.False(g.CheckBox1.Checked)
                     Assert.True(g.CheckBox40.Checked)
                 End Sub)
        Sur(Sub() F.Button47.PerformClick())
    End Sub

    <Fact>
    Public Sub LesValeursParDéfautEtRétablirSansRienDeSauvegardé()
        Démarrer()
        Registry.CurrentUser.OpenSubKey(Clé, True).DeleteValue("Opt1", False)
        Dim n As Integer = Vus.Count
        For Each bouton As String In {"Button47", "Button51"}
            Sur(Sub()
                    Page(F.TabPage10)
                    F.CheckBox1.Checked = False
                    F.CheckBox40.Checked = True
                    F.CheckBox10.Checked = False
                    F.ListBox6.Items.Add("c:\zopt")
                    F.CheckedListBox27.SetItemChecked(0, True)
                    CType(F.TabPage10.Controls(bouton), Button).PerformClick()
                End Sub)
            Assert.True(F.CheckBox1.Checked)
            Assert.False(F.CheckBox40.Checked)
            Assert.True(F.CheckBox10.Checked)
            Assert.Empty(F.ListBox6.Items)
            Assert.Equal({2}, F.CheckedListBox27.CheckedIndices.Cast(Of Integer))
        Next
        ' rien de sauvegardé : le message des valeurs par défaut
        Assert.Equal({"msg"}, Vus.Skip(n))
    End Sub

    <Fact>
    Public Sub LaGrilleDuScanEtLEstimationSuiventLesOptionsEtLesLecteurs()
        Démarrer()
        Sur(Sub()
                F.Button47.PerformClick()
                Page(F.TabPage14)
                F.Button39.PerformClick()
            End Sub)
        Assert.All({F.CheckBox10, F.CheckBox9, F.CheckBox8, F.CheckBox7, F.CheckBox19, F.CheckBox40, F.CheckBox38, F.CheckBox37, F.CheckBox36}, Sub(c) Assert.True(c.Checked))
        Assert.Equal({"Installation : 36 s", "Téléchargement : 36 s", "Surf : 36 s", "Disk Watcher : 36 s"}, {F.Label51.Text, F.Label68.Text, F.Label69.Text, F.Label82.Text})
        ' sous une culture à virgule décimale, la même estimation
        Sur(Sub()
                Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
                Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
                Try
                    F.Button46.PerformClick()
                    F.Button39.PerformClick()
                Finally
                    Thread.CurrentThread.CurrentCulture = culture
                End Try
            End Sub)
        Assert.Equal("Installation : 36 s", F.Label51.Text)
        Sur(Sub() F.Button46.PerformClick())
        Assert.All({F.CheckBox10, F.CheckBox9, F.CheckBox8, F.CheckBox7, F.CheckBox19, F.CheckBox40}, Sub(c) Assert.False(c.Checked))
        Assert.Equal("Installation : 0 s", F.Label51.Text)
        ' les données entraînent valeurs et clés ; le scan exclut la méthode événementielle et ajoute les lecteurs
        Sur(Sub()
                F.CheckBox8.Checked = True
                F.CheckBox19.Checked = True
            End Sub)
        Assert.True(F.CheckBox9.Checked And F.CheckBox10.Checked And F.CheckBox7.Checked)
        Dim sansLecteurs As String = F.Label51.Text
        Sur(Sub() F.CheckBox23.Checked = True)
        Assert.False(F.CheckBox19.Checked)
        Assert.NotEqual(sansLecteurs, F.Label51.Text)
        Sur(Sub() F.Button47.PerformClick())
    End Sub

    <Fact>
    Public Sub UnRépertoireDuLecteurDevientCeluiDeLaTâcheEtUnAutreLecteurEstRefusé()
        Démarrer()
        Directory.CreateDirectory("c:/zopt/garde")
        Sur(Sub()
                Page(F.TabPage11)
                F.ComboBox3.SelectedIndex = 1
            End Sub)
        Assert.True(F.CheckedListBox21.Visible And F.ListBox2.Visible And Not F.CheckedListBox20.Visible)
        Choisir("c:\zopt\garde")
        DoubleClicLigne(F.CheckedListBox21)
        Assert.Equal("c:\zopt\garde", F.CheckedListBox21.Items(0))
        ' la liste reconstruite depuis les lecteurs garde le répertoire de la tâche
        Sur(Sub()
                F.CheckedListBox12.SelectedIndex = -1
                F.CheckedListBox12.SelectedIndex = 0
            End Sub)
        Assert.Equal({"c:\zopt\garde"}, F.CheckedListBox21.Items.Cast(Of String))
        Dim n As Integer = Vus.Count
        Choisir("d:\ailleurs")
        DoubleClicLigne(F.CheckedListBox21)
        Assert.Equal({"msg", "msg"}, Vus.Skip(n))
        Assert.Equal("c:\zopt\garde", F.CheckedListBox21.Items(0))
        Choisir("c:")
        DoubleClicLigne(F.CheckedListBox21)
        Assert.Equal("c:", F.CheckedListBox21.Items(0))
    End Sub

    <Fact>
    Public Sub LeDernierLecteurNePeutPasÊtreDécoché()
        Démarrer()
        Sur(Sub()
                Page(F.TabPage11)
                F.ComboBox3.SelectedIndex = 0
                F.CheckedListBox11.SetItemChecked(0, False)
                F.CheckedListBox11.SelectedIndex = -1
                F.CheckedListBox11.SelectedIndex = 0
            End Sub)
        Assert.True(F.CheckedListBox11.GetItemChecked(0))
        Assert.Equal({"c:"}, F.CheckedListBox20.Items.Cast(Of String))
        Assert.Equal("c:", F.TreeView1.Nodes(0).Text)
        Assert.Equal("c:", F.TreeView2.Nodes(0).Text)
    End Sub

    ' un lecteur listé au démarrage puis déconnecté (son dossier ôté) : les arbres se refont, lui sans contenu
    <Fact>
    Public Sub UnLecteurDéconnectéNEmpêchePasDeRefaireLesArbres()
        Démarrer()
        Directory.CreateDirectory("z:/")
        Dim g As Form1 = MiseAJourTests.Lancer()
        Directory.Delete("z:/")
        Try
            g.Invoke(Sub() g.CheckedListBox11.SelectedIndex = 1)
            g.Invoke(Sub() Assert.Equal({"c:", "z:"}, g.TreeView2.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)))
        Finally
            g.Invoke(Sub() g.Button9.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub LesFichiersDUnRépertoireExcluNeSontPasSurveillés()
        Démarrer()
        Directory.CreateDirectory("c:/zopt/exclu")
        Directory.CreateDirectory("c:/zopt/garde")
        Sur(Sub()
                Page(F.TabPage11)
                F.ComboBox3.SelectedIndex = 3
                Dim c As TreeNode = F.TreeView1.Nodes(0)
                c.Expand()
                Dim z As TreeNode = c.Nodes.Cast(Of TreeNode).First(Function(x) x.Text = "zopt")
                z.Expand()
                For Each d As TreeNode In z.Nodes
                    F.TreeView1.SelectedNode = d
                    DoubleClic(F.TreeView1)
                Next
                ' la racine du lecteur ne change rien
                F.TreeView1.SelectedNode = c
                DoubleClic(F.TreeView1)
                F.ListBox6.SelectedItem = "c:\zopt\garde"
                F.Button40.PerformClick()
            End Sub)
        Assert.Equal({"c:\zopt\exclu"}, F.ListBox6.Items.Cast(Of String))
        Sur(Sub()
                F.CheckedListBox23.Items(0) = "c:\zopt"
                F.CheckedListBox23.SetItemChecked(0, True)
                F.Button8.PerformClick()
                F.TabControl6.SelectedTab = F.TabPage18
                F.Button42.PerformClick()
            End Sub)
        Thread.Sleep(500)
        File.WriteAllText("c:/zopt/exclu/a.txt", "x")
        File.WriteAllText("c:/zopt/garde/b.txt", "x")
        Thread.Sleep(1500)
        Dim vus As String() = F.ListView4.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = "zopt"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Sur(Sub()
                F.Button41.PerformClick()
                F.CheckedListBox23.Items(0) = "c:"
                F.ListBox6.Items.Clear()
            End Sub)
        Assert.Contains("c:\zopt\garde\b.txt", vus)
        Assert.DoesNotContain(vus, Function(v) v.StartsWith("c:\zopt\exclu"))
    End Sub

    <Fact>
    Public Sub LaLangueChoisieRenommeLaFenêtre()
        Démarrer()
        ' un second fichier de langue, fait d'après le français : listé au démarrage suivant
        Dim t() As String = File.ReadAllText("c:\Program Files\WindowsApplication29\Français.lng").Split(";"c)
        t(0) = "0Installieren" : t(1) = "Deinstallieren"
        File.WriteAllText("c:\Program Files\WindowsApplication29\Test.lng", String.Join(";", t))
        Relancer(Sub(g)
                     Assert.Equal({"Français", "Test"}, g.ComboBox2.Items.Cast(Of String))
                     g.ComboBox2.SelectedItem = "Test"
                     Assert.Equal({"Installieren", "Deinstallieren"}, {g.TabPage1.Text, g.TabPage3.Text})
                     Assert.Equal("Deinstallieren", lng(1))
                     g.ComboBox2.SelectedItem = "Français"
                     Assert.Equal("Installation", g.TabPage1.Text)
                 End Sub)
    End Sub

    <Fact>
    Public Sub BullesDAideDémarrageAvecWindowsEtRaccourciÉcriventEtEnlèventCeQuIlsDisent()
        Démarrer()
        Dim run As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Dim bureau As String = "c:\Documents and Settings\User\Desktop"
        Sur(Sub()
                Page(F.TabPage10)
                F.CheckBox1.Checked = False
                F.CheckBox2.Checked = True
                F.CheckBox16.Checked = False
            End Sub)
        Assert.False(F.ToolTip1.Active Or flag)
        Assert.Contains(Application.ExecutablePath, run.GetValueNames().Select(Function(v) CStr(run.GetValue(v))))
        Assert.Empty(Directory.GetFiles(bureau, "*.lnk"))
        Sur(Sub()
                F.CheckBox1.Checked = True
                F.CheckBox2.Checked = False
                F.CheckBox16.Checked = True
            End Sub)
        Assert.True(F.ToolTip1.Active And flag)
        Assert.DoesNotContain(Application.ExecutablePath, run.GetValueNames().Select(Function(v) CStr(run.GetValue(v))))
        Assert.Single(Directory.GetFiles(bureau, "*.lnk"))
    End Sub
End Class
