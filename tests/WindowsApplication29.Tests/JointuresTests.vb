' Les gestionnaires joints (les W du Disk Watcher sont vérifiés par SurveillanceTests)
Public Class JointuresTests

    Public Sub New()
        Démarrer()
    End Sub

    ' "Suppression" des téléchargements (Button37) et de la navigation (Button36) : Form7 reçoit les coches
    <Fact>
    Public Sub ChaqueSuppressionOuvreForm7AvecLesÉlémentsCochés()
        Dim pages As Object()() = {New Object() {F.Button3, F.TabControl2, F.TabPage5, F.Button37, F.CheckedListBox4, F.ListView12},
                                   New Object() {F.Button2, F.TabControl3, F.TabPage7, F.Button36, F.CheckedListBox10, F.ListView16}}
        For Each p As Object() In pages
            Dim vu As String = ""
            Répondre("Form7", Sub(w)
                                  Dim f7 As Form7 = CType(w, Form7)
                                  vu = String.Join("|", f7.ListBox4.Items.Cast(Of String).Concat(f7.ListBox5.Items.Cast(Of String)))
                                  f7.Button2.PerformClick()
                              End Sub)
            Sur(Sub()
                    CType(p(0), Button).PerformClick()
                    CType(p(1), TabControl).SelectedTab = p(2)
                    Dim clb As CheckedListBox = p(4), lv As ListView = p(5)
                    clb.Items.Clear()
                    lv.Items.Clear()
                    clb.Items.Add("key : HKEY_CURRENT_USER\Software\Coché", True)
                    clb.Items.Add("key : HKEY_CURRENT_USER\Software\Libre", False)
                    lv.Items.Add(New ListViewItem({"a.txt", "c:\j\a.txt"})).Checked = True
                    lv.Items.Add(New ListViewItem({"b.txt", "c:\j\b.txt"}))
                    CType(p(3), Button).PerformClick()
                    clb.Items.Clear()
                    lv.Items.Clear()
                End Sub)
            Assert.Equal("key : HKEY_CURRENT_USER\Software\Coché|c:\j\a.txt", vu)
        Next
    End Sub

    ' les menus ouvrent leur page des outils ; ComboBox1 montre la liste de règles du travail choisi
    <Fact>
    Public Sub LesMenusOuvrentLeurPageEtComboBox1MontreUneListeParTravail()
        Sur(Sub()
                For Each m As Object() In {New Object() {F.MenuItem35, F.TabPage20}, New Object() {F.MenuItem41, F.TabPage17}, New Object() {F.MenuItem42, F.TabPage16}}
                    CType(m(0), MenuItem).PerformClick()
                    Assert.True(F.TabControl5.Visible)
                    Assert.Same(m(1), F.TabControl5.SelectedTab)
                Next
                Dim listes As ListView() = {F.ListView1, F.ListView19, F.ListView20, F.ListView21}
                For i As Integer = 0 To 3
                    F.ComboBox1.SelectedIndex = i
                    Assert.Equal({listes(i)}, listes.Where(Function(l) l.Visible))
                Next
            End Sub)
    End Sub

    ' "Partout" : la règle choisie vaut pour tous les dossiers, sous-répertoires compris
    <Fact>
    Public Sub PartoutÉtendLaRègleChoisieÀTousLesDossiers()
        Sur(Sub()
                F.MenuItem42.PerformClick()
                F.ComboBox1.SelectedIndex = 3
                Dim r As ListViewItem = F.ListView21.Items.Add(New ListViewItem({"partout.txt", lng(244), "c:\p", lng(176)}))
                r.Selected = True
                F.Button24.PerformClick()
                F.ListView21.Items.Remove(r)
                Assert.Equal({lng(519), lng(177)}, {r.SubItems(2).Text, r.SubItems(3).Text})
            End Sub)
    End Sub

    ' Button73-76 : tout cocher, tout décocher, inverser (rien de coché : tout), vider
    <Fact>
    Public Sub LesBoutonsDeLaNavigationCochentDécochentInversentEtVident()
        Sur(Sub()
                F.Button2.PerformClick()
                F.TabControl3.SelectedTab = F.TabPage7
                F.ComboBox8.SelectedIndex = 0
                Dim l As CheckedListBox = F.CheckedListBox10
                l.Items.Clear()
                l.Items.AddRange({"key : a", "key : b", "key : c"})
                F.Button73.PerformClick()
                Assert.Equal(3, l.CheckedItems.Count)
                F.Button75.PerformClick()
                Assert.Equal(0, l.CheckedItems.Count)
                F.Button76.PerformClick()
                Assert.Equal(3, l.CheckedItems.Count)
                l.SetItemChecked(0, False)
                F.Button76.PerformClick()
                Assert.Equal({0}, l.CheckedIndices.Cast(Of Integer))
                F.Button74.PerformClick()
                Assert.Equal(0, l.Items.Count)
            End Sub)
    End Sub

    ' inverser sans rien de coché coche tout : installations (Button60), téléchargements (Button92), Disk Watcher (Button109)
    <Fact>
    Public Sub InverserSansRienDeCochéCocheTout()
        Sur(Sub()
                For Each c In {New With {.Section = F.Button4, .Onglets = F.TabControl1, .Page = F.TabPage3, .Vue = F.ComboBox6, .Liste = F.CheckedListBox1, .Inverser = F.Button60},
                               New With {.Section = F.Button3, .Onglets = F.TabControl2, .Page = F.TabPage5, .Vue = F.ComboBox7, .Liste = F.CheckedListBox4, .Inverser = F.Button92},
                               New With {.Section = F.Button8, .Onglets = F.TabControl6, .Page = F.TabPage19, .Vue = F.ComboBox4, .Liste = F.CheckedListBox19, .Inverser = F.Button109}}
                    c.Section.PerformClick()
                    c.Onglets.SelectedTab = c.Page
                    c.Vue.SelectedIndex = 1
                    c.Vue.SelectedIndex = 0
                    c.Liste.Items.Clear()
                    c.Liste.Items.AddRange({"key : a", "key : b"})
                    c.Inverser.PerformClick()
                    Assert.Equal(2, c.Liste.CheckedItems.Count)
                    c.Liste.Items.Clear()
                Next
            End Sub)
    End Sub

    ' "Extraire" des installations (Button26) : les champs de la ligne modifiée dans les deux vues
    <Fact>
    Public Sub ExtraireMontreLesDonnéesDuRegistreDeLInstallation()
        Dim sp As String = Application.StartupPath & "\imginst\"
        For Each r As String In {"cla", "cus", "lma", "use", "ccf"}
            Directory.CreateDirectory(sp & "reg\" & r)
            File.WriteAllText(sp & "reg\" & r & "\extraire.dat1", If(r = "cus", "Newdat : HKEY_CURRENT_USER\Software\Ext\v" & vbCr & "Tend////", ""))
        Next
        Directory.CreateDirectory(sp & "disk")
        File.WriteAllText(sp & "disk\extraire.dat1", "Tend////")
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "extraire.dat1"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Sur(Sub()
                F.Button4.PerformClick()
                F.TabControl1.SelectedTab = F.TabPage3
                F.Button20.PerformClick()
                F.ComboBox6.SelectedIndex = 1
                F.RichTextBox2.Clear()
                F.Button26.PerformClick()
                Assert.Contains("ND : HKEY_CURRENT_USER\Software\Ext\v", F.RichTextBox2.Text)
            End Sub)
    End Sub
End Class
