' Restores the form's option controls from string arrays stored as values under a fixed registry
' key in HKEY_CURRENT_USER, and saves them back through the saveopt routines. Button51_Click runs
' the loaders in a set order inside one Try. Each loader opens the key with CreateSubKey, reads
' one named value and fills a list, a list view, a set of checkboxes or a form-level array from
' it. The stored arrays are flat: runs of three, four or five consecutive entries form one record,
' and the loaders walk them by position. The drive loaders for options 3 to 6 check items in a
' source list and copy the checked ones into a second list, then apply a second stored value to
' that second list, so the two reads must happen in that order.
Imports Microsoft.Win32
Imports System.Security.Principal
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.ServiceProcess
Imports System.Runtime.InteropServices
Imports System.globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Opt3ins as triples of item text, identifier and checked flag. An item of
    ''' CheckedListBox11 is restored only when RecupIdHdd on its text plus a backslash, converted to
    ''' a string, equals the stored identifier. For example, with stored {"E:", "1234", "True"} and
    ''' RecupIdHdd("E:\") giving 1234, item E: is checked and copied into CheckedListBox20. A
    ''' mismatched identifier leaves the item untouched and keeps it out of CheckedListBox20.
    ''' </summary>
    Private Sub loadopt3()
        Dim s As Short
        Dim i As Short

        Dim bufopt3(CheckedListBox11.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            ' GetValue replaces the array sized above. If Opt3ins is absent it returns Nothing,
            ' and the For Each below then throws, which sends Button51_Click into its Catch.
            bufopt3 = optKey.GetValue("Opt3ins")
        End Using
        CheckedListBox20.Items.Clear()
        For s = 0 To CheckedListBox11.Items.Count - 1
            i = s * 3
            ' Every entry is compared with the item text, not just every third one. Array.IndexOf
            ' then takes the first equal entry, so with a repeated name only the first triple is
            ' used. A matching name must have two entries after it, or the offsets run past the
            ' end.
            For Each idd As String In bufopt3
                If idd = CheckedListBox11.Items(s) Then
                    Dim chr As String
                    chr = CheckedListBox11.Items(s) & "\"
                    If CStr(RecupIdHdd(chr)) = bufopt3(Array.IndexOf(bufopt3, idd) + 1) Then
                        ' The flag at offset 2 is a stored string such as True or False. Late
                        ' binding converts it to Boolean both here and in the comparison below.
                        CheckedListBox11.SetItemChecked(s, bufopt3(Array.IndexOf(bufopt3, idd) + 2))
                        If bufopt3(Array.IndexOf(bufopt3, idd) + 2) = True Then
                            CheckedListBox20.Items.Add(CheckedListBox11.Items(s))
                        End If
                    End If

                End If
            Next
        Next
        ' Opt3ins2 holds triples of item text, display text and checked flag for CheckedListBox20.
        ' Only items that were checked in CheckedListBox11 can match, because the list was just
        ' rebuilt from them. For example, {"E:", "E: backup", "False"} leaves E: unchecked and
        ' renames it E: backup.
        Dim bufopt3bis(CheckedListBox20.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt3bis = optKey.GetValue("Opt3ins2")
        End Using
        For s = 0 To CheckedListBox20.Items.Count - 1
            i = s * 3
            For Each item As String In bufopt3bis
                If item = CheckedListBox20.Items(s) Then
                    CheckedListBox20.SetItemChecked(s, bufopt3bis(Array.IndexOf(bufopt3bis, item) + 2))
                    ' The check state is set before the text is replaced. Exit For then stops the
                    ' search, so the renamed item is not compared again.
                    CheckedListBox20.Items(s) = bufopt3bis(Array.IndexOf(bufopt3bis, item) + 1)
                    Exit For
                End If
            Next


        Next
    End Sub
    ''' <summary>
    ''' Performs the same two-pass restore as loadopt3. It matches Opt4dw against CheckedListBox12,
    ''' copies checked, identifier-matched items into CheckedListBox21, then applies Opt4dw2 to
    ''' CheckedListBox21.
    ''' </summary>
    Private Sub loadopt4()
        Dim s As Short
        Dim i As Short
        Dim bufopt4(CheckedListBox12.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt4 = optKey.GetValue("Opt4dw")
        End Using
        ' The target list is cleared before the first pass, so loading twice does not duplicate
        ' entries.
        CheckedListBox21.Items.Clear()
        For s = 0 To CheckedListBox12.Items.Count - 1
            i = s * 3
            For Each idd As String In bufopt4
                If idd = CheckedListBox12.Items(s) Then
                    Dim chr As String
                    chr = CheckedListBox12.Items(s) & "\"
                    If CStr(RecupIdHdd(chr)) = bufopt4(Array.IndexOf(bufopt4, idd) + 1) Then
                        CheckedListBox12.SetItemChecked(s, bufopt4(Array.IndexOf(bufopt4, idd) + 2))
                        If bufopt4(Array.IndexOf(bufopt4, idd) + 2) = True Then
                            CheckedListBox21.Items.Add(CheckedListBox12.Items(s))
                        End If
                    End If

                End If
            Next
        Next
        Dim bufopt4bis(CheckedListBox21.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt4bis = optKey.GetValue("Opt4dw2")
        End Using
        For s = 0 To CheckedListBox21.Items.Count - 1
            i = s * 3
            For Each item As String In bufopt4bis
                If item = CheckedListBox21.Items(s) Then
                    CheckedListBox21.SetItemChecked(s, bufopt4bis(Array.IndexOf(bufopt4bis, item) + 2))
                    CheckedListBox21.Items(s) = bufopt4bis(Array.IndexOf(bufopt4bis, item) + 1)
                    Exit For
                End If
            Next


        Next
    End Sub
    ''' <summary>
    ''' Performs the same two-pass restore with Opt5sf for CheckedListBox13 and Opt5sf2 for
    ''' CheckedListBox22. Items are matched by text, and the identifier is checked only in the first
    ''' pass.
    ''' </summary>
    Private Sub loadopt5()
        Dim s As Short
        Dim i As Short
        Dim bufopt5(CheckedListBox13.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt5 = optKey.GetValue("Opt5sf")
        End Using
        CheckedListBox22.Items.Clear()
        For s = 0 To CheckedListBox13.Items.Count - 1
            i = s * 3
            For Each idd As String In bufopt5
                If idd = CheckedListBox13.Items(s) Then
                    Dim chr As String
                    chr = CheckedListBox13.Items(s) & "\"
                    If CStr(RecupIdHdd(chr)) = bufopt5(Array.IndexOf(bufopt5, idd) + 1) Then
                        CheckedListBox13.SetItemChecked(s, bufopt5(Array.IndexOf(bufopt5, idd) + 2))
                        If bufopt5(Array.IndexOf(bufopt5, idd) + 2) = True Then
                            CheckedListBox22.Items.Add(CheckedListBox13.Items(s))
                        End If
                    End If

                End If
            Next
        Next
        Dim bufopt5bis(CheckedListBox22.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt5bis = optKey.GetValue("Opt5sf2")
        End Using
        For s = 0 To CheckedListBox22.Items.Count - 1
            i = s * 3
            For Each item As String In bufopt5bis
                If item = CheckedListBox22.Items(s) Then
                    CheckedListBox22.SetItemChecked(s, bufopt5bis(Array.IndexOf(bufopt5bis, item) + 2))
                    CheckedListBox22.Items(s) = bufopt5bis(Array.IndexOf(bufopt5bis, item) + 1)
                    Exit For
                End If
            Next


        Next
    End Sub
    ''' <summary>
    ''' Performs the same two-pass restore with Opt6dw for CheckedListBox14 and Opt6dw2 for
    ''' CheckedListBox23.
    ''' </summary>
    Private Sub loadopt6()
        Dim s As Short
        Dim i As Short
        Dim bufopt6(CheckedListBox14.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt6 = optKey.GetValue("Opt6dw")
        End Using
        CheckedListBox23.Items.Clear()
        For s = 0 To CheckedListBox14.Items.Count - 1
            i = s * 3
            For Each idd As String In bufopt6
                If idd = CheckedListBox14.Items(s) Then
                    Dim chr As String
                    chr = CheckedListBox14.Items(s) & "\"
                    If CStr(RecupIdHdd(chr)) = bufopt6(Array.IndexOf(bufopt6, idd) + 1) Then
                        CheckedListBox14.SetItemChecked(s, bufopt6(Array.IndexOf(bufopt6, idd) + 2))
                        If bufopt6(Array.IndexOf(bufopt6, idd) + 2) = True Then
                            CheckedListBox23.Items.Add(CheckedListBox14.Items(s))
                        End If
                    End If

                End If
            Next
        Next
        Dim bufopt6bis(CheckedListBox23.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt6bis = optKey.GetValue("Opt6dw2")
        End Using
        For s = 0 To CheckedListBox23.Items.Count - 1
            i = s * 3
            For Each item As String In bufopt6bis
                If item = CheckedListBox23.Items(s) Then
                    CheckedListBox23.SetItemChecked(s, bufopt6bis(Array.IndexOf(bufopt6bis, item) + 2))
                    CheckedListBox23.Items(s) = bufopt6bis(Array.IndexOf(bufopt6bis, item) + 1)
                    Exit For
                End If
            Next


        Next
    End Sub
    ''' <summary>
    ''' Replaces ListBox3's items with the strings stored under Opt7, in stored order.
    ''' </summary>
    Private Sub loadopt7()
        Dim bufopt7(ListBox3.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt7 = optKey.GetValue("Opt7")
        End Using
        ' The read happens before Clear, but an absent value only throws in the loop below. In
        ' that case the list ends up empty.
        ListBox3.Items.Clear()
        For Each item As String In bufopt7
            ListBox3.Items.Add(item)
        Next
    End Sub
    ''' <summary>
    ''' Replaces ListBox2's items with the Opt8 strings. This follows the same clear-then-add order
    ''' as loadopt7.
    ''' </summary>
    Private Sub loadopt8()
        Dim bufopt8(ListBox2.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt8 = optKey.GetValue("Opt8")
        End Using
        ListBox2.Items.Clear()
        For Each item As String In bufopt8
            ListBox2.Items.Add(item)
        Next
    End Sub
    ''' <summary>
    ''' Replaces ListBox1's items with the Opt9 strings.
    ''' </summary>
    Private Sub loadopt9()
        Dim bufopt9(ListBox1.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt9 = optKey.GetValue("Opt9")
        End Using
        ListBox1.Items.Clear()
        For Each item As String In bufopt9
            ListBox1.Items.Add(item)
        Next
    End Sub
    ''' <summary>
    ''' Replaces ListBox6's items with the Opt10 strings.
    ''' </summary>
    Private Sub loadopt10()
        Dim bufopt10(ListBox6.Items.Count - 1) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt10 = optKey.GetValue("Opt10")
        End Using
        ListBox6.Items.Clear()
        For Each item As String In bufopt10
            ListBox6.Items.Add(item)
        Next
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from Opt11 in records of five entries: row text, three subitems and a
    ''' checked flag. The first and third subitems are coded: "x1" becomes lng(243) or lng(176), and
    ''' anything else becomes lng(244) or lng(177). For example, {"D:", "x1", "50", "x0", "True"}
    ''' gives a checked row D: | lng(243) | 50 | lng(177).
    ''' </summary>
    Private Sub loadopt11()
        Dim opt11 As String
        Dim bufopt11() As String
        Dim a As String
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt11 = optKey.GetValue("Opt11")
        End Using
        ListView1.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        Dim sTab(2) As String
        j = 0
        ' The counter j gives each entry's position within its record. Leftover entries after the
        ' last full record of five are ignored.
        For i = 0 To bufopt11.Length - 1
            If j = 0 Then a = bufopt11(i)
            ' The upper bound keeps the flag at position 4 out of sTab, which holds only indexes 0
            ' to 2.
            If j > 0 And j < 4 Then sTab(j - 1) = bufopt11(i)
            If j = 4 Then
                If sTab(0) = "x1" Then
                    sTab(0) = lng(243)
                Else
                    sTab(0) = lng(244)
                End If
                If sTab(2) = "x1" Then
                    sTab(2) = lng(176)
                Else
                    sTab(2) = lng(177)
                End If
                opt11 = bufopt11(i)
                ListView1.Items.Add(a).SubItems.AddRange(sTab)
                ' The stored flag string is converted to Boolean by late binding. The row just
                ' added is the last one in the list.
                ListView1.Items(ListView1.Items.Count - 1).Checked = opt11
                ' Setting j to -1 lets the increment below return it to 0, so the next entry
                ' starts a new record.
                j = -1
            End If
            j = j + 1
        Next
        System.Array.Clear(sTab, 0, sTab.Length)
    End Sub
    ''' <summary>
    ''' Rebuilds ListView19 from Opt12 in records of four entries: row text and three subitems, with
    ''' no checked flag. It uses the same "x1" translation as loadopt11.
    ''' </summary>
    Private Sub loadopt12()
        Dim bufopt12() As String
        Dim a As String
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt12 = optKey.GetValue("Opt12")
        End Using
        ListView19.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        Dim sTab(2) As String
        j = 0
        For i = 0 To bufopt12.Length - 1
            If j = 0 Then a = bufopt12(i)
            ' This runs before the j = 3 test on the same entry, so sTab(2) already holds the
            ' third value when it is translated.
            If j > 0 Then sTab(j - 1) = bufopt12(i)
            If j = 3 Then
                If sTab(0) = "x1" Then
                    sTab(0) = lng(243)
                Else
                    sTab(0) = lng(244)
                End If
                If sTab(2) = "x1" Then
                    sTab(2) = lng(176)
                Else
                    sTab(2) = lng(177)
                End If
                ' AddRange creates subitems from the strings, so sTab can be refilled for the next
                ' record.
                ListView19.Items.Add(a).SubItems.AddRange(sTab)
                j = -1
            End If
            j = j + 1
        Next
        System.Array.Clear(sTab, 0, sTab.Length)
    End Sub
    ''' <summary>
    ''' Rebuilds ListView20 from Opt13 in the same four-entry format as loadopt12.
    ''' </summary>
    Private Sub loadopt13()
        Dim bufopt13() As String
        Dim a As String
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt13 = optKey.GetValue("Opt13")
        End Using
        ListView20.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        Dim sTab(2) As String
        j = 0
        For i = 0 To bufopt13.Length - 1
            If j = 0 Then a = bufopt13(i)
            If j > 0 Then sTab(j - 1) = bufopt13(i)
            If j = 3 Then
                If sTab(0) = "x1" Then
                    sTab(0) = lng(243)
                Else
                    sTab(0) = lng(244)
                End If
                If sTab(2) = "x1" Then
                    sTab(2) = lng(176)
                Else
                    sTab(2) = lng(177)
                End If
                ListView20.Items.Add(a).SubItems.AddRange(sTab)
                j = -1
            End If
            j = j + 1
        Next
        System.Array.Clear(sTab, 0, sTab.Length)
    End Sub
    ''' <summary>
    ''' Rebuilds ListView21 from Opt14 in the same four-entry format as loadopt12.
    ''' </summary>
    Private Sub loadopt14()
        Dim bufopt14() As String
        Dim a As String
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt14 = optKey.GetValue("Opt14")
        End Using
        ListView21.Items.Clear()
        Dim i As Integer
        Dim j As Integer
        Dim sTab(2) As String
        j = 0
        For i = 0 To bufopt14.Length - 1
            If j = 0 Then a = bufopt14(i)
            If j > 0 Then sTab(j - 1) = bufopt14(i)
            If j = 3 Then
                If sTab(0) = "x1" Then
                    sTab(0) = lng(243)
                Else
                    sTab(0) = lng(244)
                End If
                If sTab(2) = "x1" Then
                    sTab(2) = lng(176)
                Else
                    sTab(2) = lng(177)
                End If
                ListView21.Items.Add(a).SubItems.AddRange(sTab)
                j = -1
            End If
            j = j + 1
        Next
        System.Array.Clear(sTab, 0, sTab.Length)
    End Sub
    ''' <summary>
    ''' Opt16 holds twenty check flags, five per list. Entries 0–4 go to CheckedListBox2, 5–9 to
    ''' CheckedListBox3, 10–14 to CheckedListBox5 and 15–19 to CheckedListBox6.
    ''' </summary>
    Private Sub loadopt16()
        Dim bufopt16(19) As Object
        Dim i As Short
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt16 = optKey.GetValue("Opt16")
        End Using

        ' Each list needs at least five items and the stored array at least twenty entries.
        ' Otherwise SetItemChecked or the indexing throws into Button51_Click's Catch.
        For i = 0 To 4
            CheckedListBox2.SetItemChecked(i, bufopt16(i))
        Next
        For i = 0 To 4
            CheckedListBox3.SetItemChecked(i, bufopt16(i + 5))
        Next
        For i = 0 To 4
            CheckedListBox5.SetItemChecked(i, bufopt16(i + 10))
        Next
        For i = 0 To 4
            CheckedListBox6.SetItemChecked(i, bufopt16(i + 15))
        Next
    End Sub
    ''' <summary>
    ''' Reads Opt17 into the form-level racins array, turning each "-" entry into an empty string.
    ''' The stored array replaces the 27-entry one declared here, so racins takes whatever length
    ''' was saved.
    ''' </summary>
    Private Sub loadopt17()
        Dim bufopt17(26) As String
        Dim i As Short
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt17 = optKey.GetValue("Opt17")
        End Using
        For i = 0 To bufopt17.Length - 1
            If bufopt17(i) = "-" Then bufopt17(i) = ""
        Next
        racins = bufopt17
    End Sub
    ''' <summary>
    ''' Fills racdow from Opt18, with "-" entries emptied as in loadopt17.
    ''' </summary>
    Private Sub loadopt18()
        Dim bufopt18(26) As String
        Dim i As Short
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt18 = optKey.GetValue("Opt18")
        End Using
        For i = 0 To bufopt18.Length - 1
            If bufopt18(i) = "-" Then bufopt18(i) = ""
        Next
        racdow = bufopt18
    End Sub
    ''' <summary>
    ''' Fills racsur from Opt19 in the same way.
    ''' </summary>
    Private Sub loadopt19()
        Dim bufopt19(26) As String
        Dim i As Short
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt19 = optKey.GetValue("Opt19")
        End Using
        For i = 0 To bufopt19.Length - 1
            If bufopt19(i) = "-" Then bufopt19(i) = ""
        Next
        racsur = bufopt19
    End Sub
    ''' <summary>
    ''' Fills racdw from Opt20 in the same way.
    ''' </summary>
    Private Sub loadopt20()
        Dim bufopt20(26) As String
        Dim i As Short
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            bufopt20 = optKey.GetValue("Opt20")
        End Using
        For i = 0 To bufopt20.Length - 1
            If bufopt20(i) = "-" Then bufopt20(i) = ""
        Next
        racdw = bufopt20
    End Sub
    ''' <summary>
    ''' Loads every stored option. loadopt3 to loadopt6 need their drive lists filled first, because
    ''' they only match against items already present. Nothing stored gives the defaults, as at start.
    ''' </summary>
    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        Try
        ' The order matches Button52_Click's saves. An exception in any loader skips every loader
        ' after it, while values applied by earlier loaders stay until the Catch runs.
        loadopt()
        loadopt2()
        loadopt3()
        loadopt4()
        loadopt5()
        loadopt6()
        loadopt7()
        loadopt8()
        loadopt9()
        loadopt10()
        loadopt11()
        loadopt12()
        loadopt13()
        loadopt14()
        loadopt16()
        loadopt17()
        loadopt18()
        loadopt19()
        loadopt20()
        Catch
            ' Both paramdef routines run before the message, so the form shows reset values while
            ' the user reads it. The three texts are joined by carriage returns.
            paramdef() : paramdef2()
            MsgBox(lng(485) + vbCr + lng(486) + vbCr + lng(487))
        End Try
    End Sub
    ''' <summary>
    ''' Writes every option group in the same sequence that Button51_Click reads them. There is no
    ''' Try here, so an exception in one save skips all the saves after it.
    ''' </summary>
    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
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
    End Sub
    ''' <summary>
    ''' Checks every item in CheckedListBox1. The 1 passed as the flag converts to True.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, 1)
        Next
    End Sub
    ''' <summary>
    ''' Unchecks every item in CheckedListBox1. The 0 passed as the flag converts to False.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For i = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(i, 0)
        Next
    End Sub
End Class
