Public Class DémarrageTests
    ' premier lancement sur un PC neuf : langue (Form12), essai (Form5, Continuer), puis la fenêtre principale
    <Fact>
    Public Sub LeProgrammeDémarreSurSaFenêtrePrincipaleAvecSesLecteurs()
        Dim f As Form1 = Démarrer()
        Assert.NotNull(f)
        Assert.True(f.Visible)
        Assert.Equal({"Form12", "Form5"}, Vus.Take(2))
        Assert.True(serval)
        Assert.Contains("c:", f.CheckedListBox11.Items.Cast(Of Object).Select(Function(o) o.ToString()))
        Assert.Equal("Installation", f.TabPage1.Text)
    End Sub
End Class
