' Watches folders picked in one of four checklists and logs the reported files into ListBox5, with
' a file count and a running size. surveiller reads the checklist that quoi selects and turns each
' item into a path: the item itself when checked, or its drive root when not. It points the
' watcher whose number equals the item's position at that path and attaches the shared Created,
' Deleted and Renamed handlers before starting it. logchange1 takes one file event and drops it
' when the path begins with an entry of the exclusion list paired with the same quoi. Otherwise it
' appends a line and refreshes three labels. compterfichiers counts the ListBox5 lines but leaves
' out the "s:" marker lines that logchange1 adds in modes 2 and 3.
Imports System.xml
Imports System.net
Imports System.threading
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports System.io.File
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Checked with = 0 at the start of surveiller. Compared late-bound as an Object, an unassigned
    ''' Nothing also counts as 0, so the log is cleared until some other value is stored here.
    ''' </summary>
    Dim firstone As Object

    ''' <summary>
    ''' Points watcher number a at the path for item a of the checklist selected by quoi, so watcher
    ''' numbers follow list positions rather than the count of folders found. Values 1 to 4 select
    ''' CheckedListBox20 to 23. With any other value iii stays 0 and nothing is set up.
    ''' </summary>
    Private Sub surveiller()

        ' The clear happens before any watcher is configured, so the log starts empty for the
        ' lines written after this call.
        If firstone = 0 Then ListBox5.Items.Clear()
        Dim iii, a, rep As Integer
        Select Case quoi
            Case 1
                iii = CheckedListBox20.Items.Count
            Case 2
                iii = CheckedListBox21.Items.Count
            Case 3
                iii = CheckedListBox22.Items.Count
            Case 4
                iii = CheckedListBox23.Items.Count
        End Select
        ' Rebuilt on each pass, either from the full item text or from the item's first two
        ' characters.
        Dim rep1 As String
        ' For an empty checklist iii - 1 is -1, so the body never runs and every watcher keeps its
        ' previous settings.
        For a = 0 To iii - 1
            Select Case quoi
                Case 1
                    ' A checked item is watched as the full path stored in the list.
                    If CheckedListBox20.GetItemCheckState(a) = CheckState.Checked Then
                        rep1 = CheckedListBox20.Items.Item(a)
                    Else
                        ' An unchecked item is reduced to its drive root. For the item
                        ' "D:\Work\Docs", Mid(...,1,2) gives "D:" and the result is "D:\", so the
                        ' whole drive is watched instead of the one folder.
                        rep1 = Mid(CheckedListBox20.Items.Item(a), 1, 2) & "\"
                    End If
                Case 2
                    If CheckedListBox21.GetItemCheckState(a) = CheckState.Checked Then
                        rep1 = CheckedListBox21.Items.Item(a)
                    Else
                        rep1 = Mid(CheckedListBox21.Items.Item(a), 1, 2) & "\"
                    End If
                Case 3
                    If CheckedListBox22.GetItemCheckState(a) = CheckState.Checked Then
                        rep1 = CheckedListBox22.Items.Item(a)
                    Else
                        rep1 = Mid(CheckedListBox22.Items.Item(a), 1, 2) & "\"
                    End If
                Case 4
                    If CheckedListBox23.GetItemCheckState(a) = CheckState.Checked Then
                        rep1 = CheckedListBox23.Items.Item(a)
                    Else
                        rep1 = Mid(CheckedListBox23.Items.Item(a), 1, 2) & "\"
                    End If
            End Select
            ' A folder that no longer exists is skipped, so the items after it are still watched.
            If Not IO.Directory.Exists(rep1) Then Continue For
            ' Each If below ties one list position to one fixed watcher: watchfolder for 0 and
            ' watchfolderN for N up to 25. An item at position 26 or later matches none of them
            ' and gets no watcher. When the existence check skips an item, the watcher for that
            ' position is left as it was.
            If a = 0 Then
                ' Path is set before EnableRaisingEvents because a watcher needs an existing
                ' directory before it can start.
                watchfolder.Path = rep1
                ' With subdirectories included, a drive root made from an unchecked item reports
                ' events from anywhere on that drive.
                watchfolder.IncludeSubdirectories = True
                ' This line assigns rather than Or-ing, which replaces whatever filter the watcher
                ' had. The result is exactly DirectoryName, FileName and Attributes, whatever an
                ' earlier run set.
                watchfolder.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.FileName

                ' Attributes only feeds the Changed event, which gets no handler here. Created,
                ' Deleted and Renamed depend on the two name filters.
                watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.Attributes
                ' Every watcher gets these same three handlers, so events from all watched folders
                ' reach the same methods. The source argument is the watcher that raised the
                ' event, and the event arguments carry the full path.
                AddHandler watchfolder.Created, AddressOf logchange2
                AddHandler watchfolder.Deleted, AddressOf logchange3
                AddHandler watchfolder.Renamed, AddressOf logrename
                ' Events are enabled last, after the path, filter and handlers are in place, so
                ' the watcher starts with its final settings.
                watchfolder.EnableRaisingEvents = True

            End If
            ' The blocks for positions 1 to 25 differ from the first only in the watcher they set.
            ' A change to the filter or the handlers has to be repeated in each of them to keep
            ' the watchers alike.
            If a = 1 Then
                watchfolder1.Path = rep1
                watchfolder1.IncludeSubdirectories = True
                watchfolder1.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder1.Created, AddressOf logchange2
                AddHandler watchfolder1.Deleted, AddressOf logchange3
                AddHandler watchfolder1.Renamed, AddressOf logrename
                watchfolder1.EnableRaisingEvents = True
            End If
            If a = 2 Then
                watchfolder2.Path = rep1
                watchfolder2.IncludeSubdirectories = True
                watchfolder2.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder2.Created, AddressOf logchange2
                AddHandler watchfolder2.Deleted, AddressOf logchange3
                AddHandler watchfolder2.Renamed, AddressOf logrename
                watchfolder2.EnableRaisingEvents = True
            End If
            If a = 3 Then
                watchfolder3.Path = rep1
                watchfolder3.IncludeSubdirectories = True
                watchfolder3.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder3.Created, AddressOf logchange2
                AddHandler watchfolder3.Deleted, AddressOf logchange3
                AddHandler watchfolder3.Renamed, AddressOf logrename
                watchfolder3.EnableRaisingEvents = True
            End If
            If a = 4 Then
                watchfolder4.Path = rep1
                watchfolder4.IncludeSubdirectories = True
                watchfolder4.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder4.Created, AddressOf logchange2
                AddHandler watchfolder4.Deleted, AddressOf logchange3
                AddHandler watchfolder4.Renamed, AddressOf logrename
                watchfolder4.EnableRaisingEvents = True
            End If
            If a = 5 Then
                watchfolder5.Path = rep1
                watchfolder5.IncludeSubdirectories = True
                watchfolder5.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder5.Created, AddressOf logchange2
                AddHandler watchfolder5.Deleted, AddressOf logchange3
                AddHandler watchfolder5.Renamed, AddressOf logrename
                watchfolder5.EnableRaisingEvents = True
            End If
            If a = 6 Then
                watchfolder6.Path = rep1
                watchfolder6.IncludeSubdirectories = True
                watchfolder6.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder6.Created, AddressOf logchange2
                AddHandler watchfolder6.Deleted, AddressOf logchange3
                AddHandler watchfolder6.Renamed, AddressOf logrename
                watchfolder6.EnableRaisingEvents = True
            End If
            If a = 7 Then
                watchfolder7.Path = rep1
                watchfolder7.IncludeSubdirectories = True
                watchfolder7.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder7.Created, AddressOf logchange2
                AddHandler watchfolder7.Deleted, AddressOf logchange3
                AddHandler watchfolder7.Renamed, AddressOf logrename
                watchfolder7.EnableRaisingEvents = True
            End If
            If a = 8 Then
                watchfolder8.Path = rep1
                watchfolder8.IncludeSubdirectories = True
                watchfolder8.NotifyFilter = IO.NotifyFilters.DirectoryName

                watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder8.Created, AddressOf logchange2
                AddHandler watchfolder8.Deleted, AddressOf logchange3
                AddHandler watchfolder8.Renamed, AddressOf logrename
                watchfolder8.EnableRaisingEvents = True
            End If
            If a = 9 Then
                watchfolder9.Path = rep1
                watchfolder9.IncludeSubdirectories = True
                watchfolder9.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder9.Created, AddressOf logchange2
                AddHandler watchfolder9.Deleted, AddressOf logchange3
                AddHandler watchfolder9.Renamed, AddressOf logrename
                watchfolder9.EnableRaisingEvents = True
            End If
            If a = 10 Then
                watchfolder10.Path = rep1
                watchfolder10.IncludeSubdirectories = True
                watchfolder10.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder10.Created, AddressOf logchange2
                AddHandler watchfolder10.Deleted, AddressOf logchange3
                AddHandler watchfolder10.Renamed, AddressOf logrename
                watchfolder10.EnableRaisingEvents = True
            End If
            If a = 11 Then
                watchfolder11.Path = rep1
                watchfolder11.IncludeSubdirectories = True
                watchfolder11.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder11.Created, AddressOf logchange2
                AddHandler watchfolder11.Deleted, AddressOf logchange3
                AddHandler watchfolder11.Renamed, AddressOf logrename
                watchfolder11.EnableRaisingEvents = True
            End If
            If a = 12 Then
                watchfolder12.Path = rep1
                watchfolder12.IncludeSubdirectories = True
                watchfolder12.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder12.Created, AddressOf logchange2
                AddHandler watchfolder12.Deleted, AddressOf logchange3
                AddHandler watchfolder12.Renamed, AddressOf logrename
                watchfolder12.EnableRaisingEvents = True
            End If
            If a = 13 Then
                watchfolder13.Path = rep1
                watchfolder13.IncludeSubdirectories = True
                watchfolder13.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder13.Created, AddressOf logchange2
                AddHandler watchfolder13.Deleted, AddressOf logchange3
                AddHandler watchfolder13.Renamed, AddressOf logrename
                watchfolder13.EnableRaisingEvents = True
            End If
            If a = 14 Then
                watchfolder14.Path = rep1
                watchfolder14.IncludeSubdirectories = True
                watchfolder14.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder14.Created, AddressOf logchange2
                AddHandler watchfolder14.Deleted, AddressOf logchange3
                AddHandler watchfolder14.Renamed, AddressOf logrename
                watchfolder14.EnableRaisingEvents = True
            End If
            If a = 15 Then
                watchfolder15.Path = rep1
                watchfolder15.IncludeSubdirectories = True
                watchfolder15.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder15.Created, AddressOf logchange2
                AddHandler watchfolder15.Deleted, AddressOf logchange3
                AddHandler watchfolder15.Renamed, AddressOf logrename
                watchfolder15.EnableRaisingEvents = True
            End If
            If a = 16 Then
                watchfolder16.Path = rep1
                watchfolder16.IncludeSubdirectories = True
                watchfolder16.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder16.Created, AddressOf logchange2
                AddHandler watchfolder16.Deleted, AddressOf logchange3
                AddHandler watchfolder16.Renamed, AddressOf logrename
                watchfolder16.EnableRaisingEvents = True
            End If
            If a = 17 Then
                watchfolder17.Path = rep1
                watchfolder17.IncludeSubdirectories = True
                watchfolder17.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder17.Created, AddressOf logchange2
                AddHandler watchfolder17.Deleted, AddressOf logchange3
                AddHandler watchfolder17.Renamed, AddressOf logrename
                watchfolder17.EnableRaisingEvents = True
            End If
            If a = 18 Then
                watchfolder18.Path = rep1
                watchfolder18.IncludeSubdirectories = True
                watchfolder18.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder18.Created, AddressOf logchange2
                AddHandler watchfolder18.Deleted, AddressOf logchange3
                AddHandler watchfolder18.Renamed, AddressOf logrename
                watchfolder18.EnableRaisingEvents = True
            End If
            If a = 19 Then
                watchfolder19.Path = rep1
                watchfolder19.IncludeSubdirectories = True
                watchfolder19.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder19.Created, AddressOf logchange2
                AddHandler watchfolder19.Deleted, AddressOf logchange3
                AddHandler watchfolder19.Renamed, AddressOf logrename
                watchfolder19.EnableRaisingEvents = True
            End If
            If a = 20 Then
                watchfolder20.Path = rep1
                watchfolder20.IncludeSubdirectories = True
                watchfolder20.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder20.Created, AddressOf logchange2
                AddHandler watchfolder20.Deleted, AddressOf logchange3
                AddHandler watchfolder20.Renamed, AddressOf logrename
                watchfolder20.EnableRaisingEvents = True
            End If
            If a = 21 Then
                watchfolder21.Path = rep1
                watchfolder21.IncludeSubdirectories = True
                watchfolder21.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder21.Created, AddressOf logchange2
                AddHandler watchfolder21.Deleted, AddressOf logchange3
                AddHandler watchfolder21.Renamed, AddressOf logrename
                watchfolder21.EnableRaisingEvents = True
            End If
            If a = 22 Then
                watchfolder22.Path = rep1
                watchfolder22.IncludeSubdirectories = True
                watchfolder22.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder22.Created, AddressOf logchange2
                AddHandler watchfolder22.Deleted, AddressOf logchange3
                AddHandler watchfolder22.Renamed, AddressOf logrename
                watchfolder22.EnableRaisingEvents = True
            End If
            If a = 23 Then
                watchfolder23.Path = rep1
                watchfolder23.IncludeSubdirectories = True
                watchfolder23.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder23.Created, AddressOf logchange2
                AddHandler watchfolder23.Deleted, AddressOf logchange3
                AddHandler watchfolder23.Renamed, AddressOf logrename
                watchfolder23.EnableRaisingEvents = True
            End If
            If a = 24 Then
                watchfolder24.Path = rep1
                watchfolder24.IncludeSubdirectories = True
                watchfolder24.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder24.Created, AddressOf logchange2
                AddHandler watchfolder24.Deleted, AddressOf logchange3
                AddHandler watchfolder24.Renamed, AddressOf logrename
                watchfolder24.EnableRaisingEvents = True
            End If
            ' Position 25 is the last one with a watcher. The loop has no cap of its own, so any
            ' further items only go through the path building and the existence check.
            If a = 25 Then
                watchfolder25.Path = rep1
                watchfolder25.IncludeSubdirectories = True
                watchfolder25.NotifyFilter = IO.NotifyFilters.DirectoryName
                watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.FileName
                watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.Attributes
                AddHandler watchfolder25.Created, AddressOf logchange2
                AddHandler watchfolder25.Deleted, AddressOf logchange3
                AddHandler watchfolder25.Renamed, AddressOf logrename
                watchfolder25.EnableRaisingEvents = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Handles one file event. The path is first tested against the exclusion list paired with
    ''' quoi: ListBox3, ListBox2, ListBox1 or ListBox6 for 1 to 4. Only when no entry matches is a
    ''' line written to ListBox5 and are the labels updated. For any other quoi no list is checked
    ''' and every event is logged.
    ''' </summary>
    Private Sub logchange1(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        ' The FileInfo is built before the exclusion test, but its Length is only read in the
        ' logging steps further down.
        Dim fich As FileInfo = New FileInfo(e.FullPath)
        Select Case quoi
            Case 1
                For Each drive As String In ListBox3.Items
                    ' Each entry is compared, ignoring case, with the same number of leading
                    ' characters of the path. For the entry "C:\Temp" and the path
                    ' "c:\temp\x.log", the first seven characters "c:\temp" match and 13 >= 7, so
                    ' the event is dropped. The test works on characters, not folder names, so
                    ' "C:\Temp" also matches "C:\Temporary\y.txt".
                    If drive.ToLower = Mid(e.FullPath, 1, Len(drive)).ToLower And Len(e.FullPath) >= Len(drive) Then
                        ' Leaving here skips the log line, the file count and the size total for
                        ' this event.
                        Exit Sub

                    End If
                Next
            Case 2
                For Each drive As String In ListBox2.Items
                    If drive.ToLower = Mid(e.FullPath, 1, Len(drive)).ToLower And Len(e.FullPath) >= Len(drive) Then
                        Exit Sub

                    End If
                Next
            Case 3
                For Each drive As String In ListBox1.Items
                    If drive.ToLower = Mid(e.FullPath, 1, Len(drive)).ToLower And Len(e.FullPath) >= Len(drive) Then
                        Exit Sub

                    End If
                Next
            Case 4
                For Each drive As String In ListBox6.Items
                    If drive.ToLower = Mid(e.FullPath, 1, Len(drive)).ToLower And Len(e.FullPath) >= Len(drive) Then
                        Exit Sub
                    End If
                Next
        End Select
        ' In modes 2 and 3, a marker line made of "s:" and the value of Module4.GetURL goes in
        ' just before the path line. compterfichiers leaves these marker lines out of its count.
        If quoi = 2 Or quoi = 3 Then ListBox5.Items.Add("s:" & Module4.GetURL)
        ' The size is fich.Length / 1024 with VB's floating-point division, so a 1536-byte file
        ' shows as 1.5 Ko. Now adds the local date and time at which the line is written.
        ListBox5.Items.Add(e.FullPath & " - " & fich.Length / 1024 & " Ko - " & lng(185) & " : " & Now)
        ' Label1 shows only the latest line, while ListBox5 keeps every line.
        Label1.Text = e.FullPath & " - " & fich.Length / 1024 & " Ko - " & lng(185) & " : " & Now
        ' The count is rebuilt from the whole list on each event, so it stays in step after the
        ' list is cleared in surveiller.
        Label2.Text = "Fichiers : " & compterfichiers()
        ' taillefich adds up the size in Ko of every logged file across events. Nothing in this
        ' file resets it, and clearing the log does not change it.
        taillefich = taillefich + fich.Length / 1024
        Label3.Text = lng(186) & " : " & taillefich
        ' Update repaints each label at once rather than waiting for the next paint, so the new
        ' text shows while further events keep arriving.
        Label1.Update()
        Label2.Update()
        Label3.Update()
    End Sub

    ''' <summary>
    ''' Counts the path lines in ListBox5. A line is skipped only when it starts with "s:" but not
    ''' "s:\", so the marker lines are left out while a logged path on drive s still counts. For the
    ''' list {an "s:" marker, "C:\a.txt", "s:\b.txt"} the result is 2.
    ''' </summary>
    Private Function compterfichiers() As Integer
        Dim n As Integer = 0
        For Each ligne As String In ListBox5.Items
            ' StartsWith compares case-sensitively here, so a path written as "S:\..." never looks
            ' like a marker and is always counted.
            If Not (ligne.StartsWith("s:") And Not ligne.StartsWith("s:\")) Then n = n + 1
        Next
        ' An empty list gives 0.
        Return n
    End Function

End Class
