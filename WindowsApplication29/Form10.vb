Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Lists uninstall entries from LocalMachine. Both the details button and a double-click open
''' Form11 for the selected row.
''' </summary>
Public Class Form10

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Set by compmq when a startup image file is missing. Activated then closes the form once it
    ''' is shown.
    ''' </summary>
    Dim permno As Boolean = False
    Private Sub Form10_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' theme XP
        Module1.Appliquer_Style_XP(Me)
        If flag = True Then
            ToolTip1.SetToolTip(Button1, lng(563))
            ToolTip1.Active = True
        Else
            ToolTip1.Active = False
        End If

        ' icone et fond
        Try
            Dim icc As Drawing.Icon = New Drawing.Icon(Application.StartupPath & "\logoicotray.ico")
            Icon = icc
            BackgroundImage = Bitmap.FromFile(Application.StartupPath & "\fondhg.jpg")
        Catch exp As IO.FileNotFoundException
            compmq()
        End Try

        ' textes
        Text = lng(63) '"informations"
        Label1.Text = lng(560) '"informations logiciels"
        Label78.Text = lng(561) '"cliquez  ici pour obtenir des informations sur le programme"
        Button1.Text = lng(63) '"informations"
        Button20.Text = lng(288) '"Fermer"

        ' entetes des colonnes
        ListView1.Columns(0).Text = lng(562) ' dossier
        ListView1.Columns(1).Text = lng(140) ' nom
        ListView1.Columns(2).Text = lng(141) ' chemin d'accès


        Dim dossier, programme, uninstall, desico As String
        Dim j As Integer
        Dim rep() As String


        ListView1.Items.Clear()
        rep = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("Currentversion").OpenSubKey("Uninstall").GetSubKeyNames()
        For Each rep1 As String In rep
            programme = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("Currentversion").OpenSubKey("Uninstall").OpenSubKey(rep1).GetValue("DisplayName")
            uninstall = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("Currentversion").OpenSubKey("Uninstall").OpenSubKey(rep1).GetValue("UninstallString")
            desico = Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("Currentversion").OpenSubKey("Uninstall").OpenSubKey(rep1).GetValue("DisplayIcon")

            Try
                ' Entries with no DisplayName are skipped. A Nothing value compares equal to ""
                ' here, so it is skipped too.
                If programme <> "" Then
                    dossier = rep1
                    ' Two elements, indices 0 and 1, fill the name and uninstall columns after the
                    ' folder text.
                    Dim tablo(1) As String

                    tablo(0) = programme
                    tablo(1) = uninstall

                    ' The list sorts ascending, so rows end up ordered by subkey name rather than
                    ' registry order.
                    ListView1.Items.Add(dossier).SubItems.AddRange(tablo)

                    j = j + 1
                End If

                desico = ""
            Catch exp As Exception

            End Try

        Next

    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        passage()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.SelectedItems.Count = 0 Then
            MsgBox(lng(230))
        Else
            passage()
        End If
    End Sub

    Private Sub passage()
        ' Needed because a double-click reaches here without the selection check in Button1_Click.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        ' Form11 receives the uninstall subkey name, not the display name.
        Dim qobj As String = ListView1.SelectedItems(0).Text
        Dim ouve As New Form11
        ouve.rth = qobj
        ouve.ShowDialog()
    End Sub

    Private Sub compmq()
        MsgBox(lng(508) & Chr(13) & lng(507))
        permno = True
    End Sub

    Private Sub Form10_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If permno Then
            serval = False
            Me.Close()
        End If
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Me.Close()
    End Sub

End Class
