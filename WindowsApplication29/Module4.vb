Module Module4

    ' adresse affichée par le navigateur : la dernière tapée dans Internet Explorer (url1), "" sinon
    Public Function GetURL() As String
        Try
            Return CStr(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\TypedURLs").GetValue("url1", ""))
        Catch
            Return ""
        End Try
    End Function

End Module
