' Checks, unchecks, inverts and clears the entries of the form's checked list boxes and list
' views. Button handlers forward to small routines: tout checks all, detout unchecks all, inverse
' inverts and cl clears. Most routines act only on controls that are currently visible. Each
' CheckedListBox inversion copies the checked indices, checks every entry, then unchecks the
' copied ones; with nothing checked it hands off to the matching check-all routine. Every
' CheckedListBox10 routine first calls lv10, which handles whichever of ListView14 to ListView17
' is visible even when the box itself is hidden.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


#End Region
    Private Sub inverse2()
        If CheckedListBox1.Visible Then
            ' All four are Object, so the arithmetic, the comparisons and the For loops over them
            ' are late-bound at run time.
            Dim k, isc, n, i As Object
            k = 0
            ' n and isc are upper bounds, not counts. With nothing checked, every entry is checked.
            n = CheckedListBox1.CheckedItems.Count - 1
            ' In a single-line If the colon keeps Exit Sub inside the condition. tout2 checks
            ' every CheckedListBox1 entry and, if it is visible, every ListView9 entry. The
            ' ListView9 inversion below is then skipped.
            If n < 0 Then tout2() : Exit Sub
            isc = CheckedListBox1.Items.Count - 1
            Dim items(n) As Object
            ' CheckedIndices is copied first because SetItemChecked below changes that live
            ' collection, and the copy keeps the original selection.
            For Each i In CheckedListBox1.CheckedIndices
                items(k) = i
                k = k + 1
            Next
            ' An entry gets checked when at least one copied index differs from its own. With one
            ' checked entry that is every other entry, and with two or more it is every entry.
            ' Example: 4 entries with 1 and 3 checked: all four become checked here, then the loop
            ' below unchecks 1 and 3, leaving 0 and 2 checked.
            For i = 0 To isc
                For k = 0 To n
                    If CheckedListBox1.Items.IndexOf(CheckedListBox1.Items(i)) <> items(k) Then
                        CheckedListBox1.SetItemChecked(i, True)
                    End If

                Next
            Next
            ' Unchecking the copied indices last turns the all-checked state into the inverse of
            ' the original selection.
            For k = 0 To n
                CheckedListBox1.SetItemChecked(items(k), False)
            Next
        End If
        If ListView9.Visible Then
            Dim i As Integer
            ' ListView9 is flipped item by item. This runs only if CheckedListBox1 is hidden or
            ' had checked entries.
            For i = 0 To ListView9.Items.Count - 1
                If ListView9.Items(i).Checked = True Then
                    ListView9.Items(i).Checked = False
                Else
                    ListView9.Items(i).Checked = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same inversion steps as inverse2, applied to CheckedListBox10 or to the file list shown.
    ''' </summary>
    Private Sub inverse10() Handles Button76.Click
        ' lv10(2) inverts the visible file list before any CheckedListBox10 work. Only the Exit
        ' Sub depends on the box being hidden.
        lv10(2) : If Not CheckedListBox10.Visible Then Exit Sub
        Dim i As Object, k = 0
        Dim n = CheckedListBox10.CheckedItems.Count - 1
        ' With nothing checked, tout10 runs lv10(1), so a file list just inverted ends up fully
        ' checked, along with every CheckedListBox10 entry.
        If n < 0 Then tout10() : Exit Sub
        Dim isc = CheckedListBox10.Items.Count - 1
        Dim items(n) As Object
        For Each i In CheckedListBox10.CheckedIndices
            items(k) = i
            k = k + 1
        Next
        For i = 0 To isc
            For k = 0 To n
                If CheckedListBox10.Items.IndexOf(CheckedListBox10.Items(i)) <> items(k) Then
                    CheckedListBox10.SetItemChecked(i, True)
                End If

            Next
        Next
        For k = 0 To n
            CheckedListBox10.SetItemChecked(items(k), False)
        Next
    End Sub
    Private Sub inverse12()
        Dim i As Integer
        ' Flips each ListView5 item's Checked flag without any visibility test.
        For i = 0 To ListView5.Items.Count - 1
            If ListView5.Items(i).Checked = True Then
                ListView5.Items(i).Checked = False
            Else
                ListView5.Items(i).Checked = True
            End If
        Next
    End Sub
    Private Sub inverse13()
        Dim i As Integer
        For i = 0 To ListView6.Items.Count - 1
            If ListView6.Items(i).Checked = True Then
                ListView6.Items(i).Checked = False
            Else
                ListView6.Items(i).Checked = True
            End If
        Next
    End Sub
    Private Sub inverse14()
        Dim i As Object, k = 0
        Dim n = CheckedListBox19.CheckedItems.Count - 1
        ' CheckedListBox19 is processed whether or not it is visible. With nothing checked, tout14
        ' checks every entry.
        If n < 0 Then tout14() : Exit Sub
        Dim isc = CheckedListBox19.Items.Count - 1
        Dim items(n) As Object
        For Each i In CheckedListBox19.CheckedIndices
            items(k) = i
            k = k + 1
        Next
        For i = 0 To isc
            For k = 0 To n
                If CheckedListBox19.Items.IndexOf(CheckedListBox19.Items(i)) <> items(k) Then
                    CheckedListBox19.SetItemChecked(i, True)
                End If

            Next
        Next
        For k = 0 To n
            CheckedListBox19.SetItemChecked(items(k), False)
        Next
    End Sub
    Private Sub inverse4()
        If CheckedListBox4.Visible Then
            Dim k, n, isc, i As Object
            k = 0
            n = CheckedListBox4.CheckedItems.Count - 1
            isc = CheckedListBox4.Items.Count - 1
            ' When nothing is checked, n is -1 and Dim items(-1) makes an empty array, so no early
            ' exit is needed.
            Dim items(n) As Object
            For Each i In CheckedListBox4.CheckedIndices
                items(k) = i
                k = k + 1
            Next
            For i = 0 To isc
                ' With n = -1 this checks each entry, and the inner and final loops run zero
                ' times. Example: 3 entries with none checked end with entries 0, 1 and 2 all
                ' checked.
                If n < 0 Then CheckedListBox4.SetItemChecked(i, True)
                For k = 0 To n
                    If CheckedListBox4.Items.IndexOf(CheckedListBox4.Items(i)) <> items(k) Then
                        CheckedListBox4.SetItemChecked(i, True)
                    End If

                Next
            Next
            For k = 0 To n
                CheckedListBox4.SetItemChecked(items(k), False)
            Next
        End If

    End Sub

    Private Sub Button60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button60.Click
        inverse2()
    End Sub
    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        inverse10()
    End Sub
    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button92.Click
        ' Repeats inverse4's CheckedListBox4 inversion inline, including the all-checked result
        ' for an empty selection.
        If CheckedListBox4.Visible Then
            Dim k, isc, n, i As Object
            k = 0
            n = CheckedListBox4.CheckedItems.Count - 1
            isc = CheckedListBox4.Items.Count - 1
            Dim items(n) As Object
            For Each i In CheckedListBox4.CheckedIndices
                items(k) = i
                k = k + 1
            Next
            For i = 0 To isc
                If n < 0 Then CheckedListBox4.SetItemChecked(i, True)
                For k = 0 To n
                    If CheckedListBox4.Items.IndexOf(CheckedListBox4.Items(i)) <> items(k) Then
                        CheckedListBox4.SetItemChecked(i, True)
                    End If

                Next
            Next
            For k = 0 To n
                CheckedListBox4.SetItemChecked(items(k), False)
            Next
        End If
        Dim h As Integer
        ' Each of ListView10 to ListView13 that is visible is flipped on its own, so several
        ' visible lists are all inverted by one click.
        If ListView10.Visible Then
            For h = 0 To ListView10.Items.Count - 1
                If ListView10.Items(h).Checked = True Then
                    ListView10.Items(h).Checked = False
                Else
                    ListView10.Items(h).Checked = True
                End If
            Next
        End If
        Dim j As Integer
        If ListView11.Visible Then
            For j = 0 To ListView11.Items.Count - 1
                If ListView11.Items(j).Checked = True Then
                    ListView11.Items(j).Checked = False
                Else
                    ListView11.Items(j).Checked = True
                End If
            Next
        End If
        Dim l As Integer
        If ListView12.Visible Then
            For l = 0 To ListView12.Items.Count - 1
                If ListView12.Items(l).Checked = True Then
                    ListView12.Items(l).Checked = False
                Else
                    ListView12.Items(l).Checked = True
                End If
            Next
        End If
        Dim m As Integer
        If ListView13.Visible Then
            For m = 0 To ListView13.Items.Count - 1
                If ListView13.Items(m).Checked = True Then
                    ListView13.Items(m).Checked = False
                Else
                    ListView13.Items(m).Checked = True
                End If
            Next
        End If

    End Sub
    Private Sub tout2()
        Dim i As Object
        ' CheckedListBox1 and ListView9 are tested for visibility separately, so both are checked
        ' when both are shown.
        If CheckedListBox1.Visible Then
            Dim il As Object

            il = CheckedListBox1.Items.Count - 1
            For i = 0 To il
                CheckedListBox1.SetItemChecked(i, True)

            Next
        End If
        Dim je As Object
        If ListView9.Visible Then
            je = ListView9.Items.Count - 1
            For i = 0 To je
                ListView9.Items(i).Checked = True
            Next
        End If
    End Sub
    ''' <summary>
    ''' Checks every entry of CheckedListBox10 or of the file list shown.
    ''' </summary>
    Private Sub tout10() Handles Button73.Click
        ' lv10(1) checks the visible file list whether or not CheckedListBox10 is shown.
        lv10(1) : If Not CheckedListBox10.Visible Then Exit Sub
        Dim ip As Object
        ip = CheckedListBox10.Items.Count - 1
        Dim i As Object
        For i = 0 To ip
            CheckedListBox10.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub tout12()
        Dim iq As Object
        ' For an empty list iq is -1 and the loop does not run.
        iq = ListView5.Items.Count - 1
        Dim i As Object
        For i = 0 To iq
            ListView5.Items(i).Checked = True
        Next
    End Sub
    Private Sub tout13()
        Dim iq As Object
        iq = ListView6.Items.Count - 1
        Dim i As Object
        For i = 0 To iq
            ListView6.Items(i).Checked = True
        Next
    End Sub
    Private Sub tout14()
        Dim iq As Object
        iq = CheckedListBox19.Items.Count - 1
        Dim i As Object
        For i = 0 To iq
            CheckedListBox19.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        tout2()
    End Sub
    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        tout10()

    End Sub
    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        detout10()
    End Sub
    ''' <summary>
    ''' Unchecks every entry of CheckedListBox10 or of the file list shown.
    ''' </summary>
    Private Sub detout10() Handles Button75.Click
        ' lv10(0) unchecks the visible file list first. The box loop is skipped only when the box
        ' is hidden.
        lv10(0) : If Not CheckedListBox10.Visible Then Exit Sub
        Dim i As Object
        Dim ir = CheckedListBox10.Items.Count - 1
        For i = 0 To ir
            CheckedListBox10.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub detout12()
        Dim i As Object
        Dim ir = ListView5.Items.Count - 1
        For i = 0 To ir
            ListView5.Items(i).Checked = False
        Next
    End Sub
    Private Sub detout13()
        Dim i As Object
        Dim ir = ListView6.Items.Count - 1
        For i = 0 To ir
            ListView6.Items(i).Checked = False
        Next
    End Sub
    Private Sub detout14()
        Dim i As Object
        Dim ir = CheckedListBox19.Items.Count - 1
        For i = 0 To ir
            CheckedListBox19.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        detout4()
    End Sub
    Private Sub detout4()
        Dim i As Object
        ' CheckedListBox4 is unchecked here without testing Visible.
        Dim ir = CheckedListBox4.Items.Count - 1
        For i = 0 To ir
            CheckedListBox4.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        detout2()
    End Sub
    Private Sub detout2()
        Dim i As Object
        ' Mirrors tout2 with False, testing each control's visibility on its own.
        If CheckedListBox1.Visible Then
            Dim il As Object
            il = CheckedListBox1.Items.Count - 1
            For i = 0 To il
                CheckedListBox1.SetItemChecked(i, False)

            Next
        End If
        Dim je As Object
        If ListView9.Visible Then
            je = ListView9.Items.Count - 1
            For i = 0 To je
                ListView9.Items(i).Checked = False
            Next
        End If
    End Sub
    Private Sub Button93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        list5()
    End Sub
    Private Sub list5()
        ListBox5.Items.Clear()
    End Sub
    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        cl2()
    End Sub
    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cl10()
    End Sub

    Private Sub cl2()
        ' Each list is emptied only when it is visible. The two rich text boxes are cleared only
        ' when both are visible, and And evaluates both Visible tests.
        If CheckedListBox1.Visible Then CheckedListBox1.Items.Clear()
        If ListView9.Visible Then ListView9.Items.Clear()
        If RichTextBox1.Visible And RichTextBox2.Visible Then
            RichTextBox1.Clear()
            RichTextBox2.Clear()
        End If
    End Sub
    Private Sub cl10() Handles Button74.Click
        ' lv10(3) empties the visible file list before the text and list boxes are handled.
        lv10(3)
        ' The colon keeps RichTextBox4.Clear inside the single-line If, so RichTextBox4 is cleared
        ' only when RichTextBox3 is visible.
        If RichTextBox3.Visible Then RichTextBox3.Clear() : RichTextBox4.Clear()
        If CheckedListBox10.Visible Then CheckedListBox10.Items.Clear()
    End Sub
    ' listes de fichiers de la navigation : seule la liste affichée change (0 décoche, 1 coche, 2 inverse, 3 vide)
    Private Sub lv10(ByVal a As Integer)
        ' Every visible list among the four gets the action, not only the first one found.
        For Each lv As ListView In New ListView() {ListView14, ListView15, ListView16, ListView17}
            ' Code 3 clears the list first, so the item loop below has nothing left to change.
            If lv.Visible And a = 3 Then lv.Items.Clear()
            If lv.Visible Then
                For Each it As ListViewItem In lv.Items
                    ' Code 2 toggles each item. Any other code sets Checked to whether the code
                    ' equals 1, so 0 unchecks, 1 checks, and an unlisted value such as 5 also
                    ' unchecks.
                    it.Checked = If(a = 2, Not it.Checked, a = 1)
                Next
            End If
        Next
    End Sub
    Private Sub cl12()
        ListView5.Items.Clear()
    End Sub
    Private Sub cl13()
        ListView6.Items.Clear()
    End Sub
    Private Sub clen()
        ' Both boxes are cleared together or not at all, depending on both being visible.
        If RichTextBox5.Visible And RichTextBox6.Visible Then
            RichTextBox5.Clear()
            RichTextBox6.Clear()
        End If
    End Sub
    Private Sub cl14()
        ' CheckedListBox19 is emptied without a visibility test.
        CheckedListBox19.Items.Clear()
    End Sub
End Class
