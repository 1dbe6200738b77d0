' Compares two line-based registry snapshot files, prov1.dat (the reference) and prov2.dat, inside
' each category folder under imginst\reg, and writes the differences to a file named from
' nominstall3 with an extension chosen by quoi. comparregdat first saves one checkbox state in the
' gen folder. It then runs three passes for each of five categories: new "k"/"v" lines, changed or
' new "d" lines, and changed multi-line "data" blocks. Every pass polls the mouse position so the
' user can cancel, and updates Label2 and ProgressBar1 from counters kept across categories. The
' remaining handlers keep at least one of four option checkboxes checked, toggle tooltips, drive
' tab navigation from menu items, and show message-table errors.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' CheckBox25, 28, 31 and 34 guard one another so that at least one stays checked: unchecking
    ''' the last checked box sets it back to True, which raises CheckedChanged again with Checked
    ''' True.
    ''' </summary>
    Private Sub CheckBox25_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox25.CheckedChanged
        If CheckBox25.Checked = False Then
            If CheckBox28.Checked = False And CheckBox31.Checked = False And CheckBox34.Checked = False Then
                CheckBox25.Checked = True
            End If
        End If
    End Sub
    Private Sub CheckBox28_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox28.CheckedChanged
        If CheckBox28.Checked = False Then
            If CheckBox25.Checked = False And CheckBox31.Checked = False And CheckBox34.Checked = False Then
                CheckBox28.Checked = True
            End If
        End If
    End Sub
    Private Sub CheckBox31_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox31.CheckedChanged
        If CheckBox31.Checked = False Then
            If CheckBox25.Checked = False And CheckBox28.Checked = False And CheckBox34.Checked = False Then
                CheckBox31.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' CheckBox34 also controls CheckedListBox15, Button115 and Button116. When it re-checks
    ''' itself, the re-raised event takes the Else branch and re-enables them.
    ''' </summary>
    Private Sub CheckBox34_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox34.CheckedChanged
        If CheckBox34.Checked = False Then
            If CheckBox25.Checked = False And CheckBox28.Checked = False And CheckBox31.Checked = False Then
                CheckBox34.Checked = True
            Else
                ' These controls are disabled only when CheckBox34 is really left unchecked,
                ' because another of the four boxes is still checked.
                CheckedListBox15.Enabled = False
                Button115.Enabled = False
                Button116.Enabled = False
            End If
        Else
            CheckedListBox15.Enabled = True
            Button115.Enabled = True
            Button116.Enabled = True
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ' flag mirrors the tooltip state, so other code can test it without reading ToolTip1.
            ToolTip1.Active = True : flag = True
        Else
            ToolTip1.Active = False : flag = False
        End If
    End Sub
    ''' <summary>
    ''' Needs quoi set to 1-4 and nominstall3 set before it runs; a missing snapshot file ends it
    ''' early through compmq3.
    ''' </summary>
    Private Sub comparregdat()
        Dim iext As String
        If quoi = 1 Then
            iext = ".dat1"
        End If
        If quoi = 2 Then
            iext = ".dat2"
        End If
        If quoi = 3 Then
            iext = ".dat3"
        End If
        If quoi = 4 Then
            iext = ".dat4"
        End If
        Label1.Text = lng(169)
        Label1.Update()
        Dim Line As Int32
        Dim compteur As Int32
        Dim lala As Integer
        Dim source As String = Application.StartupPath
        Dim character As String
        Dim lettr As String
        Dim car As Char
        Dim car0 As Char
        Dim positionep As Int32
        Dim lettreantecedente As Char
        Dim lettrecourante As Char
        Dim catg As String
        Dim save As String
        Dim i202 As Integer
        Dim nbl0 As Integer
        Dim nbl1 As Integer
        Dim indx As Integer
        ' Splits the startup path at its first colon. For "C:\App\Bin", positionep is 2, lettr
        ' becomes "C:\" and save becomes "App\Bin". The later paths are built from these two
        ' parts.
        For Each character In source
            positionep = positionep + 1 'Compte la position de character lors du parcours.
            If character = ":" Then
                lettr = Mid(source, 1, positionep) & "\"
                save = Mid(source, positionep + 2, Len(source) - positionep)
                Exit For
            End If
        Next
        catg = "gen"
        ' dinfo.FullName ("C:\") joined with save rebuilds the startup path, so the gen file lands
        ' in StartupPath\imginst\reg\gen. It holds only the True/False text of the checkbox
        ' matching quoi.
        Dim dinfo As New DirectoryInfo(lettr)
        dinfo.CreateSubdirectory(save & "\imginst\reg\" & catg)
        Dim fi As New FileInfo(dinfo.FullName & save & "\imginst\reg\" & catg & "\" & nominstall3 & iext)
        Dim sw As StreamWriter = fi.CreateText()
        If quoi = 1 Then
            sw.Write(CheckBox9.Checked)
        End If
        If quoi = 2 Then
            sw.Write(CheckBox5.Checked)
        End If
        If quoi = 3 Then
            sw.Write(CheckBox13.Checked)
        End If
        If quoi = 4 Then
            sw.Write(CheckBox39.Checked)
        End If
        sw.Close()
        Dim jeff As Byte
        ' Each value of jeff selects one category folder. The output file for that category is
        ' created, and so emptied, before the snapshots are checked.
        For jeff = 0 To 4
septr:
            Select Case jeff
                Case 0
                    catg = "cla"
                Case 1
                    catg = "cus"
                Case 2
                    catg = "lma"
                Case 3
                    catg = "use"
                Case 4
                    catg = "ccf"
            End Select
            Dim dinfo1 As New DirectoryInfo(lettr)
            dinfo1.CreateSubdirectory(save & "\imginst\reg\" & catg)
            Dim fi0 As New FileInfo(dinfo1.FullName & save & "\imginst\reg\" & catg & "\" & nominstall3 & iext)
            Dim fi100 As System.IO.StreamWriter = fi0.CreateText()
            ' start is reset for every category, so the timing taken after the loop only covers
            ' the latest one.
            start = DateAndTime.Timer
            nominstall2 = "prov2.dat"
            nominstall = "prov1.dat"
            ' prov1.dat is the reference snapshot whose lines are printed after "kBefor";
            ' prov2.dat is the snapshot being checked, and its lines appear after "kAfter",
            ' "Newdat" or alone.
            Dim fi0name As String = Application.StartupPath & "\imginst\reg\" & catg & "\" & nominstall
            Dim fi100name As String = Application.StartupPath & "\imginst\reg\" & catg & "\" & nominstall2
            Dim fi0info As New System.IO.FileInfo(fi0name)
            Dim fi100info As New System.IO.FileInfo(fi100name)
            ' If either snapshot is missing, the whole method stops after the message. Categories
            ' not yet reached get no output file.
            If fi0info.Exists = False Or fi100info.Exists = False Then
                fi100.Close()
                compmq3()
                Exit Sub
            End If
            ' When both files are empty, the category is skipped: jeff is raised by hand and GoTo
            ' reruns the body without passing Next. For example, if category 2 is empty, category
            ' 3 runs in the same pass and Next then moves on to 4. If category 4 is empty, the
            ' loop ends.
            If fi0info.Length = 0 And fi100info.Length = 0 Then
                fi100.Close()
                jeff = jeff + 1
                If jeff < 5 Then
                    GoTo septr
                End If
                Exit For
            End If
            Dim lg As String
            Dim lg0 As String
            Dim lg00 As String
            Dim outstream0 As New System.IO.StreamReader(fi0name)
            Dim outstream100 As New System.IO.StreamReader(fi100name)
            Dim outstream00 As New System.IO.StreamReader(fi0name)
            ' Counts prov2 lines up to and including "Tend////". Both files must contain that
            ' marker, because at end of file ReadLine returns Nothing, which never equals the
            ' marker. Line and compteur are not reset, so the bar maximum grows with each
            ' category.
            Do 'calcul longueurmaxi
                lg0 = outstream100.ReadLine()
                Line = Line + 1
            Loop Until lg0 = "Tend////"

            outstream100.Close()
            outstream100 = New System.IO.StreamReader(fi100name)
            ProgressBar1.Maximum = Line * 2
            Dim passe As Boolean = False
            ' First pass: each "k" or "v" line of prov2 that has no identical line in prov1 is
            ' copied to the output unchanged.
            Do
                Do
                    lg = outstream100.ReadLine()
                    ' Assigning a String to a Char keeps only its first character, which is the
                    ' line type tested below.
                    car = lg
                Loop Until car = "k" Or car = "v" Or lg = "Tend////"
                If lg = "Tend////" Then
                    Exit Do
                End If
                ' lettrecourante is the lower-cased first character of the second
                ' backslash-separated field; for "kx\Alpha\B" it is "a".
                If lg.Split("\").GetUpperBound(0) > 0 Then
                    lettrecourante = (lg.Split("\")(1)).ToLower
                End If
                Do
                    Do
                        lg0 = outstream0.ReadLine()
                        car0 = lg0
                    Loop Until car0 = "k" Or car0 = "v" Or lg0 = "Tend////"
                    If car0 = "k" Or car0 = "v" Or lg0 = "Tend////" Then
                        If lg0.Split("\").GetUpperBound(0) > 0 Then
                            lettreantecedente = (lg0.Split("\")(1)).ToLower
                        End If
                        ' prov1 must be sorted by that same letter. As soon as prov1's letter
                        ' passes the current one, or its marker is reached, the line counts as
                        ' absent. Example: current "c" (99) against prov1 at "d" (100) writes the
                        ' line. prov1 is then reopened so the next search starts at its top.
                        If Asc(lettreantecedente) > Asc(lettrecourante) Or lg0 = "Tend////" Then

                            fi100.Write(lg & vbCr)
                            passe = True
                            outstream0.Close()
                            outstream0 = New System.IO.StreamReader(fi0name)
                            Exit Do
                        End If
                    End If
                    ' On an exact match prov1 is not reopened, so the next search resumes just
                    ' after the matched line. This relies on both files listing entries in the
                    ' same order.
                    If lg0 = lg Then
                        Exit Do
                    End If
                Loop Until lg0 = "Tend////"
                ' Label2 and the bar refresh only once compteur has moved more than 1000 past the
                ' last refresh, which keeps the repainting cheap.
                If compteur > lala + 1000 Then
                    Label2.Text = compteur
                    Label2.Update()
                    lala = compteur
                    ProgressBar1.Value = compteur
                    ProgressBar1.Update()
                End If
                compteur = compteur + 1
                ' Cancellation is polled on every line. If the pointer lies 21-139 pixels right of
                ' and 464-515 pixels below the form's top-left corner, annuler is called. A Yes in
                ' responseannuler runs inibas, closes the streams and leaves.
                If Control.MousePosition.X - Me.Left > 20 And Control.MousePosition.X - Me.Left < 140 And Control.MousePosition.Y - Me.Top > 463 And Control.MousePosition.Y - Me.Top < 516 Then
                    annuler()
                    If responseannuler = MsgBoxResult.Yes Then
                        inibas()
                        fi100.Close()
                        outstream0.Close()
                        outstream100.Close()
                        outstream00.Close()
                        Exit Sub
                    End If
                End If
            Loop Until lg = "Tend////"
            outstream0.Close()
            outstream100.Close()
            outstream00.Close()
            outstream0 = New System.IO.StreamReader(fi0name)
            outstream100 = New System.IO.StreamReader(fi100name)
            Dim desort As Boolean = False
            ' Second pass: "d" lines of prov2 are looked up in prov1. Here an exact match is
            ' tested before the letter check.
            Do
                Do
                    lg = outstream100.ReadLine()
                    car = lg
                Loop Until car = "d" Or lg = "Tend////"
                If lg = "Tend////" Then
                    Exit Do
                End If
                If lg.Split("\").GetUpperBound(0) > 0 Then
                    lettrecourante = (lg.Split("\")(1)).ToLower
                End If
                Do
                    Do
                        lg0 = outstream0.ReadLine()
                        car0 = lg0
                    Loop Until car0 = "d" Or lg0 = "Tend////"
                    If lg0 = lg Then
                        Exit Do
                    End If
                    If car0 = "d" Or lg0 = "Tend////" Then
                        If lg0.Split("\").GetUpperBound(0) > 0 Then
                            lettreantecedente = (lg0.Split("\")(1)).ToLower
                        End If
                        If Asc(lettreantecedente) > Asc(lettrecourante) Or lg0 = "Tend////" Then
                            desort = False
                            ' A space in column 4 marks a line whose key part ends at "\>". For
                            ' "dxy a\b\>c", InStr finds position 8 and antecedent is "dxy a\b\".
                            ' prov1 is then scanned from the start for a line with that prefix.
                            If Mid(lg, 4, 1) = " " Then
                                Dim antecedent As String
                                antecedent = Mid(lg, 1, InStr(lg, "\>", CompareMethod.Text))
                                outstream00 = New System.IO.StreamReader(fi0name)
                                Do
                                    lg00 = outstream00.ReadLine()
                                    ' A line in prov1 with the same prefix means the value
                                    ' changed, so the old and new lines are written as a
                                    ' kBefor/kAfter pair. Reaching the marker without such a line
                                    ' writes the line as Newdat.
                                    If Mid(lg00, 1, Len(antecedent)) = antecedent Then
                                        Dim ssili As String
                                        ssili = Mid(lg, InStr(lg, "\>", CompareMethod.Text))
                                        fi100.Write("kBefor : " & lg00 & vbCr)
                                        fi100.Write("kAfter : " & lg & vbCr)
                                        desort = True
                                        passe = True
                                        outstream00.Close()
                                        Exit Do
                                    End If
                                    If lg00 = "Tend////" Then
                                        fi100.Write("Newdat : " & lg & vbCr)
                                    End If
                                Loop Until lg00 = "Tend////"
                                outstream00.Close()
                            End If
                            ' An "a" in column 4 together with a closing "]}" marks a single-line
                            ' bracketed value. Its key part runs through the "{" of "{[" and is
                            ' handled like the case above.
                            If Mid(lg, 4, 1) = "a" And Mid(lg, Len(lg) - 1, 2) = "]}" Then
                                Dim antecedent As String
                                antecedent = Mid(lg, 1, InStr(lg, "{[", CompareMethod.Text))
                                outstream00 = New System.IO.StreamReader(fi0name)
                                Do
                                    lg00 = outstream00.ReadLine()
                                    If Mid(lg00, 1, Len(antecedent)) = antecedent Then
                                        Dim ssili As String
                                        ssili = Mid(lg, InStr(lg, "{[", CompareMethod.Text))
                                        fi100.Write("kBefor : " & lg00 & vbCr)
                                        fi100.Write("kAfter : " & lg & vbCr)
                                        desort = True
                                        passe = True
                                        outstream00.Close()
                                        Exit Do
                                    End If
                                    If lg00 = "Tend////" Then
                                        fi100.Write("Newdat : " & lg & vbCr)
                                    End If
                                Loop Until lg00 = "Tend////"
                                outstream00.Close()
                            End If
                            ' passe is set here even when neither line form matched, so the end
                            ' marker is still written for this category.
                            passe = True
                            outstream0.Close()
                            outstream0 = New System.IO.StreamReader(fi0name)
                            Exit Do
                        End If
                    End If
                Loop Until lg0 = "Tend////"
                If compteur > lala + 1000 Then
                    Label2.Text = compteur
                    Label2.Update()
                    lala = compteur
                    ProgressBar1.Value = compteur
                    ProgressBar1.Update()
                End If
                compteur = compteur + 1
                If Control.MousePosition.X - Me.Left > 20 And Control.MousePosition.X - Me.Left < 140 And Control.MousePosition.Y - Me.Top > 463 And Control.MousePosition.Y - Me.Top < 516 Then
                    annuler()
                    If responseannuler = MsgBoxResult.Yes Then
                        inibas()
                        fi100.Close()
                        outstream0.Close()
                        outstream100.Close()
                        Exit Sub
                    End If
                End If
            Loop Until lg = "Tend////"

            outstream0.Close()
            outstream100.Close()
            ' Third pass: outstream00 on prov1 is opened once and never rewound between blocks.
            ' Each block search resumes where the previous one stopped, so blocks must appear in
            ' the same order in both files.
            outstream100 = New System.IO.StreamReader(fi100name)
            outstream00 = New System.IO.StreamReader(fi0name)
            Do
                lg0 = outstream100.ReadLine()
                If Len(lg0) > 1 Then
                    ' A "data" line that does not end with "]}" opens a block that continues on
                    ' the following lines.
                    If Mid(lg0, 1, 4) = "data" And Mid(lg0, Len(lg0) - 1, 2) <> "]}" Then 'cas avec antécédent et mecsfx multilignes
                        i202 = i202 + 1 'Nombre d'antécédents multilignes traités
                        Dim c0 As New ArrayList 'Contenuti mecsfx antécedent 0
                        nbl0 = 1
                        c0.Add(lg0)
                        ' Collects the block's non-empty lines up to the one ending in "]}". If
                        ' the marker comes first, it is added too, since it is not empty.
                        Do
                            lg0 = outstream100.ReadLine()
                            If lg0 <> "" Then
                                c0.Add(lg0)
                            End If
                            If Len(lg0) > 1 AndAlso Mid(lg0, Len(lg0) - 1, 2) = "]}" Then 'repectif fin de mecsfx
                                Exit Do
                            End If
                            nbl0 = nbl0 + 1
                            If lg0 = "Tend////" Then
                                Exit Do
                            End If
                        Loop
                        Dim caract As Char, c0s, antecedent0 As String
                        c0s = ""
                        antecedent0 = ""
                        ' antecedent0 keeps c0(0) up to and including its last backslash: "data
                        ' a\b\c" gives "data a\b\".
                        For Each caract In c0(0)
                            If caract = "\" Then
                                antecedent0 = antecedent0 & c0s & "\"
                                c0s = ""
                            Else
                                c0s = c0s & caract
                            End If
                        Next
                        Dim c1 As New ArrayList 'Contenuti mecsfx nouveaudat antécedent 1
                        nbl1 = 1
                        ' Looks for the matching block in prov1. Reaching the marker or end of
                        ' file (Nothing) leaves c1 empty.
                        Do
                            lg00 = outstream00.ReadLine()
                            If Mid(lg00, 1, 4) = "data" And Mid(lg00, 1, Len(antecedent0)) = antecedent0 Then
                                c1.Add(lg00)
                                Do
                                    lg00 = outstream00.ReadLine()
                                    If lg00 <> "" Then
                                        c1.Add(lg00)
                                    End If
                                    If Len(lg00) > 1 AndAlso Mid(lg00, Len(lg00) - 1, 2) = "]}" Then 'respectif fin de mecsfx 
                                        Exit Do
                                    End If
                                    nbl1 = nbl1 + 1
                                    If lg00 = "Tend////" Then
                                        Exit Do
                                    End If
                                Loop
                                Exit Do
                            End If
                            If lg00 = "Tend////" Or lg00 Is Nothing Then
                                Exit Do
                            End If
                        Loop
                        desort = False
                        ' Blocks differ when their line counts or any of their lines differ. Differences
                        ' are written as the old block after "Befor" and the new one after
                        ' "After".
                        For indx = 0 To Math.Min(c1.Count, c0.Count) - 1
                            If c1(indx) <> c0(indx) Then
                                desort = True
                            End If
                        Next
                        ' An empty c1, meaning the block was not found in prov1, reports nothing.
                        ' Example: c0 has 3 lines and c1 has 2 with the same first two lines, so
                        ' only the count check sets desort.
                        If c1.Count > 0 And c1.Count <> c0.Count Then desort = True
                        If desort = True Then
                            passe = True
                            Dim lgT0 As String
                            fi100.Write("Befor" & vbCr)
                            For Each lgT0 In c1
                                fi100.Write(lgT0 & vbCr)
                            Next
                            fi100.Write("After" & vbCr)
                            For Each lgT0 In c0
                                fi100.Write(lgT0 & vbCr)
                            Next
                        End If
                        desort = False
                    End If
                End If
                If Control.MousePosition.X - Me.Left > 20 And Control.MousePosition.X - Me.Left < 140 And Control.MousePosition.Y - Me.Top > 463 And Control.MousePosition.Y - Me.Top < 516 Then
                    annuler()
                    If responseannuler = MsgBoxResult.Yes Then
                        inibas()
                        fi100.Close()
                        outstream0.Close()
                        outstream100.Close()
                        outstream00.Close()
                        Exit Sub
                    End If
                End If
                ' This pass refreshes progress at a coarser step of 5000 and labels it with
                ' lng(170).
                If compteur > lala + 5000 Then
                    Label2.Text = lng(170) + " : " & compteur
                    lala = compteur
                    ProgressBar1.Value = compteur
                    ProgressBar1.Update()
                End If
                compteur = compteur + 1
                If lg0 = "Tend////" Then
                    Exit Do
                End If
            Loop
            outstream0.Close()
            outstream100.Close()
            outstream00.Close()
            ' The marker is written only when something was reported, so a category with no
            ' differences leaves an empty output file.
            If passe = True Then
                fi100.Write("Tend////")
            End If
            fi100.Close()
        Next
        ' DateAndTime.Timer gives seconds since midnight, so this difference is in seconds,
        ' measured from the most recent start value.
        finish = DateAndTime.Timer
        Dim microsecondes As Object
        microsecondes = finish - start
    End Sub
    ''' <summary>
    ''' The loop has no exit condition of its own. It ends only through the mouse-position cancel
    ''' check followed by a Yes answer.
    ''' </summary>
    Private Sub atl()
        Dim j As Integer
        Dim compteur As Integer, e As Integer
        Dim p As Boolean = False
        j = 0
        Dim lala As Integer
        Do
            p = False
            ' p is True when tested, so every pass takes the first branch: e goes back to 0 and j
            ' counts the passes.
            p = True
            e = e + 1
            If p = True Then 'si saut de page
                e = 0
                j = j + 1
            Else
                p = False
            End If
            If compteur > lala + 100 Then
                Label2.Text = lng(170) & " : " & compteur
                lala = compteur
            End If
            ' Unlike comparregdat, the bar value is set on every pass, while the label changes
            ' only every 100 steps.
            ProgressBar1.Value = compteur
            compteur = compteur + 1
            If Control.MousePosition.X - Me.Left > 20 And Control.MousePosition.X - Me.Left < 140 And Control.MousePosition.Y - Me.Top > 463 And Control.MousePosition.Y - Me.Top < 516 Then
                annuler()
                If responseannuler = MsgBoxResult.Yes Then
                    inibas()
                    Exit Sub
                End If
            End If
        Loop
    End Sub
    ''' <summary>
    ''' Runs the comparison with whatever quoi currently holds; quoi picks both the output extension
    ''' and which checkbox state is saved.
    ''' </summary>
    Private Sub Button15_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        comparregdat()
    End Sub
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        ' The menu item acts only when quoi is 0 or less. It then clicks Button2, switches
        ' TabControl3 to TabPage6 and clicks Button30, in that order.
        If quoi > 0 Then
        Else
            Button2.PerformClick()
            TabControl3.SelectedTab = TabPage6
            Button30.PerformClick()
        End If
    End Sub
    Private Sub MenuItem3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Same guard as MenuItem2, but it drives Button8, TabPage18 of TabControl6 and Button42.
        If quoi > 0 Then
        Else
            Button8.PerformClick()
            TabControl6.SelectedTab = TabPage18
            Button42.PerformClick()
        End If
    End Sub
    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        ' Button6's click handler runs before the tab is selected, so the chosen page is the last
        ' thing set.
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage20
    End Sub
    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage17
    End Sub
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Button6.PerformClick()
        TabControl5.SelectedTab = TabPage16
    End Sub
    ''' <summary>
    ''' Each of these shows two lines from the lng message table. lng(507) is the second line in all
    ''' four.
    ''' </summary>
    Private Sub errfat()
        MsgBox(lng(506) & vbCr & lng(507))
    End Sub
    Private Sub compmq()
        MsgBox(lng(508) & vbCr & lng(507))
        ' permno is set only after the modal message box has been closed.
        permno = True
    End Sub
    Private Sub compmq2()
        MsgBox(lng(508) & vbCr & lng(507))
        ' The form closes once the user dismisses the message.
        Me.Close()
    End Sub
    Private Sub compmq3()
        ' Shown by comparregdat when either snapshot file is missing for a category.
        MsgBox(lng(509) & vbCr & lng(507))
    End Sub
End Class
