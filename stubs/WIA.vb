' Stand-in for WIA, the Windows Image Acquisition COM library: it acquires from the folder device
' of StubDevice. Only the members that MainForm calls.
Namespace WIA

    Public Enum WiaDeviceType
        ScannerDeviceType = 1
    End Enum

    Public Class CommonDialog

        ''' <summary>
        ''' Throws where there is no scanner; else the first page of the first scanner, or Nothing
        ''' where it has no page (as a cancelled dialog does).
        ''' </summary>
        Public Function ShowAcquireImage(ByVal deviceType As WiaDeviceType) As ImageFile
            Dim s = StubDevice.Scanners()
            If s.Length = 0 Then Throw New InvalidOperationException("Kein WIA-Gerät gefunden.")
            Dim p = StubDevice.Pages(s(0))
            Return If(p.Length = 0, Nothing, New ImageFile(p(0)))
        End Function

    End Class

    Public Class ImageFile

        Private ReadOnly page As String

        Friend Sub New(ByVal page As String)
            Me.page = page
        End Sub

        ''' <summary>The page's extension without the dot.</summary>
        Public ReadOnly Property FileExtension As String
            Get
                Return IO.Path.GetExtension(page).TrimStart("."c)
            End Get
        End Property

        Public Sub SaveFile(ByVal path As String)
            IO.File.Copy(page, path)
        End Sub

    End Class

End Namespace
