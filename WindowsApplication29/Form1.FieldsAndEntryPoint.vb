' Declares the form's shared state and its startup path. Main runs a new Form1 through
' Application.Run, the constructor enables visual styles before building the controls, and Dispose
' releases the designer's components. The fields hold flags, counters, growable lists, fixed
' arrays and 26 FileSystemWatcher instances, all created with the form.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Security
Imports System.Web
Imports System.Xml.Serialization
Imports System.IO
Imports System.Threading
Imports System.ServiceProcess
Imports System.Configuration.Install 
Imports AxWMPLib
Imports RefEdit
Imports Microsoft.Vbe.Interop.Forms
Imports System.Net.Mail
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Collections
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Managed components are released only on explicit disposal (disposing True); base disposal
    ''' runs on every path.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The check handles a form whose designer never created a components container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    Dim permno As Boolean = False
    Dim envmod As New ArrayList
    Dim anim As Integer = 0
    Dim animinter As Integer = 100
    Dim timpat As Boolean = False
    Dim todel As Boolean = False
    Dim rtg As Boolean = True
    ''' <summary>
    ''' 1000 is only the starting capacity; the ArrayList grows past it as items are added.
    ''' </summary>
    Dim gn As New ArrayList(1000)
    Dim gnVal As New ArrayList(1000)
    Dim gnVald As New ArrayList(1000)
    Dim load2 As Boolean = False
    Dim firstList As New ArrayList(1000)
    Dim secondList As New ArrayList(1000)
    ''' <summary>
    ''' VB array bounds are upper indices, so slotValues has six slots (0 to 5) and each rac array
    ''' has 27 (0 to 26).
    ''' </summary>
    Dim slotValues(5) As Object
    Dim racins(26) As String
    Dim racdow(26) As String
    Dim racsur(26) As String
    Dim racdw(26) As String
    Dim abort As Boolean = False
    Dim abando As Boolean = False
    Dim prgdemqw As Boolean = False
    Dim ites As Integer = 0
    Dim ites2 As Boolean = False
    ''' <summary>
    ''' A FileSystemWatcher raises no events until its Path is set and EnableRaisingEvents is True.
    ''' </summary>
    Dim watchfolder As New FileSystemWatcher
    Dim watchfolder1 As New FileSystemWatcher
    Dim watchfolder2 As New FileSystemWatcher
    Dim watchfolder3 As New FileSystemWatcher
    Dim watchfolder4 As New FileSystemWatcher
    Dim watchfolder5 As New FileSystemWatcher
    Dim watchfolder6 As New FileSystemWatcher
    Dim watchfolder7 As New FileSystemWatcher
    Dim watchfolder8 As New FileSystemWatcher
    Dim watchfolder9 As New FileSystemWatcher
    Dim watchfolder10 As New FileSystemWatcher
    Dim watchfolder11 As New FileSystemWatcher
    Dim watchfolder12 As New FileSystemWatcher
    Dim watchfolder13 As New FileSystemWatcher
    Dim watchfolder14 As New FileSystemWatcher
    Dim watchfolder15 As New FileSystemWatcher
    Dim watchfolder16 As New FileSystemWatcher
    Dim watchfolder17 As New FileSystemWatcher
    Dim watchfolder18 As New FileSystemWatcher
    Dim watchfolder19 As New FileSystemWatcher
    Dim watchfolder20 As New FileSystemWatcher
    Dim watchfolder21 As New FileSystemWatcher
    Dim watchfolder22 As New FileSystemWatcher
    Dim watchfolder23 As New FileSystemWatcher
    Dim watchfolder24 As New FileSystemWatcher
    Dim watchfolder25 As New FileSystemWatcher

    ''' <summary>
    ''' Windows Forms and ActiveX controls need a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run blocks until this form closes, which ends the program.
        Application.Run(New Form1)
    End Sub
    
    Public Sub New()
        MyBase.New()
        ' Visual styles must be enabled before InitializeComponent creates the controls for themed
        ' rendering to apply.
        Application.EnableVisualStyles()  'Looks better under Windows XP
        InitializeComponent()
    End Sub

End Class
