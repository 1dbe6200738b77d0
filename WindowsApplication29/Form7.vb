''' <summary>
''' Liste "Suppression" : ListBox4 les lignes de registre ("key : HKEY_...\clé" ou
''' "val : HKEY_...\clé\valeur"), ListBox5 les chemins de fichiers. Button1 supprime après
''' confirmation et signale ce qui reste.
''' </summary>
Public Class Form7

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Module1.Appliquer_Style_XP(Me)
        Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
        Text = lng(24)
        Label1.Text = lng(23)
        Button1.Text = lng(24)
        Button2.Text = lng(288)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If MsgBox(lng(23) & " ?", MsgBoxStyle.OkCancel, lng(54)) <> MsgBoxResult.Ok Then Exit Sub
        Dim echecs As String = ""
        For Each ligne As String In ListBox4.Items
            ' les lignes coupées sur CR peuvent commencer par LF
            Dim s As String = Replace(ligne, vbLf, "")
            Dim chemin As String = Mid(s, 7)
            Dim p As Integer = InStr(chemin, "\")
            Try
                Dim ruche As Microsoft.Win32.RegistryKey = Nothing
                Select Case Mid(chemin, 1, p - 1)
                    Case "HKEY_CLASSES_ROOT" : ruche = Microsoft.Win32.Registry.ClassesRoot
                    Case "HKEY_CURRENT_USER" : ruche = Microsoft.Win32.Registry.CurrentUser
                    Case "HKEY_LOCAL_MACHINE" : ruche = Microsoft.Win32.Registry.LocalMachine
                    Case "HKEY_USERS" : ruche = Microsoft.Win32.Registry.Users
                    Case "HKEY_CURRENT_CONFIG" : ruche = Microsoft.Win32.Registry.CurrentConfig
                End Select
                If Mid(s, 1, 3) = "key" Then
                    ruche.DeleteSubKeyTree(Mid(chemin, p + 1), False)
                Else
                    Dim q As Integer = InStrRev(chemin, "\")
                    Dim cle As Microsoft.Win32.RegistryKey = ruche.OpenSubKey(Mid(chemin, p + 1, q - p - 1), True)
                    If Not cle Is Nothing Then cle.DeleteValue(Mid(chemin, q + 1), False)
                End If
            Catch ex As Exception
                echecs &= vbCr & s
            End Try
        Next
        For Each f As String In ListBox5.Items
            Try
                ' un dossier apparu pendant la surveillance part avec son contenu
                If IO.Directory.Exists(f) Then
                    IO.Directory.Delete(f, True)
                Else
                    IO.File.SetAttributes(f, IO.FileAttributes.Normal)
                    IO.File.Delete(f)
                End If
            Catch ex As Exception
            End Try
            If IO.File.Exists(f) Or IO.Directory.Exists(f) Then echecs &= vbCr & f
        Next
        If echecs <> "" Then MsgBox(lng(529) & echecs, , lng(54))
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

End Class
