' Fills four parallel drive lists from the system's drives, keeps at least one drive checked in
' each, mirrors the checked drives (or matching entries of racins, racdow, racsur or racdw) into
' four result lists, and lets the drives be browsed in two folder trees. loadlectors classifies
' each DriveListBox1 entry with GetDriveType and adds local, networked and no-root drives to
' CheckedListBox11 to CheckedListBox14. Each of those lists then rebuilds its partner among
' CheckedListBox20 to CheckedListBox23 when its selection changes. ComboBox3 picks which job is
' shown by toggling Visible, and InitTreeviewFichiersSource reads that Visible state to choose the
' list feeding TreeView1, so visibility must be set before the trees are rebuilt. Tree folders
' load lazily through a placeholder child that TreeView1's BeforeExpand replaces, while
' GetDiskSpace separately reports a drive's used space through the Win32 disk-space call.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns used space in units of 2^30 bytes: total and free are each rounded to two decimals
    ''' through Format before the subtraction, and since Format and CDbl both use the current
    ''' culture the round trip parses back. Example: a total of 500 and a free amount of 120.456
    ''' such units become 500.00 and 120.46, returning 379.54.
    ''' </summary>
    Public Function GetDiskSpace(ByRef sDrive As String) As String
        Dim uBytesAvailableToCaller As LARGE_INTEGER
        Dim uFreeBytes As LARGE_INTEGER
        Dim uTotalBytes As LARGE_INTEGER
        Dim lReturn As Integer
        Dim Disponible As Double
        Dim Libre As Double
        Dim Total As Double
        ' The API fills three 64-bit counts, each held as signed 32-bit low and high halves that
        ' CLargeInt recombines.
        lReturn = GetDiskFreeSpaceEx(sDrive, uBytesAvailableToCaller, uTotalBytes, uFreeBytes)

        Disponible = CLargeInt(uBytesAvailableToCaller.lowpart, uBytesAvailableToCaller.highpart)
        Total = CLargeInt(uTotalBytes.lowpart, uTotalBytes.highpart)
        Libre = CLargeInt(uFreeBytes.lowpart, uFreeBytes.highpart)
        Return (CStr(CDbl(Format(Total / 1073741824, "#0.00")) - CDbl(Format(Libre / 1073741824, "#0.00"))))
    End Function

    ''' <summary>
    ''' Rebuilds an unsigned 64-bit count from two Integer halves: a negative half is shifted up by
    ''' 2^32 to recover its unsigned value, then the high half is scaled by 2^32. Example: Lo = -1
    ''' and Hi = 1 give 4294967295 + 4294967296 = 8589934591. Double holds whole numbers exactly
    ''' only up to 2^53.
    ''' </summary>
    Private Function CLargeInt(ByRef Lo As Integer, ByRef Hi As Integer) As Double
        Dim lLo As Double
        Dim lHi As Double
        If Lo < 0 Then
            lLo = 2 ^ 32 + Lo
        Else
            lLo = Lo
        End If
        If Hi < 0 Then
            lHi = 2 ^ 32 + Hi
        Else
            lHi = Hi
        End If
        CLargeInt = lLo + (lHi * (2 ^ 32))
    End Function

    ''' <summary>
    ''' Adds the same drive letters to CheckedListBox11 to CheckedListBox14, warns when some drive
    ''' types could not be determined, then copies each list's checked drives into its result list
    ''' (11 to 20, 12 to 21, 13 to 22, 14 to 23). The drive lists are appended to without clearing,
    ''' so a second call adds each drive again.
    ''' </summary>
    Private Sub loadlectors()
        Dim indexLecteur As Integer
        Dim flagpascohérence As Boolean = False
        For indexLecteur = 0 To DriveListBox1.Items.Count - 1
            Dim sPath As String = Nothing
            Dim readerDrive As String = Nothing
            Dim c As String = Nothing
            ' Selecting each index is how that entry's text is read, and the last drive stays
            ' selected once the loop ends.
            DriveListBox1.SelectedIndex = indexLecteur
            ' Collects characters up to and including the first colon, so an entry like "c:
            ' [System]" yields "c:".
            For Each sPath In DriveListBox1.Text
                readerDrive = readerDrive & sPath
                If sPath = ":" Then Exit For
            Next sPath
            c = readerDrive
            ' GetDriveType takes a root path with a trailing backslash. Only types 0, 1, 3 and 4
            ' take action, so removable drives (2), CDs (5) and any other value are silently left
            ' out.
            Select Case GetDriveType(c & "\")
                Case 0 ' Drive type cannot be determined
                    ' The message has only an OK button, so dismissing it sets the flag that
                    ' drives the warnings after the loop.
                    If MsgBox(lng(191), , lng(192)) = MsgBoxResult.Ok Then
                        flagpascohérence = True
                    End If
                Case 1 ' No root directory
                    CheckedListBox11.Items.Add(c)
                    CheckedListBox12.Items.Add(c)
                    CheckedListBox13.Items.Add(c)
                    CheckedListBox14.Items.Add(c)
                Case 2 ' Removable Drive
                Case 3 ' Local Drive
                    CheckedListBox11.Items.Add(c)
                    CheckedListBox12.Items.Add(c)
                    CheckedListBox13.Items.Add(c)
                    CheckedListBox14.Items.Add(c)
                Case 4 ' Networked Drive
                    CheckedListBox11.Items.Add(c)
                    CheckedListBox12.Items.Add(c)
                    CheckedListBox13.Items.Add(c)
                    CheckedListBox14.Items.Add(c)
                Case 5 ' Compact Disc
            End Select
        Next indexLecteur


        ' Checks the first drive when none is checked; the flag then picks a warning by item
        ' count, and when the list is empty the method returns after the message, skipping the
        ' remaining lists and the copy into the result lists.
        If CheckedListBox11.CheckedIndices.Count = 0 Then CheckedListBox11.SetItemChecked(0, True)
        If flagpascohérence = True And CheckedListBox11.Items.Count = 0 Then If MsgBox(lng(193) + Chr(13) + lng(194), , lng(192)) = MsgBoxResult.Ok Then Exit Sub
        If flagpascohérence = True And CheckedListBox11.Items.Count = 1 Then MsgBox(lng(195), , lng(192))
        If flagpascohérence = True And CheckedListBox11.Items.Count > 1 Then MsgBox(lng(196) + CStr(CheckedListBox11.Items.Count) + lng(197), , lng(192))


        If CheckedListBox12.CheckedIndices.Count = 0 Then CheckedListBox12.SetItemChecked(0, True)
        If flagpascohérence = True And CheckedListBox12.Items.Count = 0 Then If MsgBox(lng(193) + Chr(13) + lng(194), , lng(192)) = MsgBoxResult.Ok Then Exit Sub
        If flagpascohérence = True And CheckedListBox12.Items.Count = 1 Then MsgBox(lng(195), , lng(192))
        If flagpascohérence = True And CheckedListBox12.Items.Count > 1 Then MsgBox(lng(196) + CStr(CheckedListBox11.Items.Count) + lng(197), , lng(192))

        If CheckedListBox13.CheckedIndices.Count = 0 Then CheckedListBox13.SetItemChecked(0, True)
        If flagpascohérence = True And CheckedListBox13.Items.Count = 0 Then If MsgBox(lng(193) + Chr(13) + lng(194), , lng(192)) = MsgBoxResult.Ok Then Exit Sub
        If flagpascohérence = True And CheckedListBox13.Items.Count = 1 Then MsgBox(lng(195), , lng(192))
        If flagpascohérence = True And CheckedListBox13.Items.Count > 1 Then MsgBox(lng(196) + CStr(CheckedListBox11.Items.Count) + lng(197), , lng(192))


        If CheckedListBox14.CheckedIndices.Count = 0 Then CheckedListBox14.SetItemChecked(0, True)
        If flagpascohérence = True And CheckedListBox14.Items.Count = 0 Then If MsgBox(lng(193) + Chr(13) + lng(194), , lng(192)) = MsgBoxResult.Ok Then Exit Sub
        If flagpascohérence = True And CheckedListBox14.Items.Count = 1 Then MsgBox(lng(195), , lng(192))
        If flagpascohérence = True And CheckedListBox14.Items.Count > 1 Then MsgBox(lng(196) + CStr(CheckedListBox11.Items.Count) + lng(197), , lng(192))
        Dim yyyu As String
        ' Result lists are cleared first so they hold only the drives checked now.
        CheckedListBox20.Items.Clear()
        CheckedListBox23.Items.Clear()
        CheckedListBox22.Items.Clear()
        CheckedListBox21.Items.Clear()
        For Each yyyu In CheckedListBox11.CheckedItems
            CheckedListBox20.Items.Add(yyyu)
        Next
        For Each yyyu In CheckedListBox12.CheckedItems
            CheckedListBox21.Items.Add(yyyu)
        Next
        For Each yyyu In CheckedListBox13.CheckedItems
            CheckedListBox22.Items.Add(yyyu)
        Next
        For Each yyyu In CheckedListBox14.CheckedItems
            CheckedListBox23.Items.Add(yyyu)
        Next

    End Sub


    ''' <summary>
    ''' Both statements after Then belong to the single-line If, so checking CheckBox23 checks
    ''' CheckBox7 and clears CheckBox19; CheckBox7 is cleared only when CheckBox23 and CheckBox19
    ''' are both off. estim runs after every change.
    ''' </summary>
    Private Sub CheckBox23_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox23.CheckedChanged
        If CheckBox23.Checked = True Then CheckBox7.Checked = True : CheckBox19.Checked = False
        If CheckBox23.Checked = False And CheckBox19.Checked = False Then CheckBox7.Checked = False
        estim()
    End Sub

    ''' <summary>
    ''' Same pattern for CheckBox22, CheckBox3 and CheckBox18.
    ''' </summary>
    Private Sub CheckBox22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox22.CheckedChanged
        If CheckBox22.Checked = True Then CheckBox3.Checked = True : CheckBox18.Checked = False
        If CheckBox22.Checked = False And CheckBox18.Checked = False Then CheckBox3.Checked = False
        estim()
    End Sub



    ''' <summary>
    ''' Same pattern for CheckBox21, CheckBox11 and CheckBox17.
    ''' </summary>
    Private Sub CheckBox21_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox21.CheckedChanged
        If CheckBox21.Checked = True Then CheckBox11.Checked = True : CheckBox17.Checked = False
        If CheckBox21.Checked = False And CheckBox17.Checked = False Then CheckBox11.Checked = False
        estim()
    End Sub


    ''' <summary>
    ''' Rebuilds the trees, then CheckedListBox20: for each checked drive every racins entry whose
    ''' first character equals the drive's is added, and the bare drive only when none matched.
    ''' Example: with "c:" checked and racins holding "c:\docs" and "d:\music", the list gets
    ''' "c:\docs"; with "e:" checked it gets "e:". The = comparison is case-sensitive unless Option
    ''' Compare Text applies.
    ''' </summary>
    Private Sub CheckedListBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox11.SelectedIndexChanged
        If CheckedListBox11.CheckedIndices.Count = 0 Then CheckedListBox11.SetItemChecked(0, True)
        Dim yyyu As String
        Dim yyyu2 As String
        InitTreeviewFichiersSource(PathDossiers)
        CheckedListBox20.Items.Clear()
        Dim nja As Boolean = False
        For Each yyyu In CheckedListBox11.CheckedItems
            For Each yyyu2 In racins
                ' nja records whether the current drive matched any entry and is reset before the
                ' next drive.
                If Mid(yyyu2, 1, 1) = Mid(yyyu, 1, 1) Then CheckedListBox20.Items.Add(yyyu2) : nja = True
            Next
            If nja = False Then CheckedListBox20.Items.Add(yyyu)
            nja = False
        Next
    End Sub

    ''' <summary>
    ''' Re-checks the first drive whenever the list is pressed with nothing checked.
    ''' </summary>
    Private Sub CheckedListBox11_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox11.MouseDown
        If CheckedListBox11.CheckedIndices.Count = 0 Then CheckedListBox11.SetItemChecked(0, True)
    End Sub

    ''' <summary>
    ''' Same rebuild as for CheckedListBox11, pairing CheckedListBox14 with racdw and
    ''' CheckedListBox23.
    ''' </summary>
    Private Sub CheckedListBox14_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox14.SelectedIndexChanged
        If CheckedListBox14.CheckedIndices.Count = 0 Then CheckedListBox14.SetItemChecked(0, True)
        Dim yyyu As String
        Dim yyyu2 As String
        InitTreeviewFichiersSource(PathDossiers)
        CheckedListBox23.Items.Clear()
        Dim nja As Boolean = False
        For Each yyyu In CheckedListBox14.CheckedItems
            For Each yyyu2 In racdw
                If Mid(yyyu2, 1, 1) = Mid(yyyu, 1, 1) Then CheckedListBox23.Items.Add(yyyu2) : nja = True
            Next
            If nja = False Then CheckedListBox23.Items.Add(yyyu)
            nja = False
        Next

    End Sub

    ''' <summary>
    ''' Same guard as CheckedListBox11_MouseDown.
    ''' </summary>
    Private Sub CheckedListBox14_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox14.MouseDown
        If CheckedListBox14.CheckedIndices.Count = 0 Then CheckedListBox14.SetItemChecked(0, True)
    End Sub

    ''' <summary>
    ''' Same rebuild, pairing CheckedListBox13 with racsur and CheckedListBox22.
    ''' </summary>
    Private Sub CheckedListBox13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox13.SelectedIndexChanged
        If CheckedListBox13.CheckedIndices.Count = 0 Then CheckedListBox13.SetItemChecked(0, True)
        Dim yyyu As String
        Dim yyyu2 As String
        InitTreeviewFichiersSource(PathDossiers)
        CheckedListBox22.Items.Clear()
        Dim nja As Boolean = False
        For Each yyyu In CheckedListBox13.CheckedItems
            For Each yyyu2 In racsur
                If Mid(yyyu2, 1, 1) = Mid(yyyu, 1, 1) Then CheckedListBox22.Items.Add(yyyu2) : nja = True
            Next
            If nja = False Then CheckedListBox22.Items.Add(yyyu)
            nja = False
        Next
    End Sub

    ''' <summary>
    ''' Same guard as CheckedListBox11_MouseDown.
    ''' </summary>
    Private Sub CheckedListBox13_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox13.MouseDown
        If CheckedListBox13.CheckedIndices.Count = 0 Then CheckedListBox13.SetItemChecked(0, True)
    End Sub


    ''' <summary>
    ''' Same rebuild, pairing CheckedListBox12 with racdow and CheckedListBox21.
    ''' </summary>
    Private Sub CheckedListBox12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckedListBox12.SelectedIndexChanged
        If CheckedListBox12.CheckedIndices.Count = 0 Then CheckedListBox12.SetItemChecked(0, True)
        Dim yyyu As String
        Dim yyyu2 As String
        InitTreeviewFichiersSource(PathDossiers)
        CheckedListBox21.Items.Clear()
        Dim nja As Boolean = False
        For Each yyyu In CheckedListBox12.CheckedItems
            For Each yyyu2 In racdow
                If Mid(yyyu2, 1, 1) = Mid(yyyu, 1, 1) Then CheckedListBox21.Items.Add(yyyu2) : nja = True
            Next
            If nja = False Then CheckedListBox21.Items.Add(yyyu)
            nja = False
        Next

    End Sub

    ''' <summary>
    ''' Same guard as CheckedListBox11_MouseDown.
    ''' </summary>
    Private Sub CheckedListBox12_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox12.MouseDown
        If CheckedListBox12.CheckedIndices.Count = 0 Then CheckedListBox12.SetItemChecked(0, True)
    End Sub

    ''' <summary>
    ''' Rebuilds both trees from scratch, rooting each node at a drive name such as "c:" and loading
    ''' one level of folders and files beneath it.
    ''' </summary>
    Private Sub InitTreeviewFichiersSource(ByVal StartFolder As String)
        TreeView1.Nodes.Clear()
        TreeView2.Nodes.Clear()
        Dim nombre As Integer
        ' 26 slots, indices 0 to 25, one per possible drive letter, indexed by the counters ck and
        ' cd.
        Dim MesClesSources(25) As TreeNode
        Dim MesClesDestination(25) As TreeNode
        ' Checks run from CheckedListBox14 down to CheckedListBox11, so the lowest-numbered
        ' visible list wins; with none visible nombre keeps its default 0. Visible also reads
        ' False while the form itself is hidden, which leaves 0 as well.
        If CheckedListBox14.Visible = True Then nombre = 3
        If CheckedListBox13.Visible = True Then nombre = 2
        If CheckedListBox12.Visible = True Then nombre = 1
        If CheckedListBox11.Visible = True Then nombre = 0
        Dim ck As Integer
        Dim cd As Integer

        ' TreeView2 always shows every drive of the first job, checked or not. A drive whose
        ' root cannot be found (a disconnected network drive) keeps its node without children.
        For Each nom1 As String In CheckedListBox11.Items
            MesClesDestination(cd) = TreeView2.Nodes.Add(nom1)
            If Directory.Exists(nom1 & "\") Then AjouteDossiersFichiers(MesClesDestination(cd))
            cd = cd + 1
        Next

        ' TreeView1 shows only the checked drives of the list that ComboBox3 made visible.
        Select Case nombre
            Case 0
                For Each nom As String In CheckedListBox11.CheckedItems
                    MesClesSources(ck) = TreeView1.Nodes.Add(nom)
                    If Directory.Exists(nom & "\") Then AjouteDossiersFichiers(MesClesSources(ck))
                    ck = ck + 1
                Next
            Case 1
                For Each nom As String In CheckedListBox12.CheckedItems
                    MesClesSources(ck) = TreeView1.Nodes.Add(nom)
                    If Directory.Exists(nom & "\") Then AjouteDossiersFichiers(MesClesSources(ck))
                    ck = ck + 1
                Next
            Case 2
                For Each nom As String In CheckedListBox13.CheckedItems
                    MesClesSources(ck) = TreeView1.Nodes.Add(nom)
                    If Directory.Exists(nom & "\") Then AjouteDossiersFichiers(MesClesSources(ck))
                    ck = ck + 1
                Next
            Case 3
                For Each nom As String In CheckedListBox14.CheckedItems
                    MesClesSources(ck) = TreeView1.Nodes.Add(nom)
                    If Directory.Exists(nom & "\") Then AjouteDossiersFichiers(MesClesSources(ck))
                    ck = ck + 1
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Loads one level under a node, using its FullPath as the folder path: the root drive name
    ''' joined with the folder names above it by the tree's separator, "\" by default. Example: node
    ''' "docs" under root "c:" gives "c:\docs", padded to "c:\docs\".
    ''' </summary>
    Private Sub AjouteDossiersFichiers(ByVal LeNod As TreeNode)
        Dim LeNom As String
        Dim DossierTemp As String
        DossierTemp = LeNod.FullPath
        ' The backslash matters most for a bare root: "c:" without it names the current folder on
        ' drive C rather than its root.
        If Not DossierTemp.EndsWith("\") Then DossierTemp = DossierTemp & "\"
        With LeNod
            For Each LeNom In Directory.GetDirectories(DossierTemp)
                ' Folder names are lowercased for display, and paths still resolve because Windows
                ' file names ignore case. The "Factice" child is a placeholder so the node shows
                ' an expand sign before its contents are read.
                With LeNod.Nodes.Add(Path.GetFileName(LeNom.ToLower))
                    .Nodes.Add("Factice")
                End With
            Next
            DossierTemp = LeNod.FullPath
            If Not DossierTemp.EndsWith("\") Then DossierTemp = DossierTemp & "\"
            With LeNod
                ' Files get no placeholder, so they never expand; image 2 marks them, and Tag
                ' keeps the extension with its dot, such as ".txt".
                For Each LeNom In Directory.GetFiles(DossierTemp)
                    With LeNod.Nodes.Add(Path.GetFileName(LeNom))
                        .ImageIndex = 2
                        .SelectedImageIndex = 2
                        .Tag = Path.GetExtension(LeNom)
                    End With
                Next
            End With
        End With
    End Sub

    ''' <summary>
    ''' Each time a TreeView1 node opens, its placeholder or earlier contents are replaced by a
    ''' fresh read of the folder, so expanding again rescans the disk. An exception such as denied
    ''' access is shown under the form's title, and the node keeps whatever was added before it.
    ''' </summary>
    Private Sub FavorisTree_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles TreeView1.BeforeExpand
        Try
            e.Node.Nodes.Clear()
            AjouteDossiersFichiers(e.Node)
        Catch ex As Exception
            MessageBox.Show(ex.ToString, Text)
        End Try
    End Sub

    ''' <summary>
    ''' Picks which of four jobs is shown: 0 shows ListBox3, CheckedListBox11 and CheckedListBox20;
    ''' 1 shows ListBox2, 12 and 21; 2 shows ListBox1, 13 and 22; 3 shows ListBox6, 14 and 23. Any
    ''' other index leaves visibility unchanged but still rebuilds the trees.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        Select Case ComboBox3.SelectedIndex
            Case Is = 0
                ListBox1.Visible = False
                ListBox2.Visible = False
                ListBox3.Visible = True
                ListBox6.Visible = False
                CheckedListBox11.Visible = True
                CheckedListBox12.Visible = False
                CheckedListBox13.Visible = False
                CheckedListBox14.Visible = False
                CheckedListBox20.Visible = True
                CheckedListBox21.Visible = False
                CheckedListBox22.Visible = False
                CheckedListBox23.Visible = False
            Case Is = 1
                ListBox1.Visible = False
                ListBox2.Visible = True
                ListBox3.Visible = False
                ListBox6.Visible = False
                CheckedListBox11.Visible = False
                CheckedListBox12.Visible = True
                CheckedListBox13.Visible = False
                CheckedListBox14.Visible = False
                CheckedListBox20.Visible = False
                CheckedListBox21.Visible = True
                CheckedListBox22.Visible = False
                CheckedListBox23.Visible = False
            Case Is = 2
                ListBox1.Visible = True
                ListBox2.Visible = False
                ListBox3.Visible = False
                ListBox6.Visible = False
                CheckedListBox11.Visible = False
                CheckedListBox12.Visible = False
                CheckedListBox13.Visible = True
                CheckedListBox14.Visible = False
                CheckedListBox20.Visible = False
                CheckedListBox21.Visible = False
                CheckedListBox22.Visible = True
                CheckedListBox23.Visible = False
            Case Is = 3
                ListBox1.Visible = False
                ListBox2.Visible = False
                ListBox3.Visible = False
                ListBox6.Visible = True
                CheckedListBox11.Visible = False
                CheckedListBox12.Visible = False
                CheckedListBox13.Visible = False
                CheckedListBox14.Visible = True
                CheckedListBox20.Visible = False
                CheckedListBox21.Visible = False
                CheckedListBox22.Visible = False
                CheckedListBox23.Visible = True
        End Select
        ' Must follow the visibility changes, because the rebuild picks its drive list from which
        ' CheckedListBox is visible.
        InitTreeviewFichiersSource(PathDossiers)
    End Sub

    ''' <summary>
    ''' Removes the selected entry from whichever of ListBox3, ListBox2, ListBox1 and ListBox6 is
    ''' visible; a SelectedIndex of -1, meaning no selection, leaves that list untouched.
    ''' </summary>
    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
        If ListBox3.Visible = True Then If ListBox3.SelectedIndex > -1 Then ListBox3.Items.RemoveAt(ListBox3.SelectedIndex)
        If ListBox2.Visible = True Then If ListBox2.SelectedIndex > -1 Then ListBox2.Items.RemoveAt(ListBox2.SelectedIndex)
        If ListBox1.Visible = True Then If ListBox1.SelectedIndex > -1 Then ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
        If ListBox6.Visible = True Then If ListBox6.SelectedIndex > -1 Then ListBox6.Items.RemoveAt(ListBox6.SelectedIndex)
    End Sub

    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
