' Disk Watcher : surveiller un dossier de c:, arrêter (nom, .dat4, règles d'interdiction), relire l'enregistrement
Public Class SurveillanceTests

    Public Sub New()
        Démarrer()
    End Sub

    ' un dossier neuf de c: avec b.txt, c.txt et d.txt ; la surveillance porte sur lui
    Private Function Dossier(ByVal nom As String) As String
        Dim d As String = "c:\" & nom
        Directory.CreateDirectory(d)
        For Each n As String In {"b.txt", "c.txt", "d.txt"}
            File.WriteAllText(d & "\" & n, "x")
        Next
        Sur(Sub()
                F.Button6.PerformClick()
                F.TabControl5.SelectedTab = F.TabPage11
                F.CheckedListBox23.Items(0) = d
                F.CheckedListBox23.SetItemChecked(0, True)
                F.TabControl5.SelectedTab = F.TabPage12
                ' le journal du disque gardé, sans registre, page de démarrage ni programmes de démarrage
                F.CheckBox37.Checked = True
                F.CheckBox40.Checked = False
                F.CheckedListBox24.SetItemChecked(3, False)
                F.CheckedListBox27.SetItemChecked(3, False)
                F.Button95.PerformClick()
                F.Button115.PerformClick()
            End Sub)
        Return d
    End Function

    Private Sub Lancer()
        Sur(Sub()
                F.Button8.PerformClick()
                F.TabControl6.SelectedTab = F.TabPage18
                F.Button42.PerformClick()
            End Sub)
    End Sub

    ' pendant la surveillance : a.txt créé, b.txt modifié, c.txt renommé en e.txt (par mv : le File.Move de Mono
    ' fait lien + effacement), d.txt effacé
    Private Sub Agir(ByVal d As String)
        Thread.Sleep(300)
        File.Create(d & "\a.txt").Close()
        File.AppendAllText(d & "\b.txt", "yy")
        Dim u As String = d.Replace("\", "/")
        Process.Start("mv", u & "/c.txt " & u & "/e.txt").WaitForExit()
        File.Delete(d & "\d.txt")
    End Sub

    ' les lignes de ListView4 (nom, chemin, événement, date, taille) une fois n lignes là (ou 3 s)
    Private Function Lignes(ByVal n As Integer) As String()()
        Dim l As String()() = Nothing
        Dim fin As Date = Now.AddSeconds(3)
        Do
            Thread.Sleep(300)
            Sur(Sub() l = F.ListView4.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()).ToArray())
        Loop Until l.Length >= n Or Now > fin
        Return l
    End Function

    Private Sub Arrêter(ByVal nom As String)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = nom
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Sur(Sub() F.Button41.PerformClick())
    End Sub

    Private Function Evénements(ByVal l As String()()) As String
        Return String.Join(" ", l.Select(Function(r) r(0) & ":" & r(2)).OrderBy(Function(s) s))
    End Function

    ' un dossier de la liste disparu depuis n'empêche pas de surveiller ceux qui le suivent
    <Fact>
    Public Sub UnDossierDisparuNArrêtePasLaSurveillanceDesSuivants()
        Dim d As String = Dossier("suivant")
        Sur(Sub()
                F.CheckedListBox23.Items.Insert(0, "c:\disparu")
                F.CheckedListBox23.SetItemChecked(0, True)
            End Sub)
        Try
            Lancer()
            Thread.Sleep(300)
            File.Create(d & "\a.txt").Close()
            Assert.Equal("a.txt:Créé", Evénements(Lignes(1)))
            Arrêter("suivant")
        Finally
            Sur(Sub() F.CheckedListBox23.Items.RemoveAt(0))
        End Try
    End Sub

    <Fact>
    Public Sub SurveillerPuisArrêterListeLesQuatreÉvénementsEtLesEnregistre()
        Dim d As String = Dossier("surv")
        Lancer()
        Agir(d)
        Dim l As String()() = Lignes(4)
        Arrêter("surveillance")
        Assert.Equal({"a.txt|c:\surv\a.txt|Créé|0", "b.txt|c:\surv\b.txt|Modifié|" & CStr(3 / 1024), "d.txt|c:\surv\d.txt|Effacé|0", "e.txt|c:\surv\e.txt|Renommé|" & CStr(1 / 1024)},
                     l.Select(Function(r) r(0) & "|" & r(1) & "|" & r(2) & "|" & r(4)).OrderBy(Function(s) s))
        Assert.All(l, Sub(r) Assert.True(IsDate(r(3))))
        Dim code As New Dictionary(Of String, String) From {{"Modifié", "M"}, {"Créé", "C"}, {"Effacé", "E"}, {"Renommé", "R"}}
        Dim attendu As String = String.Concat(l.Select(Function(r) String.Join(vbCr, r(0), r(1), code(r(2)), r(3), r(4)) & vbCr)) & "Tend////"
        Assert.Equal(attendu, File.ReadAllText(Application.StartupPath & "\imginst\disk\surveillance.dat4"))
        Assert.True(F.Button42.Enabled)
    End Sub

    <Fact>
    Public Sub LeLecteurMontreLEnregistrementEtSuppressionEffaceLesFichiersCochés()
        Directory.CreateDirectory("c:\lect")
        File.WriteAllText("c:\lect\a.txt", "x")
        File.WriteAllText("c:\lect\e.txt", "x")
        For Each r As String In {"cla", "cus", "lma", "use", "ccf"}
            Directory.CreateDirectory(Application.StartupPath & "\imginst\reg\" & r)
            File.WriteAllText(Application.StartupPath & "\imginst\reg\" & r & "\lecture.dat4", "")
        Next
        Dim rec As String = ""
        For Each r As String In {"a.txt|C", "b.txt|M", "e.txt|R", "d.txt|E"}
            rec &= String.Join(vbCr, r.Split("|"c)(0), "c:\lect\" & r.Split("|"c)(0), r.Split("|"c)(1), "01/02/2026 10:00:00", "1") & vbCr
        Next
        Directory.CreateDirectory(Application.StartupPath & "\imginst\disk")
        File.WriteAllText(Application.StartupPath & "\imginst\disk\lecture.dat4", rec & "Tend////")
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "lecture.dat4"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Dim vus As String = ""
        Répondre("Form7", Sub(w)
                              vus = String.Join(" ", CType(w, Form7).ListBox5.Items.Cast(Of String))
                              ' la confirmation est un message : il doit pouvoir être répondu
                              w.BeginInvoke(New Action(AddressOf CType(w, Form7).Button1.PerformClick))
                          End Sub)
        Sur(Sub()
                F.Button8.PerformClick()
                F.TabControl6.SelectedTab = F.TabPage19
                F.Button112.PerformClick()
                ' pas de registre : la liste des créés/effacés/renommés, pas les vues du registre
                Assert.Equal(2, F.ComboBox4.SelectedIndex)
                Assert.True(F.ListView5.Visible And Not F.RichTextBox5.Visible)
                Assert.Equal({"a.txt:Créé", "d.txt:Effacé", "e.txt:Renommé"}, F.ListView5.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & ":" & i.SubItems(2).Text).OrderBy(Function(s) s))
                F.Button106.PerformClick()
                Assert.Equal(3, F.ListView5.CheckedItems.Count)
                F.Button108.PerformClick()
                Assert.Equal(0, F.ListView5.CheckedItems.Count)
                F.ListView5.Items(1).Checked = True
                F.Button109.PerformClick()
                Assert.False(F.ListView5.Items(1).Checked)
                F.ListView5.Items(2).Checked = False
                F.Button110.PerformClick()
                F.ComboBox4.SelectedIndex = 3
                Assert.True(F.ListView6.Visible And Not F.ListView5.Visible)
                Assert.Equal("b.txt:Modifié", F.ListView6.Items(0).Text & ":" & F.ListView6.Items(0).SubItems(2).Text)
                F.ComboBox4.SelectedIndex = 1
                Assert.True(F.RichTextBox5.Visible And F.Button28.Visible)
                F.ComboBox4.SelectedIndex = 2
                F.Button107.PerformClick()
                Assert.Equal(0, F.ListView5.Items.Count)
            End Sub)
        Assert.Equal("c:\lect\a.txt", vus)
        Assert.False(File.Exists("c:\lect\a.txt"))
        Assert.True(File.Exists("c:\lect\e.txt"))
    End Sub

    ' chaque case d'événement décochée ôte le sien ; sans CheckBox31 (noms de fichiers) ni création ni effacement
    ' de fichier ne sont vus, comme sous Windows
    <Theory>
    <InlineData("CheckBox25", "b.txt:Modifié d.txt:Effacé e.txt:Renommé")>
    <InlineData("CheckBox28", "a.txt:Créé b.txt:Modifié e.txt:Renommé")>
    <InlineData("CheckBox31", "b.txt:Modifié")>
    <InlineData("CheckBox34", "a.txt:Créé d.txt:Effacé e.txt:Renommé")>
    Public Sub UneCaseDÉvénementDécochéeÔteSesLignes(ByVal boîte As String, ByVal attendu As String)
        Dim d As String = Dossier("sans" & boîte)
        Dim c As CheckBox = CType(F.Controls.Find(boîte, True)(0), CheckBox)
        Sur(Sub() c.Checked = False)
        Lancer()
        Agir(d)
        Thread.Sleep(500)
        Dim l As String()() = Lignes(attendu.Split(" "c).Length)
        Arrêter("sans" & boîte)
        Sur(Sub() c.Checked = True)
        Assert.Equal(attendu, Evénements(l))
    End Sub

    ' lancée et arrêtée par le menu de la zone de notification ; rien n'est noté sous un dossier exclu
    <Fact>
    Public Sub UnDossierExcluNEstPasNoté()
        Dim d As String = Dossier("exclusion")
        Directory.CreateDirectory(d & "\exclu")
        Sur(Sub()
                F.ListBox6.Items.Add(d & "\exclu")
                F.Button6.PerformClick()
                F.MenuItem3.PerformClick()
                Assert.True(F.TabControl6.Visible And F.TabControl6.SelectedTab Is F.TabPage18)
            End Sub)
        Thread.Sleep(300)
        File.WriteAllText(d & "\exclu\x.txt", "")
        File.WriteAllText(d & "\y.txt", "")
        Thread.Sleep(500)
        Dim l As String()() = Lignes(1)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = "exclusion"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Sur(Sub()
                F.MenuItem8.PerformClick()
                F.ListBox6.Items.Remove(d & "\exclu")
            End Sub)
        Assert.Equal("y.txt:Créé", Evénements(l))
        Assert.True(File.Exists(Application.StartupPath & "\imginst\disk\exclusion.dat4"))
    End Sub

    ' à l'arrêt : une règle sans question détruit, une règle qui demande (Form6) détruit sur "Supprimer"
    ' et garde sur "Laisser"
    <Fact>
    Public Sub LesFichiersInterditsSontDétruitsÀLArrêtSelonLaRègle()
        Dim d As String = Dossier("interdits")
        Dim règles As ListViewItem() = {New ListViewItem({"a.txt", lng(244), d, lng(176)}),
                                        New ListViewItem({"b.txt", lng(243), "c:\", lng(177)}),
                                        New ListViewItem({"e.txt", lng(243), lng(519), lng(177)})}
        Sur(Sub() F.ListView21.Items.AddRange(règles))
        Lancer()
        Agir(d)
        Lignes(4)
        Dim questions As New List(Of String)
        For i As Integer = 1 To 2
            Répondre("Form6", Sub(w)
                                  Dim q As Form6 = CType(w, Form6)
                                  questions.Add(q.TextBox1.Text)
                                  If q.TextBox1.Text.Contains("""b.txt""") Then q.Button10.PerformClick() Else q.Button1.PerformClick()
                              End Sub)
        Next
        Arrêter("interdits")
        Sur(Sub()
                For Each r As ListViewItem In règles
                    F.ListView21.Items.Remove(r)
                Next
            End Sub)
        Assert.Equal(2, questions.Count)
        Assert.False(File.Exists(d & "\a.txt"))
        Assert.False(File.Exists(d & "\b.txt"))
        Assert.True(File.Exists(d & "\e.txt"))
    End Sub
End Class
