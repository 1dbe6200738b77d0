''' <summary>
''' Fin de la période d'évaluation (Form5) : Quitter met Tag à 1 ; l'autre choix revient à la saisie du numéro de série.
''' </summary>
Public Class Form13

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form13_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(54)
        Button1.Text = lng(270) ' quitter
        Button2.Text = lng(266) ' entrez le numéro de série
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Tag = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
