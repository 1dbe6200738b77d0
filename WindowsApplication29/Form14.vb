Imports Microsoft.Win32

''' <summary>
''' Avertissement de démarrage : affiché par Form1_Load tant que "av" vaut "yes" ; la case à cocher le fait disparaître.
''' </summary>
Public Class Form14

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form14_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(54)
        Button1.Text = lng(10) ' ok
    End Sub

    Private Sub Form14_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("av", IIf(CheckBox1.Checked, "no", "yes"))
    End Sub

End Class
