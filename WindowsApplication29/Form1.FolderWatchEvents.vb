' Reacts to file-system watcher notifications for the form. Each handler first moves itself onto
' the window's thread and normalizes the path. It then drops the event if the path falls under the
' exclusion list that matches the mode in quoi. Otherwise it logs the path to ListBox5 and
' refreshes three status labels with the file's size, a file count and the running kilobyte total
' kept in taillefich. In mode 3, logchange2 also checks the file against the rule rows of
' ListView20 and deletes it, either at once or after a confirmation routine sets shdb1 to 1.
' logchange3 and logrename share the filtering and logging but show different label text and
' suppress errors with On Error Resume Next.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports System.Web
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Math
Imports System.Data.SqlClient
Imports System.Net.Mail


Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Handles a FileSystemEventHandler notification. It filters, logs and updates the labels, and
    ''' in mode 3 also applies the deletion rules from ListView20.
    ''' </summary>
    Private Sub logchange2(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        ' Les watchers appellent depuis d'autres threads : le travail se fait sur celui de la fenêtre
        If InvokeRequired Then BeginInvoke(New IO.FileSystemEventHandler(AddressOf logchange2), source, e) : Return
        Dim chem As String = e.FullPath.Replace("/", "\") ' Mono joint le nom au dossier surveillé par "/"
        Dim chemin As String
        Dim f As New FileInfo(chem)
        ' quoi picks the exclusion list: 1 uses ListBox3, 2 uses ListBox2, 3 uses ListBox1 and 4
        ' uses ListBox6. Any other value filters nothing.
        Select Case quoi
            Case 1
                For Each chemin In ListBox3.Items
                    ' Case-insensitive prefix test by characters. With entry "C:\Data" and path
                    ' "c:\data\logs\a.txt", Mid gives "c:\data", the lowered strings match and 18
                    ' >= 7, so the event is ignored. The entry "C:\Data" also covers "C:\Data2\x".
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        ' An excluded path leaves the handler before any logging, counting or
                        ' deletion.
                        Return

                    End If
                Next
            Case 2
                For Each chemin In ListBox2.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 3
                For Each chemin In ListBox1.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 4
                For Each chemin In ListBox6.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
        End Select

        ' FileInfo.Length throws when the file is gone, as after a delete event. The Try then
        ' skips the remaining label and total updates, but the ListBox5 entries added before it
        ' stay.
        Try
            ' In modes 2 and 3, each event's log entry is preceded by a line built from GetURL.
            If quoi = 3 Or quoi = 2 Then ListBox5.Items.Add("s:" & GetURL)
            ListBox5.Items.Add("---- - " & chem)
            ' The size is shown in kilobytes using floating division, so 1536 bytes displays as
            ' 1.5.
            Label1.Text = chem & " - " & f.Length / 1024 & " Ko - " & lng(187) & " : " & Now
            Label2.Text = lng(166) & " : " & CStr(compterfichiers())
            ' taillefich grows with every accepted event and is never reset here, so Label3 shows
            ' a cumulative total.
            taillefich = taillefich + f.Length / 1024
            Label3.Text = lng(186) & " : " & taillefich
        Catch ex As Exception


        End Try
        ' Update repaints the labels immediately instead of waiting for the message loop, so a
        ' burst of events still shows each change.
        Label1.Update()
        Label2.Update()
        Label3.Update()

        Select Case quoi
            ' Only mode 3 runs the deletion rules. Every row of ListView20 is checked and no match
            ' ends the loop, so several matching rows each act on the file.
            Case 3 'si effacement
                Dim kk As Integer
                ' The row's Text column is compared with the file name only. The folder comes from
                ' the normalized path so that it uses backslashes like the stored rule folders.
                Dim mafile As FileInfo = New FileInfo(chem)
                ' DirectoryName donne ici le chemin complet de Linux : le dossier se prend dans le chemin
                Dim dossier As String = Replace(IO.Path.GetDirectoryName(chem), "/", "\")
                For kk = 0 To ListView20.Items.Count - 1
                    If mafile.Name.ToLower = ListView20.Items(kk).Text.ToLower Then
                        ' SubItems(3) selects the folder test: equal to lng(176) means an exact
                        ' folder match, and anything else means the rule folder or any folder
                        ' beneath it.
                        If ListView20.Items(kk).SubItems(3).Text = lng(176) Then
                            If ListView20.Items(kk).SubItems(2).Text.ToLower = dossier.ToLower Then
                                ' SubItems(1) equal to lng(243) requires confirmation. The avert
                                ' routine is expected to set shdb1 to 1 when deletion is approved.
                                If ListView20.Items(kk).SubItems(1).Text = lng(243) Then
                                    ' shdb1 is cleared first so that an earlier approval cannot
                                    ' carry over to this file.
                                    shdb1 = 0
                                    avert(mafile.Name, ListView20.Items(kk).SubItems(2).Text)
                                    If shdb1 = 1 Then
                                        Try
                                            ' Clearing read-only and similar flags keeps Kill
                                            ' from failing.
                                            mafile.Attributes = FileAttributes.Normal
                                            Kill(mafile.FullName)
                                        Catch exk As System.IO.FileNotFoundException
                                        Catch ex As Exception
                                        End Try

                                        ' If the file still exists after Kill, the user is told.
                                        ' Its full path is then added to envmod and todel is
                                        ' raised for later handling.
                                        If mafile.Exists Then
                                            MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                            envmod.Add(mafile.FullName)
                                            todel = True
                                        End If
                                    End If
                                Else
                                    ' Without the confirmation setting, the file is deleted
                                    ' straight away.
                                    Try
                                        mafile.Attributes = FileAttributes.Normal
                                        Kill(mafile.FullName)
                                    Catch exk As System.IO.FileNotFoundException
                                    Catch ex As Exception
                                    End Try

                                    If mafile.Exists Then
                                        MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                        envmod.Add(mafile.FullName)
                                        todel = True
                                    End If
                                End If
                            End If

                        Else
                            ' Prefix test on the folder: rule folder "C:\In" matches dossier
                            ' "C:\In\Sub". If the rule folder is longer than dossier, Mid returns
                            ' all of dossier and the strings differ.
                            If ListView20.Items(kk).SubItems(2).Text.ToLower = Mid(dossier, 1, Len(ListView20.Items(kk).SubItems(2).Text)).ToLower Then
                                If ListView20.Items(kk).SubItems(1).Text = lng(243) Then
                                    shdb1 = 0
                                    avert2(mafile.Name, ListView20.Items(kk).SubItems(2).Text)
                                    If shdb1 = 1 Then
                                        Try

                                            mafile.Attributes = FileAttributes.Normal
                                            Kill(mafile.FullName)
                                        Catch exk As System.IO.FileNotFoundException

                                        Catch ex As Exception

                                        End Try
                                        If mafile.Exists Then
                                            MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                            envmod.Add(mafile.FullName)
                                            todel = True
                                        End If
                                    End If
                                Else
                                    Try

                                        mafile.Attributes = FileAttributes.Normal
                                        Kill(mafile.FullName)
                                    Catch exk As System.IO.FileNotFoundException

                                    Catch ex As Exception

                                    End Try
                                    If mafile.Exists Then
                                        MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                        envmod.Add(mafile.FullName)
                                        todel = True
                                    End If
                                End If
                            End If
                            ' This test is independent of the prefix test above, so both can run
                            ' for one row. A second Kill then hits the caught
                            ' FileNotFoundException.
                            If ListView20.Items(kk).SubItems(2).Text.ToLower = lng(519).ToLower Then
                                If ListView20.Items(kk).SubItems(1).Text = lng(243) Then
                                    shdb1 = 0
                                    avert3(mafile.Name, ListView20.Items(kk).SubItems(2).Text)
                                    If shdb1 = 1 Then
                                        Try
                                            mafile.Attributes = FileAttributes.Normal
                                            Kill(mafile.FullName)
                                        Catch exk As System.IO.FileNotFoundException

                                        Catch ex As Exception

                                        End Try
                                        If mafile.Exists Then
                                            MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                            envmod.Add(mafile.FullName)
                                            todel = True
                                        End If
                                    End If
                                Else
                                    Try
                                        mafile.Attributes = FileAttributes.Normal
                                        Kill(mafile.FullName)
                                    Catch exk As System.IO.FileNotFoundException
                                    Catch ex As Exception

                                    End Try
                                    If mafile.Exists Then
                                        MsgBox(lng(515) & " " & """" & mafile.Name & """" & " " & lng(527) & Chr(13) & lng(516) & Chr(13) & lng(517))
                                        envmod.Add(mafile.FullName)
                                        todel = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
        End Select


    End Sub

    ''' <summary>
    ''' Same filtering, logging and totals as logchange2, with lng(188) in Label1 and no deletion
    ''' step.
    ''' </summary>
    Private Sub logchange3(ByVal source As Object, ByVal e As System.IO.FileSystemEventArgs)
        If InvokeRequired Then BeginInvoke(New IO.FileSystemEventHandler(AddressOf logchange3), source, e) : Return
        Dim chem As String = e.FullPath.Replace("/", "\")
        ' From here on, a failing statement is skipped. A missing file leaves Label1 and
        ' taillefich unchanged while Label2 and Label3 still refresh.
        On Error Resume Next

        Dim chemin As String
        Dim f As New FileInfo(chem)
        Select Case quoi
            Case 1
                For Each chemin In ListBox3.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 2
                For Each chemin In ListBox2.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 3
                For Each chemin In ListBox1.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 4
                For Each chemin In ListBox6.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
        End Select

        If quoi = 2 Or quoi = 3 Then ListBox5.Items.Add("s:" & GetURL)
        ListBox5.Items.Add("---- - " & chem)
        Label1.Text = chem & " - " & f.Length / 1024 & " Ko - " & lng(188) & " : " & Now
        Label2.Text = lng(166) & " : " & CStr(compterfichiers())
        taillefich = taillefich + f.Length / 1024
        Label3.Text = lng(186) & " : " & taillefich
        Label1.Update()
        Label2.Update()
        Label3.Update()

    End Sub

    ''' <summary>
    ''' Handles renames. It is declared Public, unlike the other two handlers.
    ''' </summary>
    Public Sub logrename(ByVal source As Object, ByVal e As System.IO.RenamedEventArgs)
        If InvokeRequired Then BeginInvoke(New IO.RenamedEventHandler(AddressOf logrename), source, e) : Return
        ' For a rename, FullPath is the new name, so filtering, logging and size all use the new
        ' path.
        Dim chem As String = e.FullPath.Replace("/", "\")

        On Error Resume Next

        Dim chemin As String
        Dim f As New FileInfo(chem)
        Select Case quoi
            Case 1
                For Each chemin In ListBox3.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 2
                For Each chemin In ListBox2.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 3
                For Each chemin In ListBox1.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
            Case 4
                For Each chemin In ListBox6.Items
                    If chemin.ToLower = Mid(chem, 1, Len(chemin)).ToLower _
                        And Len(chem) >= Len(chemin) Then
                        Return
                    End If
                Next
        End Select

        If quoi = 2 Or quoi = 3 Then ListBox5.Items.Add("s:" & GetURL)
        ListBox5.Items.Add("---- - " & chem)
        ' Same display as the other handlers, with lng(189) as the event text.
        Label1.Text = chem & " - " & f.Length / 1024 & " Ko - " & lng(189) & " : " & Now
        Label2.Text = lng(166) & " : " & CStr(compterfichiers())
        taillefich = taillefich + f.Length / 1024
        Label3.Text = lng(186) & " : " & taillefich
        Label1.Update()
        Label2.Update()
        Label3.Update()
    End Sub

End Class
