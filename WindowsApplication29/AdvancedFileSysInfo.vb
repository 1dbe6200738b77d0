Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Wraps one path held in OriginalPath. Name, Exists and Delete each build a fresh FileInfo from
''' it, so nothing about the file is cached between calls.
''' </summary>
Public Class AdvancedFileSysInfo
    Inherits System.IO.FileSystemInfo

    ''' <summary>
    ''' The Boolean argument is unused. It exists only so the structure can have a constructor that
    ''' sets every field to zero or Nothing.
    ''' </summary>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer
        <MarshalAs(UnmanagedType.LPStr)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.LPStr)> Public szTypeName As String
        Public Sub New(ByVal B As Boolean)
            hIcon = IntPtr.Zero
            iIcon = 0
            dwAttributes = 0
            szDisplayName = Nothing
            szTypeName = Nothing
        End Sub
    End Structure
    <FlagsAttribute()> Private Enum SHGFI
        SmallIcon = &H1
        LargeIcon = &H0
        Icon = &H100
        DisplayName = &H200
        TypeName = &H400
        SysIconIndex = &H4000
        UseFileAttributes = &H10
    End Enum

    ''' <summary>
    ''' These values are local to this class. GetIcon turns them into SHGFI flags, and they never
    ''' reach the shell as they are.
    ''' </summary>
    Public Enum IconType As Integer
        SmallIcon = -1
        LargeIcon = 0
    End Enum

    Private Declare Auto Function SHGetFileInfo Lib "shell32" (ByVal pszPath As String, _
       ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, _
       ByVal cbFileInfo As Integer, ByVal uFlagsn As SHGFI) As Integer

    Public Overrides ReadOnly Property Name() As String
        Get
            Dim oInfo As System.IO.FileInfo = New System.IO.FileInfo(Me.OriginalPath)
            Name = oInfo.Name
            oInfo = Nothing
        End Get
    End Property

    Public Overrides Sub Delete()
        Dim oInfo As System.IO.FileInfo = New System.IO.FileInfo(Me.OriginalPath)
        oInfo.Delete()
        oInfo = Nothing
    End Sub

    Public Overrides ReadOnly Property Exists() As Boolean
        Get
            Dim oInfo As System.IO.FileInfo = New System.IO.FileInfo(Me.OriginalPath)
            Exists = oInfo.Exists
            oInfo = Nothing
        End Get
    End Property

    ''' <summary>
    ''' When MustExist is True and the file is absent, this returns Nothing. Otherwise the icon is
    ''' looked up by extension alone.
    ''' </summary>
    Public ReadOnly Property AssociatedIcon(ByVal IconSize As IconType, Optional ByVal MustExist As Boolean = True) As Drawing.Icon
        Get
            If MustExist = True Then
                If Me.Exists() = True Then
                    Dim oInfo As System.IO.FileInfo = New System.IO.FileInfo(Me.OriginalPath)
                    AssociatedIcon = Me.GetIcon(oInfo.Extension, IconSize)
                    oInfo = Nothing
                Else
                    AssociatedIcon = Nothing
                End If
            Else
                Dim oInfo As System.IO.FileInfo = New System.IO.FileInfo(Me.OriginalPath)
                AssociatedIcon = Me.GetIcon(oInfo.Extension, IconSize)
                oInfo = Nothing
            End If
        End Get
    End Property

    Private Function GetIcon(ByVal Path As String, Optional ByVal Ico As IconType = IconType.SmallIcon) As System.Drawing.Icon
        Dim fi As New SHFILEINFO(True)
        Dim iSize As Integer = System.Runtime.InteropServices.Marshal.SizeOf(fi)
        Dim uFlags As SHGFI
        ' UseFileAttributes makes the shell resolve the icon from the extension text instead of
        ' opening a file. For example, Icon Or UseFileAttributes plus SmallIcon gives &H111.
        uFlags = SHGFI.Icon Or SHGFI.UseFileAttributes
        If Ico = IconType.SmallIcon Then
            uFlags += SHGFI.SmallIcon
        Else
            ' LargeIcon is zero, so adding it leaves the flags unchanged.
            uFlags += SHGFI.LargeIcon
        End If

        SHGetFileInfo(Path, 256, fi, iSize, uFlags)

        Return System.Drawing.Icon.FromHandle(fi.hIcon)
    End Function

    ''' <summary>
    ''' Looks up the extension's default value under ClassesRoot, then reads that class's
    ''' DefaultIcon default value. For example, ".txt" might lead to "txtfile\DefaultIcon". Returns
    ''' "" if either key is missing.
    ''' </summary>
    Private Function ExtractDefaultIcon() As String
        Dim rk As RegistryKey
        Dim key As RegistryKey
        Dim str As String

        rk = Registry.ClassesRoot
        str = ""

        key = rk.OpenSubKey(Me.Extension)
        If key IsNot Nothing Then
            Dim left As String = CStr(key.GetValue(""))
            key.Close()
            key = rk.OpenSubKey(left & "\DefaultIcon")
            If key IsNot Nothing Then
                str = CStr(key.GetValue(""))
                key.Close()
            End If
        End If
        ExtractDefaultIcon = str

        key = Nothing
        rk = Nothing
    End Function

    Public Sub New(ByVal FileName As String)
        MyBase.New()
        Me.OriginalPath = FileName
    End Sub

End Class
