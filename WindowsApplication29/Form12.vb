''' <summary>
''' Choix de la langue au premier lancement : mêmes éléments, dans le même ordre, que Form1.ComboBox2.
''' </summary>
Public Class Form12

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form12_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        ComboBox1.Items.AddRange(ListeLangues())
        ComboBox1.SelectedIndex = 0
    End Sub

End Class
