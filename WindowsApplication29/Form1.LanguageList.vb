Imports VB = Microsoft.VisualBasic


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' liste des langues : noms des fichiers *.lng du dossier du programme, triés ;
    ' la sélection de la première charge lng (ComboBox2_SelectedIndexChanged), qui relit aussi les
    ' réglages et crée leur clé : au premier lancement (pas de clé), c'est le choix de Form12 qui sélectionne
    Private Sub charglang()
        ComboBox2.Items.AddRange(ListeLangues())
        If Not Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VeldeVia\HD Observer") Is Nothing Then ComboBox2.SelectedIndex = 0
    End Sub

End Class
