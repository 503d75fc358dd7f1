' Stand-in for a scanner device, shared by the WIA and TwainLib stand-ins: the folder that the
' environment variable STUB_SCANNER_DIR names. Each of its sub-folders is a scanner, named by the
' folder's name; its files, in name order, are the pages that it scans.
Friend Module StubDevice

    ''' <summary>The device's folder, or Nothing where STUB_SCANNER_DIR is unset or names no folder.</summary>
    Function Folder() As String
        Dim dir = Environment.GetEnvironmentVariable("STUB_SCANNER_DIR")
        If String.IsNullOrEmpty(dir) OrElse Not IO.Directory.Exists(dir) Then Return Nothing
        Return dir
    End Function

    ''' <summary>The scanners' folders in name order; none where there is no device.</summary>
    Function Scanners() As String()
        Dim dir = Folder()
        If dir Is Nothing Then Return {}
        Return IO.Directory.GetDirectories(dir).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray()
    End Function

    ''' <summary>The pages of a scanner's folder in name order.</summary>
    Function Pages(ByVal scanner As String) As String()
        Return IO.Directory.GetFiles(scanner).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray()
    End Function

End Module
