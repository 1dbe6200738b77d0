Public Class DémarrageProgrammesTests
    Private Shared Function Run(ByVal ruche As RegistryKey) As RegistryKey
        Return ruche.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
    End Function

    Private Shared Function Ligne(ByVal l As ListView, ByVal nom As String) As ListViewItem
        Return l.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text = nom)
    End Function

    ' cocher coupe le programme (la valeur quitte Run et reste dans la liste), décocher le remet
    <Fact>
    Public Sub CocherUnProgrammeMachineLeDésactiveEtLeDécocherLeRétablit()
        Dim f As Form1 = Démarrer()
        Run(Registry.LocalMachine).SetValue("essaiMachine", "c:\essai\machine.exe")
        Sur(Sub()
                f.MenuItem21.PerformClick()
                f.ComboBox5.SelectedIndex = 0
                f.Button119.PerformClick()
            End Sub)
        Assert.True(f.ListView7.Visible)
        Sur(Sub() Ligne(f.ListView7, "essaiMachine").Checked = True)
        Assert.Null(Run(Registry.LocalMachine).GetValue("essaiMachine"))
        Sur(Sub() f.Button119.PerformClick())
        Assert.True(Ligne(f.ListView7, "essaiMachine").Checked)
        Sur(Sub() Ligne(f.ListView7, "essaiMachine").Checked = False)
        Assert.Equal("c:\essai\machine.exe", Run(Registry.LocalMachine).GetValue("essaiMachine"))
        Run(Registry.LocalMachine).DeleteValue("essaiMachine")
        Sur(Sub() f.Button119.PerformClick())
    End Sub

    ' Button49 supprime de Run la ligne choisie de la liste de l'utilisateur, après confirmation
    <Fact>
    Public Sub SupprimerUnProgrammeUtilisateurLÔteDeRun()
        Dim f As Form1 = Démarrer()
        Run(Registry.CurrentUser).SetValue("essaiA", "c:\essai\a.exe")
        Sur(Sub()
                f.MenuItem21.PerformClick()
                f.ComboBox5.SelectedIndex = 1
                f.Button119.PerformClick()
                Ligne(f.ListView8, "essaiA").Selected = True
            End Sub)
        RépondreMsg(True)
        Sur(Sub() f.Button49.PerformClick())
        Assert.Null(Run(Registry.CurrentUser).GetValue("essaiA"))
        Assert.Null(Ligne(f.ListView8, "essaiA"))
        Assert.NotNull(Ligne(f.ListView8, "ctfmon.exe"))
        Sur(Sub() f.ComboBox5.SelectedIndex = 0)
    End Sub

    ' un programme ajouté pendant une surveillance (lancée et arrêtée par le menu de l'icône) est proposé
    ' dans Form6 : le laisser, le désactiver ou l'ôter, pour la machine comme pour l'utilisateur
    <Fact>
    Public Sub UnProgrammeAjoutéPendantUneSurveillanceEstProposéDansForm6()
        Dim f As Form1 = Démarrer()
        Dim choix As New Dictionary(Of String, Integer) From {{"garde", 0}, {"coupe", 1}, {"ôte", 2}, {"ôteMachine", 2}}
        Dim vus As New List(Of String)
        Sur(Sub() f.CheckedListBox24.SetItemChecked(3, True))
        Sur(Sub() f.MenuItem3.PerformClick())
        Assert.True(f.TabControl6.Visible)
        Assert.Same(f.TabPage18, f.TabControl6.SelectedTab)
        Assert.True(f.Button41.Enabled)
        For Each n As String In {"garde", "coupe", "ôte"}
            Run(Registry.CurrentUser).SetValue(n, "c:\essai\" & n & ".exe")
        Next
        Run(Registry.LocalMachine).SetValue("ôteMachine", "c:\essai\m.exe")
        Répondre("Form9", Sub(w) CType(w, Form9).TextBox1.Text = "progdem")
        For i As Integer = 1 To 4
            Répondre("Form6", Sub(w)
                                  Dim f6 As Form6 = CType(w, Form6)
                                  Dim n As String = f6.TextBox2.Text.Substring(f6.TextBox2.Text.IndexOf(" : ") + 3)
                                  vus.Add(n)
                                  Select Case choix(n)
                                      Case 0 : f6.Button1.PerformClick()
                                      Case 1 : f6.Button10.PerformClick()
                                      Case 2 : f6.Button13.PerformClick()
                                  End Select
                              End Sub)
        Next
        Sur(Sub() f.MenuItem8.PerformClick())
        Assert.Equal({"garde", "coupe", "ôte", "ôteMachine"}.OrderBy(Function(s) s), vus.OrderBy(Function(s) s))
        Assert.Equal("c:\essai\garde.exe", Run(Registry.CurrentUser).GetValue("garde"))
        Assert.Null(Run(Registry.CurrentUser).GetValue("coupe"))
        Assert.True(Ligne(f.ListView8, "coupe").Checked)
        Assert.Null(Run(Registry.CurrentUser).GetValue("ôte"))
        Assert.Null(Ligne(f.ListView8, "ôte"))
        Assert.Null(Run(Registry.LocalMachine).GetValue("ôteMachine"))
        Assert.True(f.Button42.Enabled)
        Sur(Sub()
                Ligne(f.ListView8, "coupe").Checked = False
                f.CheckedListBox24.SetItemChecked(3, False)
            End Sub)
        Run(Registry.CurrentUser).DeleteValue("garde")
        Run(Registry.CurrentUser).DeleteValue("coupe")
    End Sub

    ' Button19 : Form10 liste les entrées de désinstallation, Button1 ouvre Form11 avec toutes les valeurs de l'une
    <Fact>
    Public Sub LesProgrammesInstallésSontListésEtDétaillés()
        Dim f As Form1 = Démarrer()
        Dim liste As String() = Nothing
        Dim valeurs As New Dictionary(Of String, String)
        Répondre("Form10", Sub(w)
                               Dim l As ListView = CType(w, Form10).ListView1
                               liste = l.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "|" & i.SubItems(1).Text).ToArray()
                               Ligne(l, "7-zip").Selected = True
                               Répondre("Form11", Sub(w11)
                                                      For Each i As ListViewItem In CType(w11, Form11).ListView1.Items
                                                          valeurs(i.Text) = i.SubItems(1).Text
                                                      Next
                                                      CType(w11, Form11).Button20.PerformClick()
                                                  End Sub)
                               w.BeginInvoke(New Action(AddressOf CType(w, Form10).Button1.PerformClick))
                           End Sub)
        Sur(Sub()
                f.Button4.PerformClick()
                f.TabControl1.SelectedTab = f.TabPage3
                f.Button19.PerformClick()
            End Sub)
        ' Mono garde les noms de clés en minuscules
        Assert.Equal({"7-zip|7-Zip 4.42", "mozilla firefox (2.0.0.4)|Mozilla Firefox (2.0.0.4)", "vlc media player|VLC media player 0.8.6"}, liste)
        Assert.Equal("c:\Program Files\7-Zip\Uninstall.exe", valeurs("UninstallString"))
        Assert.Equal(3, valeurs.Count)
    End Sub

    ' A propos : Button48 (modal) mène à la page de mise à jour ; le menu de l'icône l'ouvre non modal, une fois,
    ' et y mène aussi
    <Fact>
    Public Sub APropos()
        Dim f As Form1 = Démarrer()
        Répondre("Form3", Sub(w) CType(w, Form3).Button1.PerformClick())
        Sur(Sub()
                f.MenuItem16.PerformClick()
                f.Button48.PerformClick()
            End Sub)
        Assert.True(f.TabControl4.Visible)
        Assert.Same(f.TabPage9, f.TabControl4.SelectedTab)
        Assert.False(frm3op)
        Sur(Sub()
                f.MenuItem4.PerformClick()
                f.MenuItem4.PerformClick()
            End Sub)
        Assert.True(frm3op)
        Dim ouvertes As Form3() = Application.OpenForms.OfType(Of Form3).ToArray()
        Assert.Single(ouvertes)
        Sur(Sub()
                f.MenuItem16.PerformClick()
                ouvertes(0).Button1.PerformClick()
            End Sub)
        Assert.False(frm3op)
        Assert.True(f.TabControl4.Visible)
        Assert.Same(f.TabPage9, f.TabControl4.SelectedTab)
        Assert.False(fth)
    End Sub

    ' le menu de l'icône : cacher/montrer la fenêtre, chaque page des options
    <Fact>
    Public Sub LeMenuDeLIcôneCacheMontreEtOuvreLesPagesDesOptions()
        Dim f As Form1 = Démarrer()
        Sur(Sub() f.MenuItem10.PerformClick())
        Assert.False(f.Visible)
        Sur(Sub() f.MenuItem11.PerformClick())
        Assert.True(f.Visible)
        Dim pages As New Dictionary(Of MenuItem, TabPage) From {{f.MenuItem16, f.TabPage10}, {f.MenuItem17, f.TabPage14},
            {f.MenuItem18, f.TabPage11}, {f.MenuItem19, f.TabPage12}, {f.MenuItem20, f.TabPage13}, {f.MenuItem21, f.TabPage15},
            {f.MenuItem35, f.TabPage20}, {f.MenuItem41, f.TabPage17}, {f.MenuItem42, f.TabPage16}}
        For Each p In pages
            Sur(Sub() f.Button4.PerformClick())
            Sur(Sub() p.Key.PerformClick())
            Assert.True(f.TabControl5.Visible)
            Assert.Same(p.Value, f.TabControl5.SelectedTab)
        Next
    End Sub

    ' outils de la page d'installation : lancer le programme choisi ; le lecteur de CD (ici absent) ne demande
    ' que la fermeture du tiroir ; les panneaux de configuration (programmes Windows) ne montrent rien
    <Fact>
    Public Sub LesOutilsLancentLeProgrammeChoisi()
        Dim f As Form1 = Démarrer()
        File.WriteAllText("c:/lance.sh", "#!/bin/sh" & vbLf & "touch lancé" & vbLf)
        Diagnostics.Process.Start("chmod", "+x c:/lance.sh").WaitForExit()
        Dim n As Integer = Vus.Count
        Sur(Sub()
                f.Button4.PerformClick()
                f.TabControl1.SelectedTab = f.TabPage3
                f.OpenFileDialog1.FileName = "c:\lance.sh"
                f.Button18.PerformClick()
                f.Button17.PerformClick()
                f.Button16.PerformClick()
            End Sub)
        Assert.Equal({"msg", "msg"}, Vus.Skip(n))
        Dim fin As Date = Now.AddSeconds(10)
        While Not File.Exists("lancé") AndAlso Now < fin
            Threading.Thread.Sleep(100)
        End While
        Assert.True(File.Exists("lancé"))
    End Sub

    ' chaque bouton de section montre sa section et elle seule
    <Fact>
    Public Sub LesBoutonsDeSectionMontrentLeurSection()
        Dim f As Form1 = Démarrer()
        Dim sections As New Dictionary(Of Button, TabControl) From {{f.Button4, f.TabControl1}, {f.Button3, f.TabControl2},
            {f.Button2, f.TabControl3}, {f.Button5, f.TabControl4}, {f.Button6, f.TabControl5}, {f.Button8, f.TabControl6}}
        For Each s In sections
            Sur(Sub() s.Key.PerformClick())
            Assert.Equal({s.Value}, sections.Values.Where(Function(t) t.Visible))
        Next
        Sur(Sub() f.Button4.PerformClick())
    End Sub
End Class
