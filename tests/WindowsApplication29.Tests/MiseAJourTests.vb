' Mise à jour en ligne (Button38) par le serveur de mise à jour, remplacé ici par stubs/UpdateServer que le
' WebClient joint par http_proxy ; sortie (Button9) pendant une surveillance et reprise au démarrage suivant.
' Le programme partagé ne doit pas finir : chaque démarrage suivant est une autre Form1 du même processus, sur
' le même PC (dossier machine, registre).
Public Class MiseAJourTests
    Private Shared ReadOnly Prog As String = Application.StartupPath
    Private Const Port As Integer = 18415

    Private Shared Function Srv() As String
        Return Path.GetFullPath("../serveur") & "/"
    End Function

    ' le serveur de mise à jour : listes (date-heure-fichier ...) et fichiers
    Private Shared Function Serveur(ByVal fichiers As String, ByVal programme As String) As Process
        Directory.CreateDirectory(Srv() & "maj")
        Directory.CreateDirectory(Srv() & "imgmaj")
        File.WriteAllText(Srv() & "maj/fichelive.dat", fichiers)
        File.WriteAllText(Srv() & "maj/fichelive2.dat", programme)
        Dim p As Process = Process.Start("mono", """" & Prog & "/UpdateServer.exe"" " & Port & " """ & Srv() & """")
        For i As Integer = 1 To 50
            Try
                Using c As New Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch
                Threading.Thread.Sleep(200)
            End Try
        Next
        Return p
    End Function

    ' hier, au format des listes (celui que le programme écrit dans Live\fichelivecomp.dat)
    Private Shared Function Hier() As String
        Dim d As Date = Now.AddDays(-1)
        Return d.ToShortDateString() & "-" & d.ToString("HHmm")
    End Function

    ' les étapes montrées (ListBox9), lues avant que le programme ne se ferme pour son programme de mise à jour
    Private Shared Function Vérifier(ByVal g As Form1) As String()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Dim étapes As String() = Nothing
        g.Invoke(Sub()
                     g.Button5.PerformClick()
                     g.TabControl4.SelectedTab = g.TabPage9
                     g.Button38.PerformClick()
                     étapes = g.ListBox9.Items.Cast(Of String).ToArray()
                 End Sub)
        Return étapes
    End Function

    ' un démarrage suivant du programme : une autre fenêtre principale, sur le fil du programme (un second fil
    ' d'interface fait planter Mono)
    Friend Shared Function Lancer() As Form1
        Dim g As Form1 = Nothing
        Sur(Sub()
                g = New Form1
                g.Show()
            End Sub)
        ' le gestionnaire de fenêtres l'active (Form1_Activated reprend la surveillance) : attendre qu'il l'ait fait
        Dim fin As Date = Now.AddSeconds(10)
        While Not CBool(g.Invoke(Function() Form.ActiveForm Is g)) AndAlso Now < fin
            Threading.Thread.Sleep(100)
        End While
        Return g
    End Function

    Private Shared Sub Attendre(ByVal g As Form1, ByVal lignes As Integer)
        Dim fin As Date = Now.AddSeconds(10)
        While CInt(g.Invoke(Function() g.ListBox5.Items.Count)) < lignes AndAlso Now < fin
            Threading.Thread.Sleep(100)
        End While
    End Sub

    <Fact>
    Public Sub UneMiseÀJourTéléchargeLesFichiersNouveauxQueLeDémarrageSuivantInstalle()
        Démarrer()
        Dim p As Process = Serveur(Hier() & "-boutonquitnk4.jpg", "01/01/2023-0000")
        Try
            Using b As New Drawing.Bitmap(3, 3)
                b.Save(Srv() & "imgmaj/boutonquitnk4.jpg", Drawing.Imaging.ImageFormat.Jpeg)
            End Using
            Dim g As Form1 = Lancer()
            ' son dernier pas lance le programme de mise à jour du fabricant (Liveaction2.exe), et le programme se ferme
            Assert.Equal(lng(582) & "...", Vérifier(g).Last())
            Assert.True(g.IsDisposed)
            Assert.True(File.Exists(Prog & "/tempfl/boutonquitnk4.jpg"))
            Dim h As Form1 = Lancer()
            Assert.Equal(File.ReadAllBytes(Srv() & "imgmaj/boutonquitnk4.jpg"), File.ReadAllBytes(Prog & "/boutonquitnk4.jpg"))
            Assert.Empty(Directory.GetFiles(Prog & "/tempfl"))
            ' la vérification suivante ne trouve rien de nouveau
            Assert.Equal({lng(579) & "...", lng(217) & "...", lng(581) & "...", lng(218) & "..."}, Vérifier(h))
            h.Invoke(Sub() h.Button9.PerformClick())
        Finally
            p.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub UnServeurInjoignableOuUnFichierAbsentDonneLErreurEtLaVérificationSuivanteLeTélécharge()
        Démarrer()
        Dim n As Integer = Vus.Count
        RépondreMsg(True)
        Vérifier(F)
        Assert.Equal({"msg"}, Vus.Skip(n))
        Sur(Sub() Assert.Empty(F.ListBox9.Items))
        Dim comp As String = File.ReadAllText(Prog & "/Live/fichelivecomp.dat")
        File.WriteAllText(Prog & "/Live/fichelivecomp.dat", "01/01/2024-0000")
        Dim p As Process = Serveur(Hier() & "-nouveau.dat", "01/01/2023-0000")
        Try
            File.Delete(Srv() & "imgmaj/nouveau.dat")
            RépondreMsg(True)
            Vérifier(F)
            Assert.Equal({"msg", "msg"}, Vus.Skip(n))
            File.WriteAllText(Srv() & "imgmaj/nouveau.dat", "n")
            Assert.Equal(lng(582) & "...", Vérifier(Lancer()).Last())
            Assert.Equal("n", File.ReadAllText(Prog & "/tempfl/nouveau.dat"))
        Finally
            p.Kill()
            File.WriteAllText(Prog & "/Live/fichelivecomp.dat", comp)
        End Try
    End Sub

    <Fact>
    Public Sub QuitterPendantUneSurveillanceLaReprendAuDémarrageSuivantAvecSesLignes()
        Démarrer()
        Directory.CreateDirectory("c:\reprise")
        Dim g As Form1 = Lancer()
        g.Invoke(Sub()
                     g.CheckedListBox20.Items(0) = "c:\reprise"
                     g.CheckedListBox20.SetItemChecked(0, True)
                     g.CheckBox19.Checked = True
                     g.Button1.PerformClick()
                 End Sub)
        File.WriteAllText("c:\reprise\avant.txt", "a")
        Attendre(g, 1)
        g.Invoke(Sub() g.Button9.PerformClick())
        ' ce que la sortie garde pour le démarrage suivant
        Assert.Equal("---- - c:\reprise\avant.txt" & vbCr & "Tend////", File.ReadAllText(Prog & "/imginst/disk/provred.dat"))
        Assert.Equal(Application.ExecutablePath, Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("HD Observer"))
        Assert.IsType(Of String())(Registry.CurrentUser.OpenSubKey("Software\VeldeVia\HD Observer").GetValue("envmod"))
        Dim h As Form1 = Lancer()
        Attendre(h, 1)
        h.Invoke(Sub() Assert.Equal({"---- - c:\reprise\avant.txt"}, h.ListBox5.Items.Cast(Of String)))
        ' la reprise ne coche pas "démarrer avec Windows"
        h.Invoke(Sub() Assert.False(h.CheckBox2.Checked))
        File.WriteAllText("c:\reprise\après.txt", "b")
        Attendre(h, 2)
        Répondre("Form9", Sub(w)
                              CType(w, Form9).TextBox1.Text = "reprise"
                              CType(w, Form9).Button1.PerformClick()
                          End Sub)
        h.Invoke(Sub() h.Button13.PerformClick())
        Assert.Equal({"---- - c:\reprise\avant.txt", "---- - c:\reprise\après.txt"}, File.ReadAllText(Prog & "/imginst/disk/reprise.dat1").Split(vbCr).Take(2))
        ' la sortie au repos ôte l'entrée de reprise
        h.Invoke(Sub() h.Button9.PerformClick())
        Assert.Null(Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run").GetValue("HD Observer"))
    End Sub

    <Fact>
    Public Sub SansSurveillanceEnCoursLeDémarrageSuivantNeReprendRien()
        Démarrer()
        Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer").SetValue("State", 0)
        File.WriteAllText(Prog & "/imginst/disk/provred.dat", "---- - c:\ancien.txt" & vbCr & "Tend////")
        Dim h As Form1 = Lancer()
        h.Invoke(Sub()
                     Assert.Empty(h.ListBox5.Items)
                     Assert.True(h.Button1.Enabled)
                     Assert.False(h.Button13.Enabled)
                 End Sub)
        h.Invoke(Sub() h.Button9.PerformClick())
    End Sub
End Class
