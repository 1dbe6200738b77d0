' Compares two line lists in the startup folder's imginst\disk directory, prov1.dat and prov2.dat,
' and writes each prov2 line that a forward scan of prov1 cannot find into an output file named
' from nominstall3 and the mode in quoi. Before that comparison, one pass over prov2 takes every
' line starting with "file" and matches its path against the rows of one of four ListViews chosen
' by quoi. On a match the file is deleted, either at once or only after avert, avert2 or avert3
' has set shdb1 to 1. Files still present after deletion are reported, collected in envmod and
' flagged through todel. Progress goes to Label2 and ProgressBar1, a polled pointer rectangle
' leads to annuler and responseannuler for cancelling, and compmq3 takes over when either input
' file is missing.
Imports Microsoft.Win32
Imports System.Management
Imports System.Web.Mail
Imports System.Xml.XPath
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both input files must end with a line reading exactly Tend////, because every read loop
    ''' below stops only at that line. quoi is expected to be 1 to 4; any other value gives an
    ''' output file with no mode extension and skips the ListView pass.
    ''' </summary>
    Private Sub compardat()
        ' A vbYes left here means an earlier run was cancelled inside the comparison loop, which
        ' exits without clearing the flag. That call is absorbed here: the flag is reset and
        ' nothing else runs, so only the following call does the work again.
        If responseannuler = vbYes Then
            responseannuler = 0
            Exit Sub
        End If

        ' compt counts characters of the startup path up to and including the first colon. It is
        ' the position used to split the path into drive and remainder.
        Dim compt As Integer
        Dim base2 As String
        Dim r As String
        Dim nomtab As String
        Dim basee As System.IO.DirectoryInfo
        Dim tabl As System.IO.FileInfo
        Dim tabl2 As System.IO.StreamWriter
        Dim rs2, rs3 As System.IO.FileInfo
        Dim toto, tofic As System.IO.StreamReader
        Dim nb As Integer
        Dim f1 As System.IO.FileInfo

        Dim unit As String
        Dim un As String = Application.StartupPath
        ' Example: for "C:\Tools\App" (12 characters) the colon is at position 2, so base2 = "C:\"
        ' and r = Mid(un, 4, 10) = "Tools\App". Mid simply stops at the end of the string. If the
        ' path contains no colon, base2 and r are never assigned.
        For Each unit In un
            compt = compt + 1
            If unit = ":" Then
                base2 = Mid(un, 1, compt) & "\"
                ' Starting at compt + 2 skips both the colon and the backslash that follows it, so
                ' r is relative to the drive root.
                r = Mid(un, compt + 2, Len(un) - compt)
                Exit For
            End If
        Next

        ' Update repaints the label right away. Everything after this runs on the UI thread
        ' without yielding, so the text would otherwise not appear until the method returns.
        Label1.Text = lng(169)
        Label1.Update()

        ' quoi picks both the output extension and, in the first pass, the ListView to search: 1
        ' uses ListView1, 2 uses ListView19, 3 uses ListView20 and 4 uses ListView21. For any
        ' other value nomtab stays Nothing, which VB concatenation treats as an empty string.
        If quoi = 1 Then nomtab = ".dat1"
        If quoi = 2 Then nomtab = ".dat2"
        If quoi = 3 Then nomtab = ".dat3"
        If quoi = 4 Then nomtab = ".dat4"


        ' Rebuilding the folder from the drive root and r points at the same imginst\disk folder
        ' under the startup path that the input files are read from.
        basee = New System.IO.DirectoryInfo(base2)
        ' CreateSubdirectory creates every missing folder along r\imginst\disk and returns
        ' normally when they already exist.
        basee.CreateSubdirectory(r & "\imginst\disk")
        ' For a drive root, basee.FullName already ends in "\". "C:\" & "Tools\App" &
        ' "\imginst\disk\" therefore gives a well-formed folder path.
        tabl = New System.IO.FileInfo(basee.FullName & r & "\imginst\disk\" & nominstall3 & nomtab)

        ' CreateText truncates any earlier output of the same name. The writer stays open until
        ' the Close at the normal end or in one of the cancel paths.
        tabl2 = tabl.CreateText
        ' VB Timer returns the seconds elapsed since midnight. The value is stored in the shared
        ' field start.
        start = VB.DateAndTime.Timer
        Dim continuephh As Boolean = False
        ' These shared fields are overwritten with the fixed input names on every call.
        nominstall = "prov1.dat"
        nominstall2 = "prov2.dat"
        Dim BASEItemDoc2 As String = Application.StartupPath & "\imginst\disk\" & nominstall
        Dim BASEItemDoc3 As String = Application.StartupPath & "\imginst\disk\" & nominstall2
        rs2 = New System.IO.FileInfo(BASEItemDoc2)
        rs3 = New System.IO.FileInfo(BASEItemDoc3)

        ' Both existence tests are always evaluated because Or does not short-circuit. When either
        ' file is absent, compmq3 runs and the method returns, and the output file created above
        ' is left as it is.
        If Not rs2.Exists Or Not rs3.Exists Then
            compmq3()
            Exit Sub
        End If

        ' toto reads prov1.dat, the list searched in, and tofic reads prov2.dat, the list whose
        ' lines are checked.
        toto = New System.IO.StreamReader(BASEItemDoc2)
        tofic = New System.IO.StreamReader(BASEItemDoc3)

        Dim ch2, ch3 As String
        Dim ord As Integer = 0

        Dim i As Integer = 0
        ' The first pass over prov2 counts every line into nb, including the closing Tend////
        ' line, so ProgressBar1 can be sized afterwards. Example: three data lines plus the
        ' closing line give nb = 4.
        Do

            ' If prov2 ends without the Tend//// line, the loop condition never becomes false.
            ch3 = tofic.ReadLine
            nb += 1
            ' Only lines whose first four characters are "file" are treated as file entries. The
            ' path is taken from character 8 onward, so the first seven characters are a
            ' fixed-width prefix.
            If Mid(ch3, 1, 4) = "file" Then
                Select Case quoi
                    Case 1
                        ' For quoi 1 the folder is worked out from the raw text, with "/" turned
                        ' into "\". That lets the comparison with the ListView folder column
                        ' succeed whichever separator the line uses.
                        f1 = New System.IO.FileInfo(Mid(ch3, 8))
                        Dim dossier As String = Replace(IO.Path.GetDirectoryName(Mid(ch3, 8)), "/", "\") ' DirectoryName donne ici le chemin complet de Linux
                        ' Every row is examined. Several rows can name the same file, and each
                        ' matching row triggers its own deletion attempt.
                        For j As Integer = 0 To ListView1.Items.Count - 1
                            ' Row layout used by this match: Text holds the file name (an exact,
                            ' case-sensitive match), SubItems(1) compared with lng(243) decides
                            ' whether confirmation is asked, SubItems(2) holds a folder, and
                            ' SubItems(3) compared with lng(176) chooses between an exact folder
                            ' match and a prefix match.
                            If f1.Name = ListView1.Items(j).Text Then
                                If ListView1.Items(j).SubItems(3).Text = lng(176) Then
                                    ' The exact-folder rule compares the column with the file's
                                    ' whole folder, ignoring case.
                                    If ListView1.Items(j).SubItems(2).Text.ToLower = dossier.ToLower Then
                                        ' shdb1 is cleared before avert runs, and the file is
                                        ' removed only if shdb1 is 1 afterwards. Consent therefore
                                        ' has to come from avert setting that shared field.
                                        If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert(f1.Name, ListView1.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    ' Clearing the read-only and other flags lets
                                                    ' Kill remove the file. Any exception is swallowed here, and the
                                                    ' Exists check below decides whether the removal
                                                    ' failed.
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try

                                                ' Whenever the file is still on disk, the user is
                                                ' told, its full path is appended to envmod, and
                                                ' todel is raised. These are the only effects of a
                                                ' failed removal.
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            End If
                                        Else
                                            ' When SubItems(1) is not lng(243), the file is
                                            ' removed at once with the same attribute reset, Kill
                                            ' and existence check, and no confirmation is asked.
                                            Try
                                                f1.Attributes = IO.FileAttributes.Normal
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try

                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                Else
                                    ' The prefix rule compares the column with the first
                                    ' Len(column) characters of the folder, ignoring case.
                                    ' Example: column "C:\Data" and folder "C:\Data\Sub" give
                                    ' Mid(folder, 1, 7) = "C:\Data", which is a match, so files in
                                    ' subfolders are covered too.
                                    If ListView1.Items(j).SubItems(2).Text.ToLower = Mid(dossier, 1, Len(ListView1.Items(j).SubItems(2).Text)).ToLower Then
                                        If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            ' avert2 plays the same role as avert for prefix
                                            ' matches: it must set shdb1 to 1 for the deletion to
                                            ' go ahead.
                                            avert2(f1.Name, ListView1.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try

                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            End If
                                        Else
                                            Try
                                                f1.Attributes = IO.FileAttributes.Normal
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try

                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                    ' This test is independent of the prefix test above. A row
                                    ' whose folder column equals lng(519) (ignoring case) is
                                    ' handled through avert3, and the same row can pass through
                                    ' both tests for one file.
                                    If ListView1.Items(j).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                        If ListView1.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            ' As with the other confirmation helpers, only shdb1 =
                                            ' 1 after avert3 returns allows the deletion.
                                            avert3(f1.Name, ListView1.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try

                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            ' Without confirmation, the file under the lng(519)
                                            ' rule is removed directly. A failure is reported
                                            ' through the same message, envmod and todel path.
                                            Try
                                                f1.Attributes = IO.FileAttributes.Normal
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try

                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    ' Case 2 repeats the case 1 rules against ListView19. The folder comes from
                    ' f1.DirectoryName instead of the raw text with separators replaced.
                    Case 2
                        f1 = New System.IO.FileInfo(Mid(ch3, 8))
                        For j As Integer = 0 To ListView19.Items.Count - 1
                            If f1.Name = ListView19.Items(j).Text Then
                                If ListView19.Items(j).SubItems(3).Text = lng(176) Then
                                    ' f1.DirectoryName is the folder of the path after the first
                                    ' seven characters. It is compared whole, ignoring case, for
                                    ' rows whose SubItems(3) equals lng(176).
                                    If ListView19.Items(j).SubItems(2).Text.ToLower = f1.DirectoryName.ToLower Then
                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            ' avert is expected to set shdb1 to 1 to allow the
                                            ' deletion. Any other value leaves the file untouched.
                                            avert(f1.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try

                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            ' The file is removed without asking. If it still
                                            ' exists afterwards, envmod and todel record it.
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Prefix match on f1.DirectoryName. The column only needs to
                                    ' equal the beginning of the folder, ignoring case.
                                    If ListView19.Items(j).SubItems(2).Text.ToLower = Mid(f1.DirectoryName, 1, Len(ListView19.Items(j).SubItems(2).Text)).ToLower Then
                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert2(f1.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try

                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                    ' Separate lng(519) check for the same row, evaluated whether
                                    ' or not the prefix check above matched.
                                    If ListView19.Items(j).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                        If ListView19.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert3(f1.Name, ListView19.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    ' Case 3 applies the same exact, prefix and lng(519) rules to ListView20,
                    ' using f1.DirectoryName for the folder.
                    Case 3
                        f1 = New System.IO.FileInfo(Mid(ch3, 8))
                        For j As Integer = 0 To ListView20.Items.Count - 1
                            If f1.Name = ListView20.Items(j).Text Then
                                If ListView20.Items(j).SubItems(3).Text = lng(176) Then
                                    ' Exact folder match for rows whose SubItems(3) equals
                                    ' lng(176).
                                    If ListView20.Items(j).SubItems(2).Text.ToLower = f1.DirectoryName.ToLower Then
                                        If ListView20.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert(f1.Name, ListView20.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            ' Unconfirmed removal for ListView20 rows whose
                                            ' SubItems(1) is not lng(243).
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Prefix folder match for ListView20 rows not marked with
                                    ' lng(176).
                                    If ListView20.Items(j).SubItems(2).Text.ToLower = Mid(f1.DirectoryName, 1, Len(ListView20.Items(j).SubItems(2).Text)).ToLower Then
                                        If ListView20.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert2(f1.Name, ListView20.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                    ' The lng(519) rule for ListView20 runs after the prefix rule
                                    ' for the same row.
                                    If ListView20.Items(j).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                        If ListView20.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert3(f1.Name, ListView20.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    ' Case 4 applies the same three rules to ListView21. The results flow into the
                    ' same shared envmod list and todel flag as the other modes.
                    Case 4
                        f1 = New System.IO.FileInfo(Mid(ch3, 8))
                        For j As Integer = 0 To ListView21.Items.Count - 1
                            If f1.Name = ListView21.Items(j).Text Then
                                If ListView21.Items(j).SubItems(3).Text = lng(176) Then
                                    ' Exact folder match for ListView21 rows whose SubItems(3)
                                    ' equals lng(176).
                                    If ListView21.Items(j).SubItems(2).Text.ToLower = f1.DirectoryName.ToLower Then
                                        If ListView21.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert(f1.Name, ListView21.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If

                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Prefix folder match for ListView21, with the same Len-based
                                    ' comparison as the other cases.
                                    If ListView21.Items(j).SubItems(2).Text.ToLower = Mid(f1.DirectoryName, 1, Len(ListView21.Items(j).SubItems(2).Text)).ToLower Then
                                        If ListView21.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert2(f1.Name, ListView21.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                    ' The lng(519) rule for ListView21, independent of the prefix
                                    ' result above.
                                    If ListView21.Items(j).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                        If ListView21.Items(j).SubItems(1).Text = lng(243) Then
                                            shdb1 = 0
                                            avert3(f1.Name, ListView21.Items(j).SubItems(2).Text)
                                            If shdb1 = 1 Then
                                                Try
                                                    f1.Attributes = IO.FileAttributes.Normal
                                                    VB.Kill(f1.FullName)
                                                Catch fnfz As System.IO.FileNotFoundException
                                                Catch et1z As Exception
                                                End Try
                                                If f1.Exists Then
                                                    MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                    envmod.Add(f1.FullName)
                                                    todel = True
                                                End If
                                            Else
                                            End If
                                        Else
                                            f1.Attributes = IO.FileAttributes.Normal
                                            Try
                                                VB.Kill(f1.FullName)
                                            Catch fnfz As System.IO.FileNotFoundException
                                            Catch et1z As Exception
                                            End Try
                                            If f1.Exists Then
                                                MsgBox(lng(515) & " " & """" & f1.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                                envmod.Add(f1.FullName)
                                                todel = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                End Select
            End If
        Loop While ch3 <> "Tend////"
        ' nb is the line count of prov2, closing line included. The counter i in the second pass
        ' counts prov2 lines, so the two share a scale.
        ProgressBar1.Maximum = nb
        tofic.Close()
        ' prov2 is reopened so the comparison pass reads it again from its first line. toto is
        ' still at the start of prov1, because the first pass never read from it.
        tofic = New System.IO.StreamReader(BASEItemDoc3)
        Dim ch4 As String
        ' Each prov2 line is searched forward in prov1, starting just after the previous match.
        ' Example: prov1 = A,B,C and prov2 = A,X,C. A matches at once. X scans B, C and the
        ' closing line, is written out, and prov1 rewinds. C then scans A, B, C and matches, and
        ' only "X" ends up in the output.
        Do
            ch4 = tofic.ReadLine
' The lim label lets a mismatch jump back here to read the next prov1 line while keeping the same
' prov2 line in ch4.
lim:        ch2 = toto.ReadLine
            ' Reaching the end of prov1 means ch4 was not found in the rest of it. The line is
            ' written with only a Chr(13) terminator, and prov1 is reopened so the next search
            ' starts from its top.
            If ch2 = "Tend////" Then
                If ch4 <> "Tend////" Then
                    tabl2.Write(ch4 & Chr(13))
                End If
                toto.Close()
                toto = New System.IO.StreamReader(BASEItemDoc2)
            Else
                ' On a match nothing is written. prov1 stays just after the matched line, so lines
                ' kept in the same order cost a single pass.
                If ch2 = ch4 Then

                Else
                    ' MousePosition is the pointer position in screen coordinates. Subtracting the
                    ' form's Left and Top gives an offset inside the form window, and merely
                    ' having the pointer in the rectangle, x from 21 to 139 and y from 464 to 515,
                    ' calls annuler with no click needed.
                    If MousePosition.X - Me.Left > 20 And MousePosition.X - Me.Left < 140 And MousePosition.Y - Me.Top > 463 And MousePosition.Y - Me.Top < 516 Then
                        annuler()
                        ' On vbYes, inibas runs, all three streams are closed and the method
                        ' returns with the output holding only the lines written so far.
                        ' responseannuler keeps vbYes, which the next call consumes at its start.
                        If responseannuler = vbYes Then
                            inibas()
                            tabl2.Close()
                            toto.Close()
                            tofic.Close()
                            Exit Sub

                        End If
                    End If

                    ' The jump skips the progress update and the ReadLine of prov2, so the same
                    ' ch4 is compared with the next prov1 line.
                    GoTo lim
                End If
            End If
            ' The progress display refreshes every 1001 prov2 lines, first at i = 1001 and then at
            ' 2002. i is always smaller than nb at this point, so Value stays within Maximum.
            If i > ord + 1000 Then
                Label2.Text = lng(170) & " : " & CType(i, String)
                ord = i
                ProgressBar1.Value = i
                ' Me.Update only repaints. It does not process input, so the pointer check below
                ' is the only way the loop reacts to the user.
                Me.Update()
            End If
            i = i + 1
            ' The same pointer check runs once per prov2 line, so cancelling is also possible
            ' while lines keep matching and the inner jump is never taken.
            If MousePosition.X - Me.Left > 20 And MousePosition.X - Me.Left < 140 And MousePosition.Y - Me.Top > 463 And MousePosition.Y - Me.Top < 516 Then
                annuler()
                If responseannuler = vbYes Then
                    inibas()
                    tabl2.Close()
                    toto.Close()
                    tofic.Close()
                    Exit Sub
                End If
            End If
        Loop While ch4 <> "Tend////"
        ' The normal end comes after the prov2 closing line has been handled: it scans prov1 to
        ' its end without being written out.
        toto.Close()
        tofic.Close()
        tabl2.Close()
        ' inibas runs on both the normal and the cancel exits of the comparison pass, but not on
        ' the early return for missing input files.
        inibas()
    End Sub

End Class
