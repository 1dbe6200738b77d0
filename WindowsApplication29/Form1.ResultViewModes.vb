' Handles main-form events that choose which result view is visible, check, uncheck or clear
' entries in the visible view, and keep startup entries in the Windows registry. Several combo
' boxes each show one control from a group of overlapping controls. The clear, check-all and
' uncheck-all buttons then act on whichever control in that group is visible, so the combo
' selection decides their target. The ListView7 and ListView8 check handlers move an entry between
' a Run key and a per-user save key, and they do this only while prgdemqw is True. placerint3 adds
' a path to one of four list boxes, each limited to 100 entries.
Imports Microsoft.Win32

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds fulpat to a list box chosen by tarnuts: 0 picks ListBox3, 1 picks ListBox2, 2 picks
    ''' ListBox1 and 3 picks ListBox6. Any other value adds nothing. A target that already holds 100
    ''' items (Count &gt; 99) is not grown; the lng(532) text is shown and the function exits
    ''' instead. Both parameters are untyped ByRef, so tarnuts is compared as Object against the
    ''' integer constants. No return value is ever assigned.
    ''' </summary>
    Function placerint3(ByRef fulpat, ByRef tarnuts)
        If tarnuts = 0 Then
            If ListBox3.Items.Count > 99 Then MsgBox(lng(532)) : Exit Function
            ListBox3.Items.Add(fulpat)
        End If
        If tarnuts = 1 Then
            If ListBox2.Items.Count > 99 Then MsgBox(lng(532)) : Exit Function
            ListBox2.Items.Add(fulpat)
        End If
        If tarnuts = 2 Then
            If ListBox1.Items.Count > 99 Then MsgBox(lng(532)) : Exit Function
            ListBox1.Items.Add(fulpat)
        End If
        If tarnuts = 3 Then
            If ListBox6.Items.Count > 99 Then MsgBox(lng(532)) : Exit Function
            ListBox6.Items.Add(fulpat)
        End If
    End Function

    ''' <summary>
    ''' A double-click on the tree hands off to placerint, which takes no arguments, so it must read
    ''' whatever it needs from the form itself.
    ''' </summary>
    Private Sub TreeView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView2.DoubleClick
        placerint()

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        ' The enable/disable pairs run only when quoi is 0, but inibas is called whatever quoi
        ' holds.
        If quoi = 0 Then
            Button1.Enabled = True
            Button13.Enabled = False
            Button22.Enabled = True
            Button25.Enabled = False
            Button30.Enabled = True
            Button31.Enabled = False
            Button42.Enabled = True
            Button41.Enabled = False

        End If
        inibas()
    End Sub

    ''' <summary>
    ''' Shows exactly one of four views for ComboBox4 indices 0–3 and updates Label78 with an item
    ''' count; any other index, such as -1, leaves visibility unchanged. Label34 and Button28 appear
    ''' only alongside the two rich text boxes at index 1.
    ''' </summary>
    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged
        If ComboBox4.SelectedIndex = 0 Then
            RichTextBox5.Visible = False
            RichTextBox6.Visible = False
            CheckedListBox19.Visible = True
            ListView5.Visible = False
            ListView6.Visible = False
            Label34.Visible = False
            Button28.Visible = False
            Label78.Text = lng(173) & " : " & CheckedListBox19.Items.Count
        End If
        If ComboBox4.SelectedIndex = 1 Then
            RichTextBox5.Visible = True
            RichTextBox6.Visible = True
            CheckedListBox19.Visible = False
            ListView5.Visible = False
            ListView6.Visible = False
            Label34.Visible = True
            Button28.Visible = True
            Label78.Text = lng(173) & " : " & ListView5.Items.Count
        End If
        If ComboBox4.SelectedIndex = 2 Then
            RichTextBox5.Visible = False
            RichTextBox6.Visible = False
            CheckedListBox19.Visible = False
            ListView5.Visible = True
            ListView6.Visible = False
            Label34.Visible = False
            Button28.Visible = False
            Label78.Text = lng(173) & " : " & ListView5.Items.Count
        End If
        If ComboBox4.SelectedIndex = 3 Then
            RichTextBox5.Visible = False
            RichTextBox6.Visible = False
            CheckedListBox19.Visible = False
            ListView5.Visible = False
            ListView6.Visible = True
            Label34.Visible = False
            Button28.Visible = False
            Label78.Text = lng(173) & " : " & ListView6.Items.Count
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged

        ' Checking adds a value to the machine-wide Run key whose data is this executable's path;
        ' unchecking removes that same value name.
        If CheckBox2.Checked = True Then
            Dim registry As Microsoft.Win32.Registry
            ' CreateSubKey opens the key for writing and creates it if it is absent; Using closes
            ' the handle even if SetValue throws.
            Using runKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                runKey.SetValue("HD Observer", Application.ExecutablePath)
            End Using
        Else
            Try
                Dim registry As Microsoft.Win32.Registry
                Using runKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    runKey.DeleteValue("HD Observer")
                End Using
            Catch erro As ArgumentException

            Catch erro As Exception
                ' Any other failure, for example a lack of permission on LocalMachine, is reported
                ' to the user and the checkbox stays as clicked.
                MsgBox(erro.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows ListView7 and index 1 shows ListView8; they are the two startup lists whose
    ''' check handlers write to different Run hives.
    ''' </summary>
    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        If ComboBox5.SelectedIndex = 0 Then

            ListView7.Visible = True
            ListView8.Visible = False
        End If
        If ComboBox5.SelectedIndex = 1 Then

            ListView8.Visible = True
            ListView7.Visible = False

        End If
        ' Refreshes the lists after the matching list has been made visible.
        progdemref()
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.CurrentValue is the old state and the
    ''' item under e.Index is not yet in CheckedItems. Checking an unchecked item stores it in the
    ''' per-user save key prgsv2 and removes it from the machine-wide Run key. Any other transition
    ''' deletes it from prgsv2 and writes it back to Run. The item text is the value name and
    ''' SubItems(1) is the value data. Nothing happens unless prgdemqw is True.
    ''' </summary>
    Private Sub ListView7_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView7.ItemCheck
        If prgdemqw = True Then
            If e.CurrentValue = CheckState.Unchecked Then
                Dim registry As Microsoft.Win32.Registry 'enlever checked state des autres 
                Using savKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer\prgsv2")
                    ' Rewrites every already-checked item into the save key, re-storing values
                    ' that may already be there. Items(IndexOf(it)) resolves to it itself.
                    For Each it As ListViewItem In ListView7.CheckedItems
                        savKey.SetValue(it.Text, ListView7.Items.Item(ListView7.Items.IndexOf(it)).SubItems(1).Text)
                    Next
                    ' The item being checked must be saved explicitly because CheckedItems does
                    ' not include it until after this event.
                    savKey.SetValue(ListView7.Items.Item(e.Index).Text, ListView7.Items.Item(e.Index).SubItems(1).Text)
                End Using
                Using runKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    ' Removing the Run entry comes after saving it, so the name and data survive
                    ' in prgsv2 for a later restore.
                    runKey.DeleteValue(ListView7.Items.Item(e.Index).Text)
                End Using

            Else
                Dim registry As Microsoft.Win32.Registry
                Using savKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer\prgsv2")
                    ' Unchecking deletes the saved copy first and then recreates the Run entry
                    ' from the list's own text and SubItems(1). The list item, not the registry,
                    ' supplies the restored data.
                    savKey.DeleteValue(ListView7.Items.Item(e.Index).Text)
                End Using
                Using runKey As RegistryKey = Registry.LocalMachine.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    runKey.SetValue(ListView7.Items.Item(e.Index).Text, ListView7.Items.Item(e.Index).SubItems(1).Text)
                End Using

            End If

        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ListView7_ItemCheck, but it uses the save key prgsv and the Run key under
    ''' CurrentUser rather than LocalMachine. The two lists are therefore the per-user and
    ''' machine-wide startup views. It has the same before-change semantics: CurrentValue Unchecked
    ''' means the item is being checked.
    ''' </summary>
    Private Sub ListView8_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles ListView8.ItemCheck
        If prgdemqw = True Then
            If e.CurrentValue = CheckState.Unchecked Then
                Dim registry As Microsoft.Win32.Registry 'enlever checked state des autres 
                Using savKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer\prgsv")
                    For Each it As ListViewItem In ListView8.CheckedItems
                        savKey.SetValue(it.Text, ListView8.Items.Item(ListView8.Items.IndexOf(it)).SubItems(1).Text)
                    Next
                    ' Saved separately because the item being checked is not yet counted in
                    ' CheckedItems.
                    savKey.SetValue(ListView8.Items.Item(e.Index).Text, ListView8.Items.Item(e.Index).SubItems(1).Text)
                End Using
                Using runKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    runKey.DeleteValue(ListView8.Items.Item(e.Index).Text)
                End Using

            Else
                Dim registry As Microsoft.Win32.Registry
                Using savKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer\prgsv")
                    savKey.DeleteValue(ListView8.Items.Item(e.Index).Text)
                End Using
                Using runKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                    ' Restores the entry into the per-user Run key using the name and data shown
                    ' in the list.
                    runKey.SetValue(ListView8.Items.Item(e.Index).Text, ListView8.Items.Item(e.Index).SubItems(1).Text)
                End Using

            End If

        Else : Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens Form7 modally after copying in the ComboBox2 selection, the text of every checked
    ''' CheckedListBox19 entry and the second column of every checked ListView5 row. Both lists are
    ''' read whether or not they are currently visible.
    ''' </summary>
    Private Sub Button110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button110.Click
        Dim f7 As New Form7
        f7.Label6.Text = CStr(ComboBox2.SelectedItem)
        For Each chlist2 As String In CheckedListBox19.CheckedItems
            f7.ListBox4.Items.Add(chlist2)
        Next
        For Each chlist3 As ListViewItem In ListView5.CheckedItems
            f7.ListBox5.Items.Add(chlist3.SubItems(1).Text)
        Next
        f7.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows one of six views for ComboBox7 indices 0–5 and refreshes Label12 with an item count;
    ''' other indices change nothing. Because only one view is left visible, Button90, Button89 and
    ''' Button91 act on just the view chosen here.
    ''' </summary>
    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged
        If ComboBox7.SelectedIndex = 0 Then
            RichTextBox7.Visible = False
            RichTextBox8.Visible = False
            CheckedListBox4.Visible = True
            ListView10.Visible = False
            ListView11.Visible = False
            ListView12.Visible = False
            ListView13.Visible = False
            Label35.Visible = False
            Button33.Visible = False
            Label12.Text = lng(173) & " : " & CheckedListBox4.Items.Count
        End If
        If ComboBox7.SelectedIndex = 1 Then
            RichTextBox7.Visible = True
            RichTextBox8.Visible = True
            CheckedListBox4.Visible = False
            ListView10.Visible = False
            ListView11.Visible = False
            ListView12.Visible = False
            ListView13.Visible = False
            Label35.Visible = True
            Button33.Visible = True
            Label12.Text = lng(173) & " : " & CheckedListBox4.Items.Count
        End If
        If ComboBox7.SelectedIndex = 2 Then
            RichTextBox7.Visible = False
            RichTextBox8.Visible = False
            CheckedListBox4.Visible = False
            ListView10.Visible = True
            ListView11.Visible = False
            ListView12.Visible = False
            ListView13.Visible = False
            Label35.Visible = False
            Button33.Visible = False
            Label12.Text = lng(173) & " : " & ListView10.Items.Count
        End If
        If ComboBox7.SelectedIndex = 3 Then
            RichTextBox7.Visible = False
            RichTextBox8.Visible = False
            CheckedListBox4.Visible = False
            ListView10.Visible = False
            ListView11.Visible = True
            ListView12.Visible = False
            ListView13.Visible = False
            Label35.Visible = False
            Button33.Visible = False
            Label12.Text = lng(173) & " : " & ListView11.Items.Count
        End If
        If ComboBox7.SelectedIndex = 4 Then
            RichTextBox7.Visible = False
            RichTextBox8.Visible = False
            CheckedListBox4.Visible = False
            ListView10.Visible = False
            ListView11.Visible = False
            ListView12.Visible = True
            ListView13.Visible = False
            Label35.Visible = False
            Button33.Visible = False
            Label12.Text = lng(173) & " : " & ListView12.Items.Count
        End If
        If ComboBox7.SelectedIndex = 5 Then
            RichTextBox7.Visible = False
            RichTextBox8.Visible = False
            CheckedListBox4.Visible = False
            ListView10.Visible = False
            ListView11.Visible = False
            ListView12.Visible = False
            ListView13.Visible = True
            Label35.Visible = False
            Button33.Visible = False
            Label12.Text = lng(173) & " : " & ListView13.Items.Count
        End If
    End Sub

    ''' <summary>
    ''' Clears whichever ComboBox7 view is visible and resets Label12 to that list's count, which is
    ''' 0 after clearing. The rich text boxes are cleared only when both are visible, which happens
    ''' only for index 1.
    ''' </summary>
    Private Sub Button90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button90.Click
        If CheckedListBox4.Visible Then
            CheckedListBox4.Items.Clear()
            Label12.Text = lng(173) & " : " & CheckedListBox4.Items.Count
        End If
        If ListView10.Visible Then
            ListView10.Items.Clear()
            Label12.Text = lng(173) & " : " & ListView10.Items.Count
        End If
        If ListView11.Visible Then
            ListView11.Items.Clear()
            Label12.Text = lng(173) & " : " & ListView11.Items.Count
        End If
        If ListView12.Visible Then
            ListView12.Items.Clear()
            Label12.Text = lng(173) & " : " & ListView12.Items.Count
        End If
        If ListView13.Visible Then
            ListView13.Items.Clear()
            Label12.Text = lng(173) & " : " & ListView13.Items.Count
        End If
        If RichTextBox7.Visible And RichTextBox8.Visible Then
            RichTextBox7.Clear()
            RichTextBox8.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Checks every item in the visible ComboBox7 list; on an empty list the loop bound is -1 and
    ''' the body never runs.
    ''' </summary>
    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click
        If CheckedListBox4.Visible Then
            For i = 0 To CheckedListBox4.Items.Count - 1
                CheckedListBox4.SetItemChecked(i, True)
            Next
        End If
        If ListView10.Visible Then
            For i = 0 To ListView10.Items.Count - 1
                ListView10.Items.Item(i).Checked = True
            Next
        End If
        If ListView11.Visible Then
            For i = 0 To ListView11.Items.Count - 1
                ListView11.Items.Item(i).Checked = True
            Next
        End If
        If ListView12.Visible Then
            For i = 0 To ListView12.Items.Count - 1
                ListView12.Items.Item(i).Checked = True
            Next
        End If
        If ListView13.Visible Then
            For i = 0 To ListView13.Items.Count - 1
                ListView13.Items.Item(i).Checked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Unchecks every item in the visible ComboBox7 list, following the same visibility rules as
    ''' Button89.
    ''' </summary>
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click
        If CheckedListBox4.Visible Then
            For i = 0 To CheckedListBox4.Items.Count - 1
                CheckedListBox4.SetItemChecked(i, False)
            Next
        End If
        If ListView10.Visible Then
            For i = 0 To ListView10.Items.Count - 1
                ListView10.Items.Item(i).Checked = False
            Next
        End If
        If ListView11.Visible Then
            For i = 0 To ListView11.Items.Count - 1
                ListView11.Items.Item(i).Checked = False
            Next
        End If
        If ListView12.Visible Then
            For i = 0 To ListView12.Items.Count - 1
                ListView12.Items.Item(i).Checked = False
            Next
        End If
        If ListView13.Visible Then
            For i = 0 To ListView13.Items.Count - 1
                ListView13.Items.Item(i).Checked = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows one of six views for ComboBox8 indices 0–5, together with Label33 and Button27 only at
    ''' index 1, and writes an item count to Label13. Indices outside 0–5 leave every control as it
    ''' was.
    ''' </summary>
    Private Sub ComboBox8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged
        If ComboBox8.SelectedIndex = 0 Then
            RichTextBox3.Visible = False
            RichTextBox4.Visible = False
            CheckedListBox10.Visible = True
            ListView14.Visible = False
            ListView15.Visible = False
            ListView16.Visible = False
            ListView17.Visible = False
            Label33.Visible = False
            Button27.Visible = False
            Label13.Text = lng(173) & " : " & CheckedListBox10.Items.Count
        End If
        If ComboBox8.SelectedIndex = 1 Then
            RichTextBox3.Visible = True
            RichTextBox4.Visible = True
            CheckedListBox10.Visible = False
            ListView14.Visible = False
            ListView15.Visible = False
            ListView16.Visible = False
            ListView17.Visible = False
            Label33.Visible = True
            Button27.Visible = True
            Label13.Text = lng(173) & " : " & ListView14.Items.Count
        End If
        If ComboBox8.SelectedIndex = 2 Then
            RichTextBox3.Visible = False
            RichTextBox4.Visible = False
            CheckedListBox10.Visible = False
            ListView14.Visible = True
            ListView15.Visible = False
            ListView16.Visible = False
            ListView17.Visible = False
            Label33.Visible = False
            Button27.Visible = False
            Label13.Text = lng(173) & " : " & ListView14.Items.Count
        End If
        If ComboBox8.SelectedIndex = 3 Then
            RichTextBox3.Visible = False
            RichTextBox4.Visible = False
            CheckedListBox10.Visible = False
            ListView14.Visible = False
            ListView15.Visible = True
            ListView16.Visible = False
            ListView17.Visible = False
            Label33.Visible = False
            Button27.Visible = False
            Label13.Text = lng(173) & " : " & ListView15.Items.Count
        End If
        If ComboBox8.SelectedIndex = 4 Then
            RichTextBox3.Visible = False
            RichTextBox4.Visible = False
            CheckedListBox10.Visible = False
            ListView14.Visible = False
            ListView15.Visible = False
            ListView16.Visible = True
            ListView17.Visible = False
            Label33.Visible = False
            Button27.Visible = False
            Label13.Text = lng(173) & " : " & ListView16.Items.Count
        End If
        If ComboBox8.SelectedIndex = 5 Then
            RichTextBox3.Visible = False
            RichTextBox4.Visible = False
            CheckedListBox10.Visible = False
            ListView14.Visible = False
            ListView15.Visible = False
            ListView16.Visible = False
            ListView17.Visible = True
            Label33.Visible = False
            Button27.Visible = False
            Label13.Text = lng(173) & " : " & ListView17.Items.Count
        End If
    End Sub
End Class
