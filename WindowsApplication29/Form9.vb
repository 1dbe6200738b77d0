''' <summary>
''' Nom d'une nouvelle image : OK ou Annuler donnent DialogResult ; nommer vérifie le nom.
''' </summary>
Public Class Form9

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(140)
        Button1.Text = lng(10)
        Button2.Text = lng(260)
    End Sub

End Class
