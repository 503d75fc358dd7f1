' Stand-in for TwainLib, which drives TWAIN scanner drivers: it scans from the folder device of
' StubDevice. Only the members that MainForm calls.
Namespace TwainLib

    Public Class TwainOperations

        Public Shared Function ScannerVerfuegbar() As Boolean
            Return StubDevice.Scanners().Length > 0
        End Function

        ''' <summary>
        ''' Stands for TWAIN's source dialog: the first scanner's name, "" where there is none, and a
        ''' text beginning with "Fehler" where there is no device.
        ''' </summary>
        Public Shared Function GetScanSource() As String
            If StubDevice.Folder() Is Nothing Then Return "Fehler: STUB_SCANNER_DIR nennt keinen Ordner."
            Dim s = StubDevice.Scanners()
            Return If(s.Length = 0, "", IO.Path.GetFileName(s(0)))
        End Function

        ''' <summary>
        ''' Copies each page of the scanner named source to a new file in the temp folder and
        ''' returns their paths in page order; a scanner that isn't there scans no page.
        ''' showUI is taken and ignored.
        ''' </summary>
        Public Shared Function ScanImages(ByVal extension As String, ByVal showUI As Boolean, ByVal source As String) As String()
            Dim scanner = StubDevice.Scanners().FirstOrDefault(Function(s) IO.Path.GetFileName(s) = source)
            If scanner Is Nothing Then Return {}
            Return StubDevice.Pages(scanner).Select(
                Function(page)
                    Dim target = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & extension)
                    IO.File.Copy(page, target)
                    Return target
                End Function).ToArray()
        End Function

    End Class

End Namespace
