' These Form1 members persist the options UI to a per-user registry key and read part of it back.
' Each saveoptN routine flattens one or two list controls or arrays into a flat string array and
' writes it as one multi-string value under HKEY_CURRENT_USER, with a fixed number of slots per
' row, so that slot k of row r sits at r times the row width plus k. The load routines rely on
' those layouts, reading entries back by fixed index. loadopt2 sets load2 to report whether its
' values could be applied, and calls paramdef2 when they could not.
Imports System.Net.Dns
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.ServiceProcess
Imports Microsoft.Vbe.Interop
Imports Microsoft.Vbe
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Writes two values, Opt3ins and Opt3ins2, each three strings per list item. An empty list
    ''' yields a zero-length array, which is still written.
    ''' </summary>
    Private Sub saveopt3()
        Dim indxl As Int16
        Dim indxp As Int16
        ' Each item of CheckedListBox11 takes three slots: its text, the RecupIdHdd result, and
        ' the checked state.
        Dim varia(0 To CheckedListBox11.Items.Count * 3 - 1) As String

        Dim varia2(0 To CheckedListBox20.Items.Count * 3 - 1) As String

        ' Item indxl starts at slot indxl*3, so item 2 fills slots 6, 7 and 8.
        For indxl = 0 To CheckedListBox11.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia(indxp) = CheckedListBox11.Items(indxl)
            ' A backslash is appended to the item text before RecupIdHdd, so an item "D:" is
            ' passed as "D:\". The result is stored as text.
            varia(indxp + 1) = CStr(RecupIdHdd(CheckedListBox11.Items(indxl) & "\"))
            ' The Boolean from GetItemChecked is stored through implicit conversion, as "True" or
            ' "False".
            varia(indxp + 2) = CheckedListBox11.GetItemChecked(indxl)
        Next
        ' CreateSubKey opens the key if it exists and creates it otherwise, so the first save on a
        ' machine needs no setup.
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt3ins", varia)
        End Using

        For indxl = 0 To CheckedListBox20.Items.Count - 1
            indxp = CShort(indxl * 3)
            ' The first slot keeps only the first two characters of the item text, so "E: Backup"
            ' gives "E:". The second slot keeps the full text.
            varia2(indxp) = Mid(CheckedListBox20.Items(indxl), 1, 2)
            varia2(indxp + 1) = CheckedListBox20.Items(indxl)
            varia2(indxp + 2) = CheckedListBox20.GetItemChecked(indxl)
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt3ins2", varia2)
        End Using

    End Sub

    ''' <summary>
    ''' Same two-part layout as saveopt3, reading CheckedListBox12 and CheckedListBox21 and writing
    ''' Opt4dw and Opt4dw2.
    ''' </summary>
    Private Sub saveopt4()
        Dim indxl As Int16
        Dim indxp As Int16
        Dim varia(0 To CheckedListBox12.Items.Count * 3 - 1) As String

        Dim varia2(0 To CheckedListBox21.Items.Count * 3 - 1) As String

        For indxl = 0 To CheckedListBox12.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia(indxp) = CheckedListBox12.Items(indxl)
            varia(indxp + 1) = CStr(RecupIdHdd(CheckedListBox12.Items(indxl) & "\"))
            varia(indxp + 2) = CheckedListBox12.GetItemChecked(indxl)

        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt4dw", varia)
        End Using


        For indxl = 0 To CheckedListBox21.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia2(indxp) = Mid(CheckedListBox21.Items(indxl), 1, 2)
            varia2(indxp + 1) = CheckedListBox21.Items(indxl)
            varia2(indxp + 2) = CheckedListBox21.GetItemChecked(indxl)

        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt4dw2", varia2)
        End Using

    End Sub

    ''' <summary>
    ''' Same two-part layout as saveopt3, reading CheckedListBox13 and CheckedListBox22 and writing
    ''' Opt5sf and Opt5sf2.
    ''' </summary>
    Private Sub saveopt5()
        Dim indxl As Int16
        Dim indxp As Int16
        Dim varia(0 To CheckedListBox13.Items.Count * 3 - 1) As String

        Dim varia2(0 To CheckedListBox22.Items.Count * 3 - 1) As String
        For indxl = 0 To CheckedListBox13.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia(indxp) = CheckedListBox13.Items(indxl)
            varia(indxp + 1) = CStr(RecupIdHdd(CheckedListBox13.Items(indxl) & "\"))
            varia(indxp + 2) = CheckedListBox13.GetItemChecked(indxl)
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt5sf", varia)
        End Using

        For indxl = 0 To CheckedListBox22.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia2(indxp) = Mid(CheckedListBox22.Items(indxl), 1, 2)
            varia2(indxp + 1) = CheckedListBox22.Items(indxl)
            varia2(indxp + 2) = CheckedListBox22.GetItemChecked(indxl)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt5sf2", varia2)
        End Using


    End Sub

    ''' <summary>
    ''' Same two-part layout as saveopt3, reading CheckedListBox14 and CheckedListBox23 and writing
    ''' Opt6dw and Opt6dw2.
    ''' </summary>
    Private Sub saveopt6()
        Dim i As Int16
        Dim indxl As Int16
        Dim indxp As Int16
        Dim varia(0 To CheckedListBox14.Items.Count * 3 - 1) As String
        Dim varia2(0 To CheckedListBox23.Items.Count * 3 - 1) As String

        For indxl = 0 To CheckedListBox14.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia(indxp) = CheckedListBox14.Items(indxl)
            varia(indxp + 1) = CStr(RecupIdHdd(CheckedListBox14.Items(indxl) & "\"))
            varia(indxp + 2) = CheckedListBox14.GetItemChecked(indxl)
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt6dw", varia)
        End Using

        For indxl = 0 To CheckedListBox23.Items.Count - 1
            indxp = CShort(indxl * 3)
            varia2(indxp) = Mid(CheckedListBox23.Items(indxl), 1, 2)
            varia2(indxp + 1) = CheckedListBox23.Items(indxl)
            varia2(indxp + 2) = CheckedListBox23.GetItemChecked(indxl)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt6dw2", varia2)
        End Using

    End Sub

    ''' <summary>
    ''' Copies the item texts of ListBox3 one-to-one into Opt7, keeping their order, with one slot
    ''' per item.
    ''' </summary>
    Private Sub saveopt7()
        Dim i As Int16
        Dim varia(0 To ListBox3.Items.Count - 1) As String

        For i = 0 To ListBox3.Items.Count - 1
            varia(i) = ListBox3.Items(i)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt7", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Copies the item texts of ListBox2 one-to-one into Opt8, in order.
    ''' </summary>
    Private Sub saveopt8()
        Dim i As Int16
        Dim varia(0 To ListBox2.Items.Count - 1) As String

        For i = 0 To ListBox2.Items.Count - 1
            varia(i) = ListBox2.Items(i)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt8", varia)
        End Using


    End Sub

    ''' <summary>
    ''' Copies the item texts of ListBox1 one-to-one into Opt9, in order.
    ''' </summary>
    Private Sub saveopt9()
        Dim i As Int16
        Dim varia(0 To ListBox1.Items.Count - 1) As String

        For i = 0 To ListBox1.Items.Count - 1
            varia(i) = ListBox1.Items(i)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt9", varia)
        End Using


    End Sub

    ''' <summary>
    ''' Copies the item texts of ListBox6 one-to-one into Opt10, in order.
    ''' </summary>
    Private Sub saveopt10()
        Dim i As Int16
        Dim varia(0 To ListBox6.Items.Count - 1) As String

        For i = 0 To ListBox6.Items.Count - 1
            varia(i) = ListBox6.Items(i)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt10", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Serialises each ListView1 row into five slots. Sub-item columns 1 and 3 are stored as codes
    ''' rather than as their displayed text.
    ''' </summary>
    Private Sub saveopt11()
        Dim indxl As Int16
        ' indxp is an Integer advanced by 5 per row, so row 3 starts at slot 15. Unlike the CShort
        ' product in the earlier routines, it needs no conversion.
        Dim indxp As Integer
        Dim varia(0 To ListView1.Items.Count * 5 - 1) As String

        indxp = 0
        For indxl = 0 To ListView1.Items.Count - 1
            varia(indxp) = ListView1.Items.Item(indxl).Text
            ' Column 1 becomes "x1" when it equals the lng(243) text and "x2" for any other text.
            If ListView1.Items.Item(indxl).SubItems(1).Text = lng(243) Then
                varia(indxp + 1) = "x1"
            Else
                varia(indxp + 1) = "x2"
            End If
            varia(indxp + 2) = ListView1.Items.Item(indxl).SubItems(2).Text
            ' Column 3 is coded the same way against lng(176), so its slot is also only ever "x1"
            ' or "x2".
            If ListView1.Items.Item(indxl).SubItems(3).Text = lng(176) Then
                varia(indxp + 3) = "x1"
            Else
                varia(indxp + 3) = "x2"
            End If
            ' The fifth slot holds the row's check state as "True" or "False". The routines for
            ' ListView19 to ListView21 have no such slot.
            varia(indxp + 4) = ListView1.Items.Item(indxl).Checked
            indxp = indxp + 5
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt11", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Same coding as saveopt11 for ListView19, but with four slots per row and no check state, so
    ''' row 2 starts at slot 8.
    ''' </summary>
    Private Sub saveopt12()
        Dim indxl As Int16
        Dim indxp As Integer
        Dim varia(0 To ListView19.Items.Count * 4 - 1) As String

        indxp = 0
        For indxl = 0 To ListView19.Items.Count - 1
            varia(indxp) = ListView19.Items.Item(indxl).Text
            If ListView19.Items.Item(indxl).SubItems(1).Text = lng(243) Then
                varia(indxp + 1) = "x1"
            Else
                varia(indxp + 1) = "x2"
            End If

            varia(indxp + 2) = ListView19.Items.Item(indxl).SubItems(2).Text
            If ListView19.Items.Item(indxl).SubItems(3).Text = lng(176) Then
                varia(indxp + 3) = "x1"
            Else
                varia(indxp + 3) = "x2"
            End If

            indxp = indxp + 4
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt12", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Four-slot row layout as in saveopt12, applied to ListView20 and written to Opt13.
    ''' </summary>
    Private Sub saveopt13()
        Dim indxl As Int16
        Dim indxp As Integer
        Dim varia(0 To ListView20.Items.Count * 4 - 1) As String

        indxp = 0
        For indxl = 0 To ListView20.Items.Count - 1
            varia(indxp) = ListView20.Items.Item(indxl).Text
            If ListView20.Items.Item(indxl).SubItems(1).Text = lng(243) Then
                varia(indxp + 1) = "x1"
            Else
                varia(indxp + 1) = "x2"
            End If
            varia(indxp + 2) = ListView20.Items.Item(indxl).SubItems(2).Text
            If ListView20.Items.Item(indxl).SubItems(3).Text = lng(176) Then
                varia(indxp + 3) = "x1"
            Else
                varia(indxp + 3) = "x2"
            End If
            indxp = indxp + 4
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt13", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Four-slot row layout as in saveopt12, applied to ListView21 and written to Opt14.
    ''' </summary>
    Private Sub saveopt14()
        Dim indxl As Int16
        Dim indxp As Integer
        Dim varia(0 To ListView21.Items.Count * 4 - 1) As String

        indxp = 0
        For indxl = 0 To ListView21.Items.Count - 1
            varia(indxp) = ListView21.Items.Item(indxl).Text
            If ListView21.Items.Item(indxl).SubItems(1).Text = lng(243) Then
                varia(indxp + 1) = "x1"
            Else
                varia(indxp + 1) = "x2"
            End If

            varia(indxp + 2) = ListView21.Items.Item(indxl).SubItems(2).Text
            If ListView21.Items.Item(indxl).SubItems(3).Text = lng(176) Then
                varia(indxp + 3) = "x1"
            Else
                varia(indxp + 3) = "x2"
            End If
            indxp = indxp + 4
        Next
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt14", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Builds a fixed 20-slot value. Each of four checked lists contributes the states of its first
    ''' five items, in blocks of five.
    ''' </summary>
    Private Sub saveopt16()
        Dim indx As Int16
        Dim varia(0 To 19) As String

        ' GetItemChecked throws for an index past the end, so each of these lists must hold at
        ' least five items.
        For indx = 0 To 4
            varia(indx) = CheckedListBox2.GetItemChecked(indx)
        Next
        For indx = 0 To 4
            ' CheckedListBox3 fills slots 5 to 9. For example, its item 2 goes to slot 7.
            varia(indx + 5) = CheckedListBox3.GetItemChecked(indx)
        Next
        For indx = 0 To 4
            varia(indx + 10) = CheckedListBox5.GetItemChecked(indx)
        Next
        For indx = 0 To 4
            varia(indx + 15) = CheckedListBox6.GetItemChecked(indx)
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt16", varia)
        End Using


    End Sub

    ''' <summary>
    ''' Writes the racins array to Opt17 after marking its empty entries.
    ''' </summary>
    Private Sub saveopt17()
        Dim i As Int16
        Dim varia(0 To 26) As String
        ' This assignment replaces the 27-slot array declared above with a reference to racins
        ' itself. Arrays are reference types, so the "-" markers below are written into racins
        ' too, and the stored length is racins' length.
        varia = racins
        For i = 0 To varia.Length - 1
            ' An entry that is "" or Nothing compares equal to "" in VB and becomes "-".
            If varia(i) = "" Then varia(i) = "-"
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt17", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Same as saveopt17 for racdow into Opt18. racdow itself receives the "-" markers.
    ''' </summary>
    Private Sub saveopt18()
        Dim i As Int16
        Dim varia(0 To 26) As String
        varia = racdow
        For i = 0 To varia.Length - 1
            If varia(i) = "" Then varia(i) = "-"
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt18", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Same as saveopt17 for racsur into Opt19. racsur itself receives the "-" markers.
    ''' </summary>
    Private Sub saveopt19()
        Dim i As Int16
        Dim varia(0 To 26) As String
        varia = racsur
        For i = 0 To varia.Length - 1
            If varia(i) = "" Then varia(i) = "-"
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt19", varia)
        End Using


    End Sub
    ''' <summary>
    ''' Same as saveopt17 for racdw into Opt20. racdw itself receives the "-" markers.
    ''' </summary>
    Private Sub saveopt20()
        Dim i As Int16
        Dim varia(0 To 26) As String
        varia = racdw
        For i = 0 To varia.Length - 1
            If varia(i) = "" Then varia(i) = "-"
        Next

        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            optKey.SetValue("Opt20", varia)
        End Using


    End Sub

    ''' <summary>
    ''' Applies Opt1 by fixed position. Slot 0 and slot 32 are combo indexes, and slots 1 to 31 and
    ''' slot 33 are check states.
    ''' </summary>
    Private Sub loadopt()
        Dim rsvd(0 To 33) As Object
        Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
            ' GetValue returns the stored array, replacing the 34-slot array declared above. If
            ' Opt1 is absent, rsvd is Nothing and the first index below throws to the caller,
            ' since this routine has no Try.
            rsvd = optKey.GetValue("Opt1")
        End Using
        ' Stored strings are converted on assignment. "3" becomes index 3, and "True" or "False"
        ' become Booleans for the check boxes.
        ComboBox2.SelectedIndex = rsvd(0)
        CheckBox1.Checked = rsvd(1)
        CheckBox15.Checked = rsvd(2)
        CheckBox10.Checked = rsvd(3)
        CheckBox6.Checked = rsvd(4)
        CheckBox14.Checked = rsvd(5)
        CheckBox40.Checked = rsvd(6)
        CheckBox9.Checked = rsvd(7)
        CheckBox5.Checked = rsvd(8)
        CheckBox13.Checked = rsvd(9)
        CheckBox39.Checked = rsvd(10)
        CheckBox8.Checked = rsvd(11)
        CheckBox4.Checked = rsvd(12)
        CheckBox12.Checked = rsvd(13)
        CheckBox38.Checked = rsvd(14)
        CheckBox7.Checked = rsvd(15)
        CheckBox3.Checked = rsvd(16)
        CheckBox11.Checked = rsvd(17)
        CheckBox37.Checked = rsvd(18)
        CheckBox19.Checked = rsvd(19)
        CheckBox18.Checked = rsvd(20)
        CheckBox17.Checked = rsvd(21)
        CheckBox36.Checked = rsvd(22)
        CheckBox23.Checked = rsvd(23)
        CheckBox22.Checked = rsvd(24)
        CheckBox21.Checked = rsvd(25)
        CheckBox35.Checked = rsvd(26)
        CheckBox2.Checked = rsvd(27)
        CheckBox25.Checked = rsvd(28)
        CheckBox28.Checked = rsvd(29)
        CheckBox31.Checked = rsvd(30)
        CheckBox34.Checked = rsvd(31)
        ComboBox1.SelectedIndex = rsvd(32)
        CheckBox20.Checked = rsvd(33)

    End Sub

    ''' <summary>
    ''' Applies Opt2 to six checked lists. On any exception it sets load2 to True and calls
    ''' paramdef2 instead of leaving the error to the caller.
    ''' </summary>
    Private Sub loadopt2()
        Dim i As Int16
        Dim rsvd(0 To 22) As Object
        Try


            Using optKey As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\VeldeVia\HD Observer")
                ' The value needs at least 23 entries. A missing value or a shorter array raises
                ' an exception, which the Catch below handles.
                rsvd = optKey.GetValue("Opt2")
            End Using
            For i = 0 To 3
                ' Five lists take four states each, from consecutive blocks starting at 0, 4, 8,
                ' 12 and 16. For example, rsvd(9) sets item 1 of CheckedListBox15.
                CheckedListBox27.SetItemChecked(i, rsvd(i))
            Next
            For i = 0 To 3
                CheckedListBox24.SetItemChecked(i, rsvd(i + 4))
            Next
            For i = 0 To 3
                CheckedListBox15.SetItemChecked(i, rsvd(i + 8))
            Next
            For i = 0 To 3
                CheckedListBox28.SetItemChecked(i, rsvd(i + 12))
            Next
            For i = 0 To 3
                CheckedListBox29.SetItemChecked(i, rsvd(i + 16))
            Next
            For i = 0 To 2
                ' The last list takes only three states, from slots 20 to 22.
                CheckedListBox30.SetItemChecked(i, rsvd(i + 20))
            Next
            ' load2 is False only when every item above was set. Lists already updated before a
            ' failure keep their new states.
            load2 = False
        Catch ex As Exception
            load2 = True
            ' paramdef2 runs after load2 has been set to True, so its code sees the flag.
            paramdef2()

        End Try


    End Sub
End Class
