''' <summary>
''' Boîte "A propos" : nom et version tels que les montre le titre de la fenêtre principale.
''' </summary>
Public Class Form3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        frm3op = True
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(70)
        Label1.Text = Application.OpenForms("Form1").Text
        Button1.Text = lng(47)
        Button2.Text = lng(288)
    End Sub

    Private Sub Form3_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        frm3op = False
    End Sub

    ' demande l'onglet de mise à jour
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        fth = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
