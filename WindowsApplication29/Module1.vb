Module Module1

    ' table des textes de la langue choisie (lng(n) = entrée n du fichier .lng)
    Public lng() As String
    Public serval As Boolean  ' True : le programme peut continuer (Form5)
    Public flag As Boolean    ' bulles d'aide actives
    Public fth As Boolean     ' Form3 demande l'onglet des mises à jour
    Public frm3op As Boolean  ' Form3 ouverte
    Public shdb1 As Integer   ' réponse de Form6 : 0, 1 ou 2
    Public sortim As Integer  ' 1 = imginst\reg\cus, 2 = imginst\disk
    Public genrim As Integer  ' type des images : *.dat1 à *.dat4

    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    ' Style XP : les boutons standard sont déjà dessinés par les styles visuels
    ' (EnableVisualStyles), on ne touche donc pas à eux pour garder leurs images de fond
    Public Sub Appliquer_Style_XP(ByVal f As Control)
        Try
            For Each c As Control In f.Controls
                If (TypeOf c Is CheckBox Or TypeOf c Is RadioButton) AndAlso c.BackgroundImage Is Nothing AndAlso CType(c, ButtonBase).Image Is Nothing Then
                    CType(c, ButtonBase).FlatStyle = FlatStyle.System
                ElseIf TypeOf c Is GroupBox AndAlso c.BackgroundImage Is Nothing Then
                    CType(c, GroupBox).FlatStyle = FlatStyle.System
                End If
                Appliquer_Style_XP(c)
            Next
        Catch
        End Try
    End Sub

    ' noms des fichiers *.lng du dossier du programme, triés (Form1.ComboBox2 et Form12)
    Public Function ListeLangues() As String()
        Dim langues() As String = System.IO.Directory.GetFiles(Application.StartupPath & "\", "*.lng")
        For i As Integer = 0 To langues.Length - 1
            langues(i) = System.IO.Path.GetFileNameWithoutExtension(langues(i))
        Next
        Array.Sort(langues)
        Return langues
    End Function

    ' numéro de série du volume "x:\" (8 chiffres hexadécimaux), "" si le lecteur n'est pas prêt
    Public Function RecupIdHdd(ByVal lecteur As String) As String
        Dim serie, lmax, flags As Integer
        Dim nomvol As String = Space(260), nomfs As String = Space(260)
        If GetVolumeInformation(lecteur, nomvol, 260, serie, lmax, flags, nomfs, 260) = 0 Then Return ""
        Return Hex(serie).PadLeft(8, "0"c)
    End Function

End Module
