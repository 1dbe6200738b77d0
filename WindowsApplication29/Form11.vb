Imports Microsoft.Win32

''' <summary>
''' Toutes les valeurs de la clé de désinstallation rth (nom de sous-clé donné par Form10).
''' </summary>
Public Class Form11

    Public rth As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(63) & " : " & rth
        ListView1.Columns(0).Text = lng(140) ' nom
        Button20.Text = lng(288) ' fermer

        Dim cle As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Uninstall\" & rth)
        For Each nom As String In cle.GetValueNames()
            ListView1.Items.Add(nom).SubItems.Add(Convert.ToString(cle.GetValue(nom)))
        Next
        cle.Close()
    End Sub

End Class
