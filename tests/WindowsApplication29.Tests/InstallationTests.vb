' Surveillance d'une installation : Button1 relève l'état avant, Button13 l'état après, compare et nomme
' l'image (Form9) ; la page Désinstallation la relit (Button20, Form2) et supprime ce qui est coché (Form7).

Public Class InstallationTests
    Implements IDisposable

    Const Img As String = "c:\Program Files\WindowsApplication29\imginst\"

    ' réponse à Form9 : le nom, ou Annuler pour Nothing
    Private Shared Sub Nommer(ByVal nom As String)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = nom
                              If nom Is Nothing Then CType(w, Form9).Button2.PerformClick() Else CType(w, Form9).Button1.PerformClick()
                          End Sub)
    End Sub

    ' un relevé de c:\inst (disque, données du Registre HKCU, surveillance) autour de pendant(), nommé par noms
    Private Shared Sub Relever(ByVal pendant As Action, ByVal ParamArray noms() As String)
        Démarrer()
        Directory.CreateDirectory("c:\inst\sub")
        Sur(Sub()
                F.Button4.PerformClick()
                F.TabControl1.SelectedTab = F.TabPage1
                F.CheckBox23.Checked = True
                F.CheckBox8.Checked = True
                F.CheckedListBox20.Items(0) = "c:\inst"
                F.CheckedListBox20.SetItemChecked(0, True)
                F.Button1.PerformClick()
            End Sub)
        pendant()
        Thread.Sleep(500)
        For Each n As String In noms
            Nommer(n)
        Next
        Sur(Sub() F.Button13.PerformClick())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sur(Sub()
                While F.CheckedListBox20.Items.Count > 1
                    F.CheckedListBox20.Items.RemoveAt(1)
                End While
                F.CheckedListBox20.Items(0) = "c:"
                F.CheckedListBox20.SetItemChecked(0, False)
                F.CheckBox23.Checked = False
                F.CheckBox8.Checked = False
                F.ListView1.Items.Clear()
            End Sub)
    End Sub

    <Fact>
    Public Sub AvantAprèsDonneLesFichiersCréésEtLesChangementsDuRegistre()
        Directory.CreateDirectory("c:\inst\sub")
        File.WriteAllText("c:\inst\a.txt", "a")
        File.WriteAllText("c:\inst\b.txt", "b")
        Registry.CurrentUser.CreateSubKey("Software\Essai").SetValue("v1", "avant")
        Démarrer()
        Sur(Sub() F.CheckedListBox20.Items.Add("c:\inst\sub", True))
        Relever(Sub()
                    File.WriteAllText("c:\inst\nouveau.txt", "n")
                    File.Delete("c:\inst\a.txt")
                    File.AppendAllText("c:\inst\b.txt", "b")
                    Registry.CurrentUser.CreateSubKey("Software\Essai").SetValue("v1", "après")
                    Registry.CurrentUser.CreateSubKey("Software\Essai").SetValue("v2", "neuf")
                    ' deux valeurs neuves sur plusieurs lignes
                    Registry.CurrentUser.CreateSubKey("Software\Essai").SetValue("long1", New Byte(5999) {}, RegistryValueKind.Binary)
                    Registry.CurrentUser.CreateSubKey("Software\Essai").SetValue("long2", New Byte(5999) {}, RegistryValueKind.Binary)
                End Sub, "inst1")
        Assert.Equal("file : c:\inst\nouveau.txt" & vbCr, File.ReadAllText(Img & "disk\inst1.dat1"))
        Dim reg As String = File.ReadAllText(Img & "reg\cus\inst1.dat1")
        Assert.Contains("val : HKEY_CURRENT_USER\software\essai\v2" & vbCr, reg)
        Assert.Contains("val : HKEY_CURRENT_USER\software\essai\long2" & vbCr, reg)
        Assert.Contains("Newdat : dat : HKEY_CURRENT_USER\software\essai\v2\>neuf" & vbCr, reg)
        Assert.Contains("kBefor : dat : HKEY_CURRENT_USER\software\essai\v1\>avant" & vbCr & "kAfter : dat : HKEY_CURRENT_USER\software\essai\v1\>après", reg)
        Assert.DoesNotContain("v1" & vbCr, reg)
        Assert.Equal("", File.ReadAllText(Img & "reg\lma\inst1.dat1"))
        Sur(Sub() Assert.True(F.Button1.Enabled And Not F.Button13.Enabled))
        ' les deux surveillances sont arrêtées
        File.WriteAllText("c:\inst\sub\tard.txt", "t")
        Thread.Sleep(500)
        Sur(Sub() Assert.DoesNotContain(F.ListBox5.Items.Cast(Of String)(), Function(s) s.Contains("tard")))
    End Sub

    <Fact>
    Public Sub LeLecteurMontreLImageEtForm7SupprimeCeQuiEstCoché()
        Relever(Sub()
                    File.WriteAllText("c:\inst\trace.txt", "t")
                    Registry.CurrentUser.CreateSubKey("Software\Trace").SetValue("t", "1")
                End Sub, "inst2")
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "inst2.dat1"
                              w.DialogResult = DialogResult.OK
                          End Sub)
        Répondre("Form7", Sub(w) w.BeginInvoke(New Action(AddressOf CType(w, Form7).Button1.PerformClick)))
        RépondreMsg(True)
        Sur(Sub()
                F.TabControl1.SelectedTab = F.TabPage3
                F.Button20.PerformClick()
                Assert.Equal("inst2.dat1", F.Label74.Text)
                Dim clé As Integer = F.CheckedListBox1.Items.IndexOf("key : HKEY_CURRENT_USER\software\trace")
                Assert.True(clé >= 0)
                F.ComboBox6.SelectedIndex = 1
                Assert.True(F.RichTextBox2.Visible And F.Button26.Visible And Not F.CheckedListBox1.Visible)
                Assert.Contains("ND : dat : HKEY_CURRENT_USER\software\trace\t\>1", F.RichTextBox2.Text)
                F.ComboBox6.SelectedIndex = 2
                Dim l As ListViewItem = F.ListView9.Items.Cast(Of ListViewItem)().Single(Function(x) x.Text = "trace.txt")
                Assert.Equal({"c:\inst\trace.txt", lng(177), lng(174)}, {l.SubItems(1).Text, l.SubItems(2).Text, l.SubItems(3).Text})
                F.Button57.PerformClick()
                F.Button60.PerformClick()
                Assert.Equal(0, F.ListView9.CheckedItems.Count)
                l.Checked = True
                F.ComboBox6.SelectedIndex = 0
                F.CheckedListBox1.SetItemChecked(clé, True)
                F.Button21.PerformClick()
                F.Button58.PerformClick()
                Assert.Equal(0, F.CheckedListBox1.Items.Count)
            End Sub)
        Assert.False(File.Exists("c:\inst\trace.txt"))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Trace"))
        ' Form2 supprime l'image choisie, puis se rouvre : Annuler
        Répondre("Form2", Sub(w)
                              CType(w, Form2).ListBox1.SelectedItem = "inst2.dat1"
                              CType(w, Form2).Button22.Enabled = True
                              CType(w, Form2).Button22.PerformClick()
                          End Sub)
        Répondre("Form2", Sub(w) w.DialogResult = DialogResult.Cancel)
        Sur(Sub() F.Button20.PerformClick())
        Assert.False(File.Exists(Img & "disk\inst2.dat1") Or File.Exists(Img & "reg\cus\inst2.dat1"))
    End Sub

    <Fact>
    Public Sub UnNomVideRéservéPrisOuMalFormÉEstDemandéÀNouveau()
        Démarrer()
        File.WriteAllText(Img & "disk\pris.dat1", "")
        Dim n As Integer = Vus.Count
        Relever(Sub() File.WriteAllText("c:\inst\n.txt", "n"), "", "prov", "pris", "a/b", "inst3")
        File.Delete(Img & "disk\pris.dat1")
        Assert.Equal(5, Vus.Skip(n).Count(Function(v) v = "Form9"))
        Assert.Contains("file : c:\inst\n.txt", File.ReadAllText(Img & "disk\inst3.dat1"))
    End Sub

    <Fact>
    Public Sub AnnulerDansForm9NEnregistreRien()
        Démarrer()
        Dim avant As Integer = Directory.GetFiles(Img & "disk", "*.dat1").Length
        Relever(Sub() File.WriteAllText("c:\inst\x.txt", "x"), New String() {Nothing})
        Assert.Equal(avant, Directory.GetFiles(Img & "disk", "*.dat1").Length)
        Sur(Sub() Assert.True(F.Button1.Enabled And Not F.Button13.Enabled))
    End Sub

    ' règles de ListView1 : sans demander (dans c:\inst seul, sous c:\inst, partout), demander et supprimer, demander et laisser
    <Fact>
    Public Sub UneRègleDInterdictionSupprimeLeFichierEnDemandantSiElleLeDit()
        Démarrer()
        Sur(Sub()
                F.ListView1.Items.Add(New ListViewItem({"ici.txt", lng(244), "c:\inst", lng(176)}))
                F.ListView1.Items.Add(New ListViewItem({"sous.txt", lng(244), "c:\inst", lng(177)}))
                F.ListView1.Items.Add(New ListViewItem({"sans.txt", lng(244), lng(519), lng(177)}))
                F.ListView1.Items.Add(New ListViewItem({"oui.txt", lng(243), lng(519), lng(177)}))
                F.ListView1.Items.Add(New ListViewItem({"non.txt", lng(243), lng(519), lng(177)}))
            End Sub)
        Dim n As Integer = Vus.Count
        For i As Integer = 1 To 2
            Répondre("Form6", Sub(w)
                                  Dim f6 As Form6 = CType(w, Form6)
                                  If f6.TextBox1.Text.Contains("oui.txt") Then f6.Button10.PerformClick() Else f6.Button1.PerformClick()
                              End Sub)
        Next
        Relever(Sub()
                    For Each nom As String In {"ici.txt", "sub\ici.txt", "sub\sous.txt", "sans.txt", "oui.txt", "non.txt"}
                        File.WriteAllText("c:\inst\" & nom, "x")
                    Next
                End Sub, "inst4")
        Assert.Equal(2, Vus.Skip(n).Count(Function(v) v = "Form6"))
        Assert.Equal({False, True, False, False, False, True}, {"ici.txt", "sub\ici.txt", "sub\sous.txt", "sans.txt", "oui.txt", "non.txt"}.Select(Function(nom) File.Exists("c:\inst\" & nom)))
    End Sub

    ' le pointeur sur la zone d'annulation pendant le relevé du Registre : Oui arrête tout, le relevé suivant se fait en entier
    <Fact>
    Public Sub SurvolerLaZoneDAnnulationArrêteLeRelevé()
        Démarrer()
        Répondre("msg", Sub(m) m.DialogResult = DialogResult.Yes)
        Dim pointeur As Drawing.Point = Cursor.Position
        Sur(Sub()
                F.Button4.PerformClick()
                F.TabControl1.SelectedTab = F.TabPage1
                Cursor.Position = New Drawing.Point(F.Left + 80, F.Top + 490)
                F.Button1.PerformClick()
                Cursor.Position = pointeur
                Assert.True(F.Button1.Enabled And Not F.Button13.Enabled)
            End Sub)
        Relever(Sub() File.WriteAllText("c:\inst\après.txt", "x"), "inst5")
        Assert.Contains("file : c:\inst\après.txt", File.ReadAllText(Img & "disk\inst5.dat1"))
    End Sub
End Class
