' Handles the form's closing and keeps its option checkboxes consistent with one another. On close
' the form optionally saves settings through the saveopt routines, fades itself out and stores the
' envmod list in the current user's registry. When quoi is positive it also writes a provred.dat
' file beside the executable and registers the executable in the machine-wide Run key; otherwise
' it removes that entry unless CheckBox2 is checked. The CheckedChanged handlers set related
' checkboxes and default list items, and each one ends by calling estim.
Imports System
Imports System.Security.Cryptography
Imports System.IO
Imports System.Net.Mail
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Environment
Imports Microsoft.VisualBasic.Compatibility
Imports System.Collections
Partial Public Class Form1 : Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Runs the close-time work in a fixed order: settings are persisted first, then the fade, then
    ''' registry and file output. The window is already hidden by the time the file and Run key are
    ''' written.
    ''' </summary>
    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed


        ' CheckBox15 decides whether any saveopt routine runs; when it is unchecked, none of the
        ' options are saved at close.
        If Me.CheckBox15.Checked = True Then
            saveopt()
            saveopt2()
            saveopt3()
            saveopt4()
            saveopt5()
            saveopt6()
            saveopt7()
            saveopt8()
            saveopt9()
            saveopt10()
            saveopt11()
            saveopt12()
            saveopt13()
            saveopt14()
            saveopt16()
            saveopt17()
            saveopt18()
            saveopt19()
            saveopt20()
        End If
        ' Fades the window from opacity 1.0 to 0.0 in 101 steps. b runs 100, 99, ... 0, and the
        ' loop stops once b reaches -1, so the last opacity set is 0/100. Update forces a repaint
        ' between steps.
        Dim b As Integer = 100
        Do
            Me.Opacity = (b / 100)
            Me.Update()
            b = b - 1
        Loop Until b < 0
        ' envmod is only written when at least one of CheckBox17, 18, 19 or 36 is checked. Those
        ' are the boxes the handlers below tie to CheckBox11, 3, 7 and 37.
        If Me.CheckBox17.Checked = True Or Me.CheckBox18.Checked = True Or Me.CheckBox19.Checked = True Or Me.CheckBox36.Checked = True Then
            ' Copies envmod into a String array. RegistryKey.SetValue stores a String() as a
            ' multi-string value, one entry per element.
            Dim a1(envmod.Count - 1) As String
            Dim u As Integer


            For u = 0 To envmod.Count - 1 : a1(u) = envmod(u) : Next
            Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").SetValue("envmod", a1)
        End If
        If quoi > 0 Then
            ' The file is written only when the State2 value in the application's current-user key
            ' compares equal to True.
            If Registry.CurrentUser.CreateSubKey("Software").CreateSubKey("VeldeVia").CreateSubKey("HD Observer").GetValue("State2") = True Then

                Dim e1, e2 As String
                Dim e3 As Integer
                Dim dir As String
                Dim diro As String
                e1 = Application.StartupPath
                ' Splits StartupPath at its first colon. For "C:\Apps\Obs", the colon is at
                ' position 2, so dir becomes "C:\" and diro becomes Mid(e1, 4, 9), which is
                ' "Apps\Obs". dir is only assigned when a colon is found, so the path is expected
                ' to start with a drive letter.
                Dim ent As CharEnumerator = e1.GetEnumerator()
                Do While ent.MoveNext()

                    e2 = ent.Current
                    e3 = e3 + 1

                    If e2 = ":" Then dir = Mid(e1, 1, e3) + "\" : diro = Mid(e1, e3 + 2, Len(e1) - e3) : Exit Do

                Loop
                ' CreateSubdirectory builds the imginst\disk folder under the startup path before
                ' the file is opened. For the example above, the file path becomes "C:\" +
                ' "Apps\Obs" + "\imginst\disk\provred.dat".
                Dim dirinf As DirectoryInfo = New DirectoryInfo(dir)
                dirinf.CreateSubdirectory(diro + "\imginst\disk")
                Dim fi As FileInfo = New FileInfo(dirinf.FullName + diro + "\imginst\disk\provred.dat")
                Dim sw As StreamWriter = fi.CreateText()
                Dim mom As String
                Dim typ As String
                ' For quoi values 1 to 3, every ListBox5 item is written followed by a carriage
                ' return (Chr(13)). Any existing file is overwritten, because CreateText truncates
                ' it.
                If quoi > 0 And quoi < 4 Then


                    For Each mom In ListBox5.Items
                        sw.Write(mom + Chr(13))
                    Next
                    ' The "Tend////" marker is appended only when at least one item was written,
                    ' so an empty list produces an empty file.
                    If ListBox5.Items.Count > 0 Then sw.Write("Tend////")
                    sw.Close()
                End If

                ' For quoi 4, each ListView4 row becomes five CR-terminated lines: text, subitem
                ' 1, a one-letter type code, subitem 3 and subitem 4.
                If quoi = 4 Then
                    Dim itm As ListViewItem
                    For Each itm In ListView4.Items
                        sw.Write(itm.Text + Chr(13))
                        sw.Write(itm.SubItems(1).Text + Chr(13))
                        Dim w As String
                        w = itm.SubItems(2).Text
                        ' The type column holds localized text, which is mapped back to a fixed
                        ' letter by comparing it with lng entries 185, 187, 188 and 189. typ is
                        ' declared outside the loop, so a row that matches none of them reuses the
                        ' previous row's letter.
                        If w = lng(185) Then typ = "M"
                        If w = lng(187) Then typ = "C"
                        If w = lng(188) Then typ = "E"
                        If w = lng(189) Then typ = "R"
                        sw.Write(typ + Chr(13))
                        sw.Write(itm.SubItems(3).Text + Chr(13))
                        sw.Write(itm.SubItems(4).Text + Chr(13))
                    Next
                    If ListView4.Items.Count > 0 Then sw.Write("Tend////")

                    sw.Close()

                End If


            End If
            ' Any positive quoi registers the executable path under the local machine's Run key,
            ' so it is launched at user logon. Writing to LocalMachine needs rights to that hive.
            Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").SetValue("HD Observer", Application.ExecutablePath)
        Else
            ' GetValue returns Nothing when the value is absent, and Nothing <> "" is False here,
            ' so DeleteValue runs only for an existing non-empty value that the user did not choose.
            If Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Microsoft").OpenSubKey("Windows").OpenSubKey("CurrentVersion").OpenSubKey("Run").GetValue("HD Observer") <> "" And Not CheckBox2.Checked Then
                Registry.LocalMachine.CreateSubKey("Software").CreateSubKey("Microsoft").CreateSubKey("Windows").CreateSubKey("CurrentVersion").CreateSubKey("Run").DeleteValue("HD Observer")
            End If

        End If

    End Sub

    Private Sub CheckBox10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        ' This is a single-line If with a nested If after Else. Unchecking CheckBox10 clears its
        ' children CheckBox9 and CheckBox8. Checking it ensures at least one of CheckedListBox2's
        ' first five items is checked, defaulting to item 1.
        If CheckBox10.Checked = False Then CheckBox9.Checked = False : CheckBox8.Checked = False Else If CheckedListBox2.GetItemChecked(0) = False And CheckedListBox2.GetItemChecked(1) = False And CheckedListBox2.GetItemChecked(2) = False And CheckedListBox2.GetItemChecked(3) = False And CheckedListBox2.GetItemChecked(4) = False Then CheckedListBox2.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox9_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        ' Checking CheckBox9 forces its parent CheckBox10 on, and unchecking it clears its child
        ' CheckBox8. Setting Checked raises the other box's CheckedChanged only when the value
        ' actually changes, so the cascade ends and estim may run several times per click.
        If CheckBox9.Checked = True Then CheckBox10.Checked = True
        If CheckBox9.Checked = False Then CheckBox8.Checked = False
        ' Unlike CheckBox10's handler, this list default runs whether CheckBox9 was just checked
        ' or unchecked.
        If CheckedListBox2.GetItemChecked(0) = False And CheckedListBox2.GetItemChecked(1) = False And CheckedListBox2.GetItemChecked(2) = False And CheckedListBox2.GetItemChecked(3) = False And CheckedListBox2.GetItemChecked(4) = False Then CheckedListBox2.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox8_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' Checking CheckBox8 turns on both ancestors, so the chain 8 → 9 → 10 always holds for a
        ' checked child. Because of the cascade, the handlers for 9 and 10 run as well.
        If CheckBox8.Checked = True Then CheckBox9.Checked = True : CheckBox10.Checked = True
        If CheckedListBox2.GetItemChecked(0) = False And CheckedListBox2.GetItemChecked(1) = False And CheckedListBox2.GetItemChecked(2) = False And CheckedListBox2.GetItemChecked(3) = False And CheckedListBox2.GetItemChecked(4) = False Then CheckedListBox2.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox6_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        ' Applies the same parent/child rules as CheckBox10, here to CheckBox6 → 5 → 4 with
        ' CheckedListBox3. The handlers for CheckBox5 and CheckBox4 below mirror those for 9 and
        ' 8.
        If CheckBox6.Checked = False Then CheckBox5.Checked = False : CheckBox4.Checked = False Else If CheckedListBox3.GetItemChecked(0) = False And CheckedListBox3.GetItemChecked(1) = False And CheckedListBox3.GetItemChecked(2) = False And CheckedListBox3.GetItemChecked(3) = False And CheckedListBox3.GetItemChecked(4) = False Then CheckedListBox3.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then CheckBox6.Checked = True
        If CheckBox5.Checked = False Then CheckBox4.Checked = False
        If CheckedListBox3.GetItemChecked(0) = False And CheckedListBox3.GetItemChecked(1) = False And CheckedListBox3.GetItemChecked(2) = False And CheckedListBox3.GetItemChecked(3) = False And CheckedListBox3.GetItemChecked(4) = False Then CheckedListBox3.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then CheckBox5.Checked = True : CheckBox6.Checked = True
        If CheckedListBox3.GetItemChecked(0) = False And CheckedListBox3.GetItemChecked(1) = False And CheckedListBox3.GetItemChecked(2) = False And CheckedListBox3.GetItemChecked(3) = False And CheckedListBox3.GetItemChecked(4) = False Then CheckedListBox3.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox14_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        ' Applies the same three-level rule to CheckBox14 → 13 → 12, backed by CheckedListBox5.
        If CheckBox14.Checked = False Then CheckBox13.Checked = False : CheckBox12.Checked = False Else If CheckedListBox5.GetItemChecked(0) = False And CheckedListBox5.GetItemChecked(1) = False And CheckedListBox5.GetItemChecked(2) = False And CheckedListBox5.GetItemChecked(3) = False And CheckedListBox5.GetItemChecked(4) = False Then CheckedListBox5.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox13_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox13.CheckedChanged
        If CheckBox13.Checked = True Then CheckBox14.Checked = True
        If CheckBox13.Checked = False Then CheckBox12.Checked = False
        If CheckedListBox5.GetItemChecked(0) = False And CheckedListBox5.GetItemChecked(1) = False And CheckedListBox5.GetItemChecked(2) = False And CheckedListBox5.GetItemChecked(3) = False And CheckedListBox5.GetItemChecked(4) = False Then CheckedListBox5.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox12_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.Checked = True Then CheckBox13.Checked = True : CheckBox14.Checked = True
        If CheckedListBox5.GetItemChecked(0) = False And CheckedListBox5.GetItemChecked(1) = False And CheckedListBox5.GetItemChecked(2) = False And CheckedListBox5.GetItemChecked(3) = False And CheckedListBox5.GetItemChecked(4) = False Then CheckedListBox5.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox7_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        ' CheckBox19 and CheckBox23 are sub-options of CheckBox7. Turning CheckBox7 off clears
        ' both of them.
        If (CheckBox7.Checked = False) Then CheckBox19.Checked = False : CheckBox23.Checked = False

        ' Turning CheckBox7 on selects CheckBox19 by default, unless CheckBox23 is already
        ' selected. This keeps at least one sub-option checked.
        If (CheckBox7.Checked = True And CheckBox23.Checked = False) Then CheckBox19.Checked = True

        estim()
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        ' Applies the same rule as CheckBox7 to CheckBox3 and its sub-options CheckBox18 and
        ' CheckBox22.
        If (CheckBox3.Checked = False) Then CheckBox18.Checked = False : CheckBox22.Checked = False

        If (CheckBox3.Checked = True And CheckBox22.Checked = False) Then CheckBox18.Checked = True

        estim()
    End Sub
    Private Sub CheckBox11_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        ' Applies the same rule as CheckBox7 to CheckBox11 and its sub-options CheckBox17 and
        ' CheckBox21.
        If (CheckBox11.Checked = False) Then CheckBox17.Checked = False : CheckBox21.Checked = False

        If (CheckBox11.Checked = True And CheckBox21.Checked = False) Then CheckBox17.Checked = True

        estim()
    End Sub
    Private Sub CheckBox19_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox19.CheckedChanged
        ' Checking CheckBox19 forces CheckBox7 on and CheckBox23 off, which makes the two
        ' sub-options mutually exclusive here. CheckBox7 is set first; its handler sees CheckBox19
        ' already checked and does not change it.
        If (CheckBox19.Checked = True) Then CheckBox7.Checked = True : CheckBox23.Checked = False
        ' Clearing the last checked sub-option also clears the parent CheckBox7. Its handler then
        ' clears CheckBox23 as well, which is already off.
        If (CheckBox19.Checked = False And CheckBox23.Checked = False) Then CheckBox7.Checked = False

        estim()
    End Sub
    Private Sub CheckBox18_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox18.CheckedChanged
        ' Mirrors CheckBox19's rules for CheckBox18, with parent CheckBox3 and sibling CheckBox22.
        If (CheckBox18.Checked = True) Then CheckBox3.Checked = True : CheckBox22.Checked = False
        If (CheckBox18.Checked = False And CheckBox22.Checked = False) Then CheckBox3.Checked = False

        estim()
    End Sub
    Private Sub CheckBox17_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox17.CheckedChanged
        ' Mirrors CheckBox19's rules for CheckBox17, with parent CheckBox11 and sibling
        ' CheckBox21.
        If (CheckBox17.Checked = True) Then CheckBox11.Checked = True : CheckBox21.Checked = False
        If (CheckBox17.Checked = False And CheckBox21.Checked = False) Then CheckBox11.Checked = False

        estim()
    End Sub
    Private Sub CheckBox40_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox40.CheckedChanged
        ' Applies the same three-level rule to CheckBox40 → 39 → 38, backed by CheckedListBox6.
        If (CheckBox40.Checked = False) Then CheckBox39.Checked = False : CheckBox38.Checked = False Else If CheckedListBox6.GetItemChecked(0) = False And CheckedListBox6.GetItemChecked(1) = False And CheckedListBox6.GetItemChecked(2) = False And CheckedListBox6.GetItemChecked(3) = False And CheckedListBox6.GetItemChecked(4) = False Then CheckedListBox6.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox39_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox39.CheckedChanged
        If CheckBox39.Checked = True Then CheckBox40.Checked = True
        If CheckBox39.Checked = False Then CheckBox38.Checked = False
        If CheckedListBox6.GetItemChecked(0) = False And CheckedListBox6.GetItemChecked(1) = False And CheckedListBox6.GetItemChecked(2) = False And CheckedListBox6.GetItemChecked(3) = False And CheckedListBox6.GetItemChecked(4) = False Then CheckedListBox6.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox38_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox38.CheckedChanged

        If (CheckBox38.Checked = True) Then CheckBox39.Checked = True : CheckBox40.Checked = True

        If CheckedListBox6.GetItemChecked(0) = False And CheckedListBox6.GetItemChecked(1) = False And CheckedListBox6.GetItemChecked(2) = False And CheckedListBox6.GetItemChecked(3) = False And CheckedListBox6.GetItemChecked(4) = False Then CheckedListBox6.SetItemChecked(1, True)
        estim()
    End Sub
    Private Sub CheckBox37_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox37.CheckedChanged
        ' CheckBox37 and CheckBox36 always take the same state. Each handler copies its own state
        ' to the other, and the echo stops because an unchanged Checked value raises no event.
        If (CheckBox37.Checked = False) Then CheckBox36.Checked = False
        If (CheckBox37.Checked = True) Then CheckBox36.Checked = True
        estim()
    End Sub
    Private Sub CheckBox36_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox36.CheckedChanged
        If (CheckBox36.Checked = True) Then CheckBox37.Checked = True
        If (CheckBox36.Checked = False) Then CheckBox37.Checked = False
        estim()
    End Sub

End Class
