Imports VB = Microsoft.VisualBasic


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' liste des langues : noms des fichiers *.lng du dossier du programme, triés ;
    ' la sélection de la première charge lng (ComboBox2_SelectedIndexChanged)
    Private Sub charglang()
        ComboBox2.Items.AddRange(ListeLangues())
        ComboBox2.SelectedIndex = 0
    End Sub

End Class
