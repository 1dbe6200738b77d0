''' <summary>
''' Écran de démarrage. Son chargement ouvre Form5 (période d'essai / numéro de série), seul
''' formulaire qui met serval à True.
''' </summary>
Public Class Form4

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Dim licence As New Form5
        licence.ShowDialog()
    End Sub

End Class
