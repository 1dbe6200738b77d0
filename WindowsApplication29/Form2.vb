''' <summary>
''' Lists the image files in one of two folders under the application directory, shows details for
''' the one clicked, and deletes one or all of them. The value of sortim picks the folder, and
''' genrim completes the extension filter. Because the list holds bare file names, the click and
''' delete handlers rebuild each full path themselves. If the logo or background image is missing,
''' compmq sets permno, and the Activated handler then closes the form. The Ok and delete-image
''' buttons stay disabled until an item is selected.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mydir As System.IO.DirectoryInfo
        Dim myfiles() As System.IO.FileInfo
        Dim i As Int32
        Dim chemin As String
        Dim filtre As String
        Dim cheminciu As String
        Dim cheminciud As String

        Module1.Appliquer_Style_XP(Me) 'Mode XP

        'On sélection la langue définie dans le menu a options
        'et on l'affecte au formulaire
        Me.Text = lng(259)
        '*************** Images ****************
        Try
            Dim PathLogo As New Icon(Application.StartupPath & "\logoicotray.ico")
            Me.Icon = PathLogo

            Me.BackgroundImage = Image.FromFile(Application.StartupPath & "\fondhg.jpg")
        Catch oFileEx As System.IO.FileNotFoundException
            ' Closing is left to Form2_Activated, which checks the flag that compmq sets here.
            compmq()
        End Try
        '******************* Bouttons *********************
        Button10.Text = lng(10)  'Ok
        Button1.Text = lng(260)  'Annuler

        Button22.Text = lng(287) 'Supprimer L'image
        Button23.Text = lng(593) 'Supprimer toutes les images

        cheminciu = Application.StartupPath & "\imginst\reg\cus\" 'chemin ou se trouvent les images
        cheminciud = Application.StartupPath & "\imginst\disk\" 'chemin ou se trouvent les images

        ' A value of 1 selects the reg\cus folder and 2 selects the disk folder.
        Select Case sortim
            Case 1
                chemin = cheminciu
            Case 2
                chemin = cheminciud
        End Select

        ' If genrim is "2", the filter is "*.dat2", so only files with that suffix are listed.
        filtre = "*.dat" & genrim

        mydir = New System.IO.DirectoryInfo(chemin)
        ' Only the Name of each FileInfo is kept in the list, so every later handler rebuilds the
        ' full path from sortim or from fixed folder names.
        myfiles = mydir.GetFiles(filtre)
        ListBox1.Items.Clear()

        For i = 0 To myfiles.Length - 1
            ListBox1.Items.Add(myfiles(i).Name)
        Next
        Label1.Text = lng(261) & " : " 'Attributs
        Label2.Text = lng(145) & " : " 'Taille
        Label3.Text = lng(144) & " : " 'date de création 

        '*********************************************

        If ListBox1.SelectedItem = "" Then
            ' Right after loading nothing is selected, and in VB a SelectedItem of Nothing
            ' compares equal to "", so both buttons start disabled.
            Button10.Enabled = False
            Button22.Enabled = False


        Else
            Button10.Enabled = True
            Button22.Enabled = True
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ListBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.Click

        If ListBox1.SelectedItem = "" Then
            ' Clicking without a selection disables the buttons again and skips the details.
            Button10.Enabled = False
            Button22.Enabled = False
            Exit Sub
        Else
            Button10.Enabled = True
            Button22.Enabled = True
        End If


        Dim chemin As String
        Dim file As System.IO.FileInfo
        Dim caraction As Object = vbNullString
        Dim unites As String
        Dim Tmq As Integer
        Dim tailf As Integer


        Select Case sortim
            Case 1
                chemin = Application.StartupPath & "\imginst\reg\cus\" & ListBox1.SelectedItem
            Case 2
                chemin = Application.StartupPath & "\imginst\disk\" & ListBox1.SelectedItem
            ' Any other sortim value shows an error and falls back to the disk folder.
            Case Else
                MsgBox("Erreur d'accès aux fichiers!")
                chemin = Application.StartupPath & "\imginst\disk\" & ListBox1.SelectedItem
        End Select

        file = New System.IO.FileInfo(chemin)

        Label1.Text = "Type d'image : " & file.Attributes.ToString()

        ' tailf is the divisor, unites the suffix and Tmq the number of decimals used at the
        ' Label2 line. For example, 5120 bytes gives 5120/1024 = 5 KB, and 2,048,000 bytes gives
        ' 2,048,000/1,024,000 = 2 MB with two decimals.
        If file.Length < 1024 Then
            tailf = 1
            unites = " B"
            Tmq = 0
        Else
            If file.Length > 1023 And file.Length < 1024000 Then
                tailf = 1024
                unites = " KB"
                Tmq = 0
            End If
            If file.Length > 1023999 Then
                tailf = 1024000
                unites = " MB"
                Tmq = 2
            End If
        End If

        ' Each of the four extensions maps to its own lng text. Any other extension leaves
        ' caraction as vbNullString, so Label1 shows only its prefix.
        If file.Extension = ".dat1" Then
            caraction = "       " & lng(262)
        End If

        If file.Extension = ".dat2" Then
            caraction = "       " & lng(263)
        End If

        If file.Extension = ".dat3" Then
            caraction = "       " & lng(264)
        End If

        If file.Extension = ".dat4" Then
            caraction = "       " & lng(265)
        End If

        '********************************************
        Label1.Text = lng(261) & " : " & caraction
        Label2.Text = lng(145) & " : " & CStr(Math.Round(file.Length / tailf, Tmq)) & unites
        Label3.Text = lng(144) & " :  " & CStr(file.CreationTime)

        ' Update repaints the labels at once instead of waiting for the message loop.
        Label1.Update()
        Label2.Update()
        Label3.Update()

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' A double-click acts like Ok and closes the form.
        Button10.PerformClick()
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Me.Close()
    End Sub

    Private Sub compmq()
        MsgBox(lng(508) + Chr(13) + lng(507))
        permno = True
    End Sub

    ''' <summary>
    ''' Set only by compmq and read in Form2_Activated.
    ''' </summary>
    Dim permno As Boolean = False

    Private Sub Form2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' The form closes on its first activation after a missing image was reported.
        If permno = True Then
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub Button22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button22.Click
        Dim chemin As String
        Dim act As String
        ' The same file name is deleted from the five reg subfolders (cla, cus, lma, use, ccf) and
        ' then from the disk folder. File.Delete does not throw when a file is absent, so missing
        ' copies are skipped.
        For i As Byte = 0 To 4
            Select Case i
                Case 0
                    act = "cla"
                Case 1
                    act = "cus"
                Case 2
                    act = "lma"
                Case 3
                    act = "use"
                Case 4
                    act = "ccf"
            End Select
            chemin = Application.StartupPath & "\imginst\reg\" & act & "\" & ListBox1.SelectedItem

            System.IO.File.Delete(chemin)

        Next
        ' supprimer l'image du disque dur.
        chemin = Application.StartupPath & "\imginst\disk\" & ListBox1.SelectedItem
        System.IO.File.Delete(chemin)
    End Sub

    Private Sub Button23_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button23.Click
        If ListBox1.Items.Count = 0 Then
            Exit Sub
        Else
            ' Mid from Len-4 returns the last five characters, e.g. "abc.dat2" (length 8) gives
            ' Mid from position 4, which is ".dat2". The first item's extension chooses the
            ' confirmation text, because the load filter lists a single extension. Cancel leaves
            ' before anything is deleted.
            If Mid(ListBox1.Items(0), Len(ListBox1.Items(0)) - 4) = ".dat1" Then
                If MsgBox(lng(594), MsgBoxStyle.OKCancel, lng(54)) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Mid(ListBox1.Items(0), Len(ListBox1.Items(0)) - 4) = ".dat2" Then
                If MsgBox(lng(596), MsgBoxStyle.OKCancel, lng(54)) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Mid(ListBox1.Items(0), Len(ListBox1.Items(0)) - 4) = ".dat3" Then
                If MsgBox(lng(597), MsgBoxStyle.OKCancel, lng(54)) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Mid(ListBox1.Items(0), Len(ListBox1.Items(0)) - 4) = ".dat4" Then
                If MsgBox(lng(598), MsgBoxStyle.OKCancel, lng(54)) = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If

            Dim chemin As String
            Dim caction As String
            Dim act As String
            ' Each listed name is removed from the same six folders that Button22_Click uses.
            For Each chemin In ListBox1.Items
                For i As Byte = 0 To 4
                    Select Case i
                        Case 0
                            caction = "cla"
                        Case 1
                            caction = "cus"
                        Case 2
                            caction = "lma"
                        Case 3
                            caction = "use"
                        Case 4
                            caction = "ccf"
                    End Select
                    act = Application.StartupPath & "\imginst\reg\" & caction & "\" & chemin

                    System.IO.File.Delete(act)
                Next
                ' supprimer l'image du disque dur.
                act = Application.StartupPath & "\imginst\disk\" & chemin
                System.IO.File.Delete(act)
            Next
        End If

    End Sub
End Class
