' Handles several Form1 events and declares Win32 file-search structures for interop.
' Double-clicking a folder in TreeView1 adds its path to whichever of ListBox3, ListBox2, ListBox1
' and ListBox6 are visible, and it uses ListBox4 as shared scratch space during that work. Several
' buttons forward to routines or open a modal dialog. CheckBox16 creates or deletes a desktop
' shortcut to the running executable, and mouse release on four checked lists calls estim.
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Imaging
Imports System.ServiceProcess
Imports System.ComponentModel
Imports System.Configuration.Install

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' The visible lists are handled in the order ListBox3, ListBox2, ListBox1, ListBox6. Before
    ''' the path is added, each list loses the entries inside it and the entries that contain it, so
    ''' no list ever holds both a folder and its subfolder. If a visible list already has 100
    ''' entries, the message is shown and the handler exits. Lists handled earlier stay updated and
    ''' later lists stay untouched.
    ''' </summary>
    Private Sub TreeView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.DoubleClick
        Dim iFolder2, folder1 As String
        Dim x2 As Object
        folder1 = TreeView1.SelectedNode.FullPath
        ' A drive root, such as "C:", changes no list.
        If Len(folder1) <= 2 Then Exit Sub

        If ListBox3.Visible = True Then
            ' The limit is checked before pruning, so a full list rejects even a folder that would
            ' replace several of its entries.
            If ListBox3.Items.Count > 99 Then
                MsgBox(lng(532))
                Exit Sub
            End If
            ' Matches are gathered into ListBox4 first and removed in a second loop, because
            ' removing from Items while a For Each walks it raises an exception.
            ListBox4.Items.Clear()
            For Each x2 In ListBox3.Items
                ' This tests whether the entry is a descendant. The trailing backslash is compared
                ' too, so folder1 "C:\A" matches "C:\A\B" but not "C:\AB".
                If folder1 + "\" = Mid(CStr(x2), 1, Len(folder1) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox3.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            For Each x2 In ListBox3.Items
                ' This tests whether the entry is an ancestor or equal. Entry "C:\A" matches
                ' folder1 "C:\A\B", since "C:\A\" equals the first five characters of "C:\A\B\".
                ' An identical entry also matches, so re-adding a path leaves no duplicate.
                If x2 & "\" = Mid(folder1 + "\", 1, Len(x2) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox3.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            ' Paths of two characters or fewer, such as "C:", are not added.
            If Len(TreeView1.SelectedNode.FullPath) > 2 Then ListBox3.Items.Add(folder1)
        End If

        ' This repeats the same limit check, pruning and add steps for ListBox2.
        If ListBox2.Visible = True Then
            If ListBox2.Items.Count > 99 Then
                MsgBox(lng(532))
                Exit Sub
            End If
            ListBox4.Items.Clear()
            For Each x2 In ListBox2.Items
                If folder1 + "\" = Mid(CStr(x2), 1, Len(folder1) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox2.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            For Each x2 In ListBox2.Items
                If x2 & "\" = Mid(folder1 + "\", 1, Len(x2) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox2.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            If Len(TreeView1.SelectedNode.FullPath) > 2 Then ListBox2.Items.Add(folder1)
        End If


        If ListBox1.Visible = True Then
            If ListBox1.Items.Count > 99 Then
                MsgBox(lng(532))
                Exit Sub
            End If
            ListBox4.Items.Clear()
            For Each x2 In ListBox1.Items
                If folder1 + "\" = Mid(CStr(x2), 1, Len(folder1) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox1.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            For Each x2 In ListBox1.Items
                If x2 & "\" = Mid(folder1 + "\", 1, Len(x2) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox1.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            If Len(TreeView1.SelectedNode.FullPath) > 2 Then ListBox1.Items.Add(folder1)
        End If

        If ListBox6.Visible = True Then
            If ListBox6.Items.Count > 99 Then
                MsgBox(lng(532))
                Exit Sub
            End If
            ListBox4.Items.Clear()
            For Each x2 In ListBox6.Items
                If folder1 + "\" = Mid(CStr(x2), 1, Len(folder1) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox6.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            For Each x2 In ListBox6.Items
                If x2 & "\" = Mid(folder1 + "\", 1, Len(x2) + 1) Then
                    ListBox4.Items.Add(x2)
                End If
            Next
            For Each iFolder2 In ListBox4.Items
                ListBox6.Items.Remove(iFolder2)
            Next
            ListBox4.Items.Clear()
            If Len(TreeView1.SelectedNode.FullPath) > 2 Then ListBox6.Items.Add(folder1)
        End If
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        extrins()
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        extrsurf()
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        extrsurv()
    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        extrdown()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim fmObj As New Form10() : fmObj.ShowDialog()
    End Sub

    Private Sub CheckBox16_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox16.CheckedChanged
        If CheckBox16.Checked = True Then
            ' When checked, this passes OSfCreateShellLink a folder path built from the Desktop
            ' folder's last segment, along with the fixed link name and this executable as the
            ' target.
            Dim lpstrLinkFile As String = Application.ExecutablePath
            Dim strLinkFileName As String = "HD Observer"
            Dim DefaultCurrentDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim iLen As Short = Len(DefaultCurrentDirectory)
            ' The loop scans back to the last backslash. For "D:\Work\Desktop", iLen stops at 8,
            ' so Mid gives "\Desktop" and lpStrFolder becomes "..\..\Desktop".
            While iLen >= 1
                If Mid(DefaultCurrentDirectory, iLen, 1) = "\" Then Exit While
                iLen = iLen - 1
            End While
            Dim lpStrFolder As String = "..\.." & Mid(DefaultCurrentDirectory, iLen)
            Dim strActiveDir As String = ""
            ' The folder and the working directory are passed with a null terminator appended,
            ' while the link name and target are passed as they are.
            Dim iRet As Integer = OSfCreateShellLink(lpStrFolder & vbNullChar, strLinkFileName, lpstrLinkFile, strActiveDir & vbNullChar, -1, "$(Programs)")
        Else
            Dim lpstrLinkFile As String = Application.ExecutablePath
            Dim strLinkFileName As String = "HD Observer"
            Dim DefaultCurrentDirectory As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            Dim iLen As Short = Len(DefaultCurrentDirectory)
            While iLen >= 1
                If Mid(DefaultCurrentDirectory, iLen, 1) = "\" Then Exit While
                iLen = iLen - 1
            End While
            Dim lpStrFolder As String = "..\.." & Mid(DefaultCurrentDirectory, iLen)
            ' When unchecked, this deletes the .lnk file of the same name straight from the
            ' Desktop folder. FileInfo.Delete does not throw when the file is absent.
            Dim myFile As New System.IO.FileInfo(DefaultCurrentDirectory & "\" & strLinkFileName & ".lnk")
            myFile.Delete()
        End If
    End Sub

    ''' <summary>
    ''' Each of the four checked lists calls estim when the mouse button is released over it.
    ''' </summary>
    Private Sub CheckedListBox2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox2.MouseUp
        estim()
    End Sub

    Private Sub CheckedListBox3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox3.MouseUp
        estim()
    End Sub

    Private Sub CheckedListBox5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox5.MouseUp
        estim()
    End Sub

    Private Sub CheckedListBox6_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CheckedListBox6.MouseUp
        estim()
    End Sub

    ''' <summary>
    ''' A 64-bit time value is split into two 32-bit halves, with the low half first, matching the
    ''' Win32 layout.
    ''' </summary>
    Private Structure FILETIME
        Dim dwLowDateTime As Integer
        Dim dwHighDateTime As Integer
    End Structure

    ''' <summary>
    ''' This holds a 64-bit number as two 32-bit halves, with the low part declared first.
    ''' </summary>
    Private Structure LARGE_INTEGER
        Dim lowpart As Integer
        Dim highpart As Integer
    End Structure

    ''' <summary>
    ''' The layout mirrors Win32 WIN32_FIND_DATA, so field order and sizes must stay as declared for
    ''' marshaling to line up.
    ''' </summary>
    Private Structure WIN32_FIND_DATA
        Dim dwFileAttributes As Integer
        Dim ftCreationTime As FILETIME
        Dim ftLastAccessTime As FILETIME
        Dim ftLastWriteTime As FILETIME
        ''' <summary>
        ''' The file size is high multiplied by 4294967296 plus low. For example, high 1 and low 16
        ''' gives 4294967312 bytes.
        ''' </summary>
        Dim nFileSizeHigh As Integer
        Dim nFileSizeLow As Integer
        Dim dwReserved0 As Integer
        Dim dwReserved1 As Integer
        ''' <summary>
        ''' ByValTStr embeds a fixed 260-character buffer inline in the structure, and cAlternate
        ''' below gets a 14-character buffer for the short name.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260), VBFixedString(260)> Public cFileName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14), VBFixedString(14)> Public cAlternate As String
    End Structure

End Class
