''' <summary>
''' Question à trois réponses ; les appelants posent les textes. La réponse est dans shdb1 :
''' 0 Button1 (ou fermeture par la case), 1 Button10, 2 Button13.
''' </summary>
Public Class Form6

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        shdb1 = 0
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = Label1.Text
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        shdb1 = 0
        Me.Close()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        shdb1 = 1
        Me.Close()
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        shdb1 = 2
        Me.Close()
    End Sub

End Class
