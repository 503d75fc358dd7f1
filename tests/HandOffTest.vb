Imports System.IO
Imports Xunit

' `BriroVel.exe job42` scans through the stored interface and writes job42.txt; on its way
' it runs the first start (Dokumente as Archivpfad) and, under TWAIN, the choice of the scanner.
Public Class HandOffTest

    <Fact>
    Public Sub Job42ScansThroughTheStoredInterfaceAndListsTheArchivePaths()
        Dim root = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim app = Path.Combine(root, "app")
        Dim home = Path.Combine(root, "home")
        Dim device = Path.Combine(root, "device")
        Dim scanner = Path.Combine(device, "Testscanner")
        Directory.CreateDirectory(app)
        Directory.CreateDirectory(home)
        Directory.CreateDirectory(scanner)
        For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
            File.Copy(f, Path.Combine(app, Path.GetFileName(f)))
        Next
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Shipped", "BriroVel.exe.config"), Path.Combine(app, "BriroVel.exe.config"), True)
        Dim pages = {Path.Combine(scanner, "1.jpg"), Path.Combine(scanner, "2.jpg")}
        File.WriteAllText(pages(0), "Seite 1")
        File.WriteAllText(pages(1), "Seite 2")
        Dim archive = Path.Combine(app, "Dokumente")

        ' A first start scans through WIA: the first page of the first scanner.
        Dim paths = RunJob42(app, home, device)
        Assert.Single(paths)
        Assert.Equal(archive, Path.GetDirectoryName(paths(0)))
        Assert.Matches("^\d{8}_\d{6}\.jpg$", Path.GetFileName(paths(0)))
        Assert.Equal("Seite 1", File.ReadAllText(paths(0)))
        Assert.Contains(archive, File.ReadAllText(Path.Combine(app, "BriroVel.exe.config")))

        ' The interface was saved at exit; stored as TWAIN, the next run chooses the scanner and scans every page.
        Dim userConfig = Directory.GetFiles(home, "user.config", SearchOption.AllDirectories).Single()
        Dim settings = File.ReadAllText(userConfig)
        Assert.Contains("<value>WIA</value>", settings)
        File.WriteAllText(userConfig, settings.Replace("<value>WIA</value>", "<value>TWAIN</value>"))

        paths = RunJob42(app, home, device)
        Assert.Equal(2, paths.Length)
        Assert.All(paths, Sub(p) Assert.Equal(archive, Path.GetDirectoryName(p)))
        Assert.Equal({"Seite 1", "Seite 2"}, paths.Select(Function(p) File.ReadAllText(p)))
        Assert.Contains("<value>Testscanner</value>", File.ReadAllText(userConfig))
    End Sub

    ''' <summary>Runs `mono BriroVel.exe job42` in app and returns the lines of job42.txt.</summary>
    Private Shared Function RunJob42(ByVal app As String, ByVal home As String, ByVal device As String) As String()
        Dim start = New ProcessStartInfo("mono", "BriroVel.exe job42") With {.WorkingDirectory = app, .UseShellExecute = False}
        start.EnvironmentVariables("HOME") = home
        start.EnvironmentVariables("STUB_SCANNER_DIR") = device
        Using p = Process.Start(start)
            If Not p.WaitForExit(60000) Then p.Kill()
            Assert.True(p.HasExited AndAlso p.ExitCode = 0, "BriroVel.exe job42 did not end by itself with exit code 0")
        End Using
        Return File.ReadAllLines(Path.Combine(app, "job42.txt"))
    End Function

End Class
