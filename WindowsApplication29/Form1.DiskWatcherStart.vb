' Starts folder watching for one of four path lists. The list chosen by quoi is read item by item,
' and each item becomes a directory path: a checked item is used as written, while an unchecked
' one is cut down to its drive root. The item at position k then configures and switches on the
' watcher numbered k, for positions 0 through 25. Check boxes on the form decide which change
' kinds each watcher tracks and which of four handler methods receive its Changed, Created,
' Deleted and Renamed events, with CheckedListBox15 refining the Changed kinds. ListView4 is
' emptied first, but only when firstone is 0.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and reads all of its input from form state: quoi picks the source list,
    ''' firstone decides whether ListView4 is cleared, and the check boxes shape every watcher it
    ''' sets up. It returns as soon as the watchers are enabled, and all later work happens in the
    ''' handler methods it attaches. The same four handlers serve every watcher, so a handler can
    ''' tell watchers apart only through its sender or the paths in its event arguments.
    ''' </summary>
    Private Sub surveillerW()
        ' Clearing happens before any watcher in this call is enabled. Any firstone value other
        ' than 0 leaves the existing rows in place.
        If firstone = 0 Then ListView4.Items.Clear()
        ' Holds the number of items in the chosen list and bounds the loop below. It stays 0 when
        ' quoi is outside 1 to 4, so the loop body never runs and no watcher is touched.
        Dim test As Integer
        ' quoi values 1, 2, 3 and 4 map to CheckedListBox20, 21, 22 and 23. The same mapping is
        ' repeated inside the loop, so both Select blocks must change together if a list is added
        ' or renumbered.
        Select Case quoi
            Case 1
                ' The count is read once, before the loop starts. Items added to the list while
                ' the loop runs are not picked up in this call.
                test = CheckedListBox20.Items.Count
            Case 2
                ' A quoi of 2 draws its folders from CheckedListBox21.
                test = CheckedListBox21.Items.Count
            Case 3
                ' A quoi of 3 draws its folders from CheckedListBox22.
                test = CheckedListBox22.Items.Count
            Case 4
                ' A quoi of 4 draws its folders from CheckedListBox23.
                test = CheckedListBox23.Items.Count
        End Select
        ' gah is both the index into the chosen list and the number of the watcher it configures.
        ' With 3 items, the loop runs gah = 0, 1, 2 and sets up watchfolder, watchfolder1 and
        ' watchfolder2. An empty list gives For 0 To -1, which runs nothing. Only indices 0
        ' through 25 have a block below, so item 26 and later are read and tested for existence
        ' but start no watcher.
        For gah As Integer = 0 To test - 1
            ' Despite its name, this is a local path string, not a control. It holds the directory
            ' derived from the current item.
            Dim textbox1 As String
            ' The check state of each item decides how much of its text becomes the watched path.
            ' The branches mirror the Select above, one per list.
            Select Case quoi
                Case 1
                    ' GetItemCheckState reads the box, not the item text. Indeterminate does not
                    ' equal Checked here, so it takes the drive-root branch.
                    If CheckedListBox20.GetItemCheckState(gah) = CheckState.Checked Then
                        ' Checked: the whole item text is the folder to watch. For example,
                        ' C:\Data\Logs is watched exactly as written.
                        textbox1 = CheckedListBox20.Items(gah)
                    Else
                        ' Unchecked: Mid keeps the first two characters and a backslash is
                        ' appended, so an item reading C:\Data\Logs becomes C:\ and the whole
                        ' drive is watched instead. This relies on the text starting with a drive
                        ' letter and colon; for text in another form, the existence test below
                        ' decides whether the result is kept. Mid returns the whole text when it
                        ' is shorter than two characters.
                        textbox1 = Mid(CheckedListBox20.Items(gah), 1, 2) & "\"
                    End If
                Case 2
                    ' List 2 follows the same checked and unchecked rule as list 1.
                    If CheckedListBox21.GetItemCheckState(gah) = CheckState.Checked Then
                        textbox1 = CheckedListBox21.Items(gah)
                    Else
                        ' An unchecked item in list 2 is also cut to its drive root; for example,
                        ' D:\Work becomes D:\.
                        textbox1 = Mid(CheckedListBox21.Items(gah), 1, 2) & "\"
                    End If
                Case 3
                    ' List 3 applies the same rule to CheckedListBox22.
                    If CheckedListBox22.GetItemCheckState(gah) = CheckState.Checked Then
                        textbox1 = CheckedListBox22.Items(gah)
                    Else
                        ' An unchecked item in list 3 yields its first two characters plus a
                        ' backslash.
                        textbox1 = Mid(CheckedListBox22.Items(gah), 1, 2) & "\"
                    End If
                Case 4
                    ' List 4 applies the same rule to CheckedListBox23.
                    If CheckedListBox23.GetItemCheckState(gah) = CheckState.Checked Then
                        textbox1 = CheckedListBox23.Items(gah)
                    Else
                        ' An unchecked item in list 4 yields its drive root, as in the other three
                        ' lists.
                        textbox1 = Mid(CheckedListBox23.Items(gah), 1, 2) & "\"
                    End If
            End Select
            ' A folder that no longer exists is skipped, so the items after it are still watched.
            If Not IO.Directory.Exists(textbox1) Then Continue For
            ' Each block below matches exactly one value of gah, so at most one watcher is
            ' configured per item. A skipped item leaves its own numbered watcher untouched, so
            ' the item-to-watcher numbering stays fixed: item 3 always drives watchfolder3, even
            ' when item 2 was missing.
            If gah = 0 Then
                ' FileSystemWatcher requires Path to name an existing directory and throws if it
                ' does not. Missing folders are skipped before any block runs, so the items after
                ' one are still watched.
                watchfolder.Path = textbox1
                ' Events from every folder below the path are reported too. With the drive-root
                ' path from an unchecked item, this covers the whole drive.
                watchfolder.IncludeSubdirectories = True
                ' The filter is reset to DirectoryName alone before the optional kinds are OR-ed
                ' in, so kinds chosen in an earlier call are not carried over. Directory name
                ' changes are therefore always tracked, whatever the check boxes say.
                watchfolder.NotifyFilter = IO.NotifyFilters.DirectoryName
                ' CheckBox31 adds FileName here and also attaches the Renamed handler below, so
                ' file names are tracked only when renames are being routed to a handler.
                If CheckBox31.Checked = True Then watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.FileName
                ' VB's And evaluates both sides, so GetItemChecked runs even when CheckBox34 is
                ' clear. CheckedListBox15 must therefore hold at least four items, or these lines
                ' throw ArgumentOutOfRangeException. Item 0 of that list maps to Attributes.
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.Attributes
                ' Item 1 maps to LastWrite. Example: with CheckBox31 and CheckBox34 checked and
                ' only item 1 ticked, the filter ends as DirectoryName Or FileName Or LastWrite.
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.LastWrite
                ' Item 2 maps to CreationTime.
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.CreationTime
                ' Item 3 maps to LastAccess. When CheckBox34 is clear, none of the four kinds is
                ' added, whatever CheckedListBox15 shows.
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder.NotifyFilter = watchfolder.NotifyFilter Or IO.NotifyFilters.LastAccess
                ' Changed goes to logchange1W only when CheckBox34 is checked. This is the same
                ' box that gates the four kinds above, so the Changed handler is attached exactly
                ' when those extra kinds may be in the filter.
                If CheckBox34.Checked = True Then AddHandler watchfolder.Changed, AddressOf logchange1W
                ' Created events are routed to logchange2W only when CheckBox25 is checked.
                If CheckBox25.Checked = True Then AddHandler watchfolder.Created, AddressOf logchange2W
                ' Deleted events are routed to logchange3W only when CheckBox28 is checked.
                If CheckBox28.Checked = True Then AddHandler watchfolder.Deleted, AddressOf logchange3W
                ' Renamed uses its own handler, logrenameW, because its event arguments carry the
                ' old name as well as the new one.
                If CheckBox31.Checked = True Then AddHandler watchfolder.Renamed, AddressOf logrenameW
                ' Enabling comes last so that the path, filter and handlers are all in place
                ' before the watcher starts raising events. Moving this earlier could let events
                ' arrive under a partial filter or before a handler is attached.
                watchfolder.EnableRaisingEvents = True
            End If
            ' Second item, on watchfolder1. Its setup matches the first block step for step, so
            ' any change to one block must be copied to all twenty-six; otherwise watchers started
            ' from different positions would report different change kinds.
            If gah = 1 Then
                watchfolder1.Path = textbox1
                watchfolder1.IncludeSubdirectories = True
                ' Reset before OR-ing, as in the first block. The check boxes are read again for
                ' every item, so all watchers started in one call share the same filter and
                ' handlers.
                watchfolder1.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder1.NotifyFilter = watchfolder1.NotifyFilter Or IO.NotifyFilters.LastAccess

                ' The same handler methods as the first block are attached here, so events from
                ' this watcher land in the same place as events from watchfolder.
                If CheckBox34.Checked = True Then AddHandler watchfolder1.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder1.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder1.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder1.Renamed, AddressOf logrenameW
                ' Switched on only after its configuration is complete, matching the order used
                ' for watchfolder.
                watchfolder1.EnableRaisingEvents = True
            End If
            ' Third item, on watchfolder2. Example for a list of C:\A (checked), D:\B (unchecked)
            ' and E:\C (checked): block 0 gets C:\A, block 1 gets D:\, and this block gets E:\C,
            ' each on its own watcher.
            If gah = 2 Then
                watchfolder2.Path = textbox1
                ' Subfolders are included here as for every other position; no block watches only
                ' the top folder.
                watchfolder2.IncludeSubdirectories = True
                watchfolder2.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder2.NotifyFilter = watchfolder2.NotifyFilter Or IO.NotifyFilters.LastAccess

                ' The Changed subscription again depends only on CheckBox34, not on which
                ' CheckedListBox15 items are ticked.
                If CheckBox34.Checked = True Then AddHandler watchfolder2.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder2.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder2.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder2.Renamed, AddressOf logrenameW
                ' Each enabled watcher stays active after this method returns; nothing in this
                ' method turns any of them off.
                watchfolder2.EnableRaisingEvents = True
            End If
            ' Fourth item, on watchfolder3.
            If gah = 3 Then
                watchfolder3.Path = textbox1
                watchfolder3.IncludeSubdirectories = True
                ' The base filter again starts at DirectoryName before the optional kinds are
                ' added.
                watchfolder3.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder3.NotifyFilter = watchfolder3.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder3.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder3.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder3.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder3.Renamed, AddressOf logrenameW
                ' After this line, watchfolder3 reports changes under the fourth item's folder.
                watchfolder3.EnableRaisingEvents = True
            End If
            ' Fifth item, on watchfolder4.
            If gah = 4 Then
                watchfolder4.Path = textbox1
                watchfolder4.IncludeSubdirectories = True
                ' Same base filter as the earlier blocks, so a watcher started here tracks exactly
                ' the same kinds as one started at position 0.
                watchfolder4.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder4.NotifyFilter = watchfolder4.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder4.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder4.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder4.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder4.Renamed, AddressOf logrenameW
                ' Enabled last, after the path, filter and handlers are set.
                watchfolder4.EnableRaisingEvents = True
            End If
            ' Sixth item, on watchfolder5. This block has no blank line before its handler lines,
            ' but its steps are identical to the other blocks.
            If gah = 5 Then
                watchfolder5.Path = textbox1
                watchfolder5.IncludeSubdirectories = True
                watchfolder5.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder5.NotifyFilter = watchfolder5.NotifyFilter Or IO.NotifyFilters.LastAccess
                ' CheckBox34 gates the Changed handler here exactly as it gates the four optional
                ' filter kinds just above.
                If CheckBox34.Checked = True Then AddHandler watchfolder5.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder5.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder5.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder5.Renamed, AddressOf logrenameW
                ' Enabling happens only for an index the loop actually reaches, so with six or
                ' fewer items this watcher is never started.
                watchfolder5.EnableRaisingEvents = True
            End If
            ' Seventh item, on watchfolder6.
            If gah = 6 Then
                watchfolder6.Path = textbox1
                watchfolder6.IncludeSubdirectories = True
                ' Reset to DirectoryName first, so a filter left on watchfolder6 by an earlier
                ' call does not mix with this one.
                watchfolder6.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder6.NotifyFilter = watchfolder6.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder6.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder6.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder6.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder6.Renamed, AddressOf logrenameW
                ' Started once its configuration is complete.
                watchfolder6.EnableRaisingEvents = True
            End If
            ' Eighth item, on watchfolder7.
            If gah = 7 Then
                watchfolder7.Path = textbox1
                watchfolder7.IncludeSubdirectories = True
                ' The four CheckedListBox15 lines that follow are read afresh for this item, but
                ' they return the same values as for earlier items unless the list changes during
                ' the loop.
                watchfolder7.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder7.NotifyFilter = watchfolder7.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder7.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder7.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder7.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder7.Renamed, AddressOf logrenameW
                ' Enabled last, as in every block.
                watchfolder7.EnableRaisingEvents = True
            End If
            ' Ninth item, on watchfolder8.
            If gah = 8 Then
                watchfolder8.Path = textbox1
                watchfolder8.IncludeSubdirectories = True
                ' Base filter for this watcher, before the optional kinds are added.
                watchfolder8.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder8.NotifyFilter = watchfolder8.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder8.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder8.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder8.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder8.Renamed, AddressOf logrenameW
                ' After this line, watchfolder8 reports changes under the ninth item's folder.
                watchfolder8.EnableRaisingEvents = True
            End If
            ' Tenth item, on watchfolder9.
            If gah = 9 Then
                watchfolder9.Path = textbox1
                watchfolder9.IncludeSubdirectories = True
                ' Same reset-then-OR pattern: DirectoryName first, then FileName and the
                ' CheckedListBox15 kinds as selected.
                watchfolder9.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder9.NotifyFilter = watchfolder9.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder9.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder9.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder9.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder9.Renamed, AddressOf logrenameW
                ' Started after configuration, like the others.
                watchfolder9.EnableRaisingEvents = True
            End If
            ' Eleventh item, on watchfolder10. From this position on, a watcher is reached only
            ' when the chosen list has at least eleven items.
            If gah = 10 Then
                watchfolder10.Path = textbox1
                watchfolder10.IncludeSubdirectories = True
                ' Base filter for watchfolder10.
                watchfolder10.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder10.NotifyFilter = watchfolder10.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder10.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder10.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder10.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder10.Renamed, AddressOf logrenameW
                ' Enabled last, as in every block.
                watchfolder10.EnableRaisingEvents = True
            End If
            ' Twelfth item, on watchfolder11.
            If gah = 11 Then
                watchfolder11.Path = textbox1
                watchfolder11.IncludeSubdirectories = True
                ' Base filter for watchfolder11; the optional kinds follow.
                watchfolder11.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder11.NotifyFilter = watchfolder11.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder11.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder11.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder11.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder11.Renamed, AddressOf logrenameW
                ' Started after configuration.
                watchfolder11.EnableRaisingEvents = True
            End If
            ' Thirteenth item, on watchfolder12.
            If gah = 12 Then
                watchfolder12.Path = textbox1
                watchfolder12.IncludeSubdirectories = True
                ' Base filter for watchfolder12, reset before the optional kinds are added.
                watchfolder12.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder12.NotifyFilter = watchfolder12.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder12.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder12.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder12.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder12.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder12.EnableRaisingEvents = True
            End If
            ' Fourteenth item, on watchfolder13.
            If gah = 13 Then
                watchfolder13.Path = textbox1
                watchfolder13.IncludeSubdirectories = True
                ' Base filter for watchfolder13.
                watchfolder13.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder13.NotifyFilter = watchfolder13.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder13.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder13.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder13.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder13.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder13.EnableRaisingEvents = True
            End If
            ' Fifteenth item, on watchfolder14.
            If gah = 14 Then
                watchfolder14.Path = textbox1
                watchfolder14.IncludeSubdirectories = True
                ' Base filter for watchfolder14; as everywhere, CheckBox31 decides whether
                ' FileName is added.
                watchfolder14.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder14.NotifyFilter = watchfolder14.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder14.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder14.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder14.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder14.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder14.EnableRaisingEvents = True
            End If
            ' Sixteenth item, on watchfolder15.
            If gah = 15 Then
                watchfolder15.Path = textbox1
                watchfolder15.IncludeSubdirectories = True
                ' Base filter for watchfolder15.
                watchfolder15.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder15.NotifyFilter = watchfolder15.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder15.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder15.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder15.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder15.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder15.EnableRaisingEvents = True
            End If
            ' Seventeenth item, on watchfolder16.
            If gah = 16 Then
                watchfolder16.Path = textbox1
                watchfolder16.IncludeSubdirectories = True
                ' Base filter for watchfolder16.
                watchfolder16.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder16.NotifyFilter = watchfolder16.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder16.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder16.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder16.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder16.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder16.EnableRaisingEvents = True
            End If
            ' Eighteenth item, on watchfolder17.
            If gah = 17 Then
                watchfolder17.Path = textbox1
                watchfolder17.IncludeSubdirectories = True
                ' Base filter for watchfolder17.
                watchfolder17.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder17.NotifyFilter = watchfolder17.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder17.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder17.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder17.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder17.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder17.EnableRaisingEvents = True
            End If
            ' Nineteenth item, on watchfolder18.
            If gah = 18 Then
                watchfolder18.Path = textbox1
                watchfolder18.IncludeSubdirectories = True
                ' Base filter for watchfolder18.
                watchfolder18.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder18.NotifyFilter = watchfolder18.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder18.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder18.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder18.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder18.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder18.EnableRaisingEvents = True
            End If
            ' Twentieth item, on watchfolder19.
            If gah = 19 Then
                watchfolder19.Path = textbox1
                watchfolder19.IncludeSubdirectories = True
                ' Base filter for watchfolder19.
                watchfolder19.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder19.NotifyFilter = watchfolder19.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder19.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder19.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder19.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder19.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder19.EnableRaisingEvents = True
            End If
            ' Twenty-first item, on watchfolder20.
            If gah = 20 Then
                watchfolder20.Path = textbox1
                watchfolder20.IncludeSubdirectories = True
                ' Base filter for watchfolder20.
                watchfolder20.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder20.NotifyFilter = watchfolder20.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder20.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder20.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder20.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder20.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder20.EnableRaisingEvents = True
            End If
            ' Twenty-second item, on watchfolder21.
            If gah = 21 Then
                watchfolder21.Path = textbox1
                watchfolder21.IncludeSubdirectories = True
                ' Base filter for watchfolder21.
                watchfolder21.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder21.NotifyFilter = watchfolder21.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder21.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder21.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder21.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder21.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder21.EnableRaisingEvents = True
            End If
            ' Twenty-third item, on watchfolder22.
            If gah = 22 Then
                watchfolder22.Path = textbox1
                watchfolder22.IncludeSubdirectories = True
                ' Base filter for watchfolder22.
                watchfolder22.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder22.NotifyFilter = watchfolder22.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder22.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder22.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder22.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder22.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder22.EnableRaisingEvents = True
            End If
            ' Twenty-fourth item, on watchfolder23.
            If gah = 23 Then
                watchfolder23.Path = textbox1
                watchfolder23.IncludeSubdirectories = True
                ' Base filter for watchfolder23.
                watchfolder23.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder23.NotifyFilter = watchfolder23.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder23.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder23.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder23.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder23.Renamed, AddressOf logrenameW

                ' Started after configuration.
                watchfolder23.EnableRaisingEvents = True
            End If
            ' Twenty-fifth item, on watchfolder24.
            If gah = 24 Then
                watchfolder24.Path = textbox1
                watchfolder24.IncludeSubdirectories = True
                ' Base filter for watchfolder24.
                watchfolder24.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder24.NotifyFilter = watchfolder24.NotifyFilter Or IO.NotifyFilters.LastAccess

                If CheckBox34.Checked = True Then AddHandler watchfolder24.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder24.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder24.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder24.Renamed, AddressOf logrenameW

                ' Enabled last, as in every block.
                watchfolder24.EnableRaisingEvents = True
            End If
            ' Twenty-sixth and last watched position, on watchfolder25. With 30 items in the
            ' chosen list, items 26 through 29 pass through the loop but match no block, so no
            ' watcher is started for them.
            If gah = 25 Then
                ' A path that does not exist never reaches here, as in the first block, because
                ' missing folders are skipped before any block runs.
                watchfolder25.Path = textbox1
                ' Subfolders included, as for every other position.
                watchfolder25.IncludeSubdirectories = True
                ' Base filter for the last watcher, built the same way as all the others.
                watchfolder25.NotifyFilter = IO.NotifyFilters.DirectoryName
                If CheckBox31.Checked = True Then watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.FileName
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(0) = True Then watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.Attributes
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(1) = True Then watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.LastWrite
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(2) = True Then watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.CreationTime
                If CheckBox34.Checked = True And CheckedListBox15.GetItemChecked(3) = True Then watchfolder25.NotifyFilter = watchfolder25.NotifyFilter Or IO.NotifyFilters.LastAccess

                ' Same handler routing as every earlier block.
                If CheckBox34.Checked = True Then AddHandler watchfolder25.Changed, AddressOf logchange1W
                If CheckBox25.Checked = True Then AddHandler watchfolder25.Created, AddressOf logchange2W
                If CheckBox28.Checked = True Then AddHandler watchfolder25.Deleted, AddressOf logchange3W
                If CheckBox31.Checked = True Then AddHandler watchfolder25.Renamed, AddressOf logrenameW

                ' The last watcher is enabled only after its path, filter and handlers are all
                ' set; the loop then continues through any remaining items without starting
                ' another watcher.
                watchfolder25.EnableRaisingEvents = True
            End If
        Next
    End Sub

End Class
