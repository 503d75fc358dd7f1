' Acquires scanned images through TWAIN or WIA and stores them in an archive folder that can be
' configured. The chosen interface and TWAIN source are kept in My.Settings, while AppconfigHelper
' reads and writes the archive folder in the application config. Started with a command-line
' argument, the form scans once at load, writes the stored paths to a text file named after that
' argument and closes. Otherwise it stays open for choosing the scanner and folder and for test
' scans. Both scan routines return the stored paths, or Nothing when the archive folder is
' unreachable.
Imports WIA
Imports Twain = TwainLib.TwainOperations
Imports System.IO


Public Class MainForm

    Public Structure Uebergabe
        Public Vorgang As Integer
        Public Adresse As Integer
        Public Geraet As Integer
    End Structure

    Private Sub MainForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Setting Checked raises the shared CheckedChanged handler, so the button state and
            ' the ScannenUeber setting match before anything else runs.
            If My.Settings.ScannenUeber = "TWAIN" Then rbTWAIN.Checked = True Else rbWIA.Checked = True
            ' With TWAIN and no stored source, the user must pick one so ScanImages has a source
            ' name.
            If My.Settings.scan = "" And rbTWAIN.Checked Then Call ScannerWaehlen()

            Dim _Archivpfad As String = AppconfigHelper.ReadConfigValue("Archivpfad")
            ' An empty value falls back to a "Dokumente" folder beside the executable, created if
            ' needed and persisted so the scan routines read the same path.
            If _Archivpfad = "" Then
                _Archivpfad = IO.Path.Combine(Application.StartupPath, "Dokumente")
                If IO.Directory.Exists(_Archivpfad) = False Then
                    IO.Directory.CreateDirectory(_Archivpfad)
                End If
                AppconfigHelper.WriteConfigValue("Archivpfad", _Archivpfad)
            End If

            tbPfad.Text = _Archivpfad

            Dim Args As String() = Environment.GetCommandLineArgs()
            ' Args(0) is the executable, so a second element means another program started the
            ' form; argument "job7" yields job7.txt in the startup folder.
            If Args.Length > 1 Then
                Dim Pfade() As String
                If rbTWAIN.Checked = True Then
                    Pfade = ScannenTWAIN()
                Else
                    Pfade = ScannenWIA()
                End If


                ' Where the archive folder is missing, the scan gives Nothing and the file is written empty.
                Dim PayloadString = If(Pfade Is Nothing, "", String.Join(Environment.NewLine, Pfade))
                Dim _PayloadPath = Path.Combine(Application.StartupPath, Args(1) & ".txt")
                ' Deleting first keeps a caller from reading a stale list left by an earlier run
                ' with the same argument.
                If File.Exists(_PayloadPath) Then File.Delete(_PayloadPath)
                File.WriteAllText(_PayloadPath, PayloadString, System.Text.Encoding.UTF8)

                Me.Close()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function ScannenTWAIN() As String()
        Dim Pfade = New List(Of String)

        ' An unavailable scanner returns the empty list, so callers get an empty array rather than
        ' Nothing.
        If Not Twain.ScannerVerfuegbar Then
            MessageBox.Show("Scanner nicht verfügbar.", "SYRINEX-Scanner", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim Scanpfade = Twain.ScanImages(".jpg", True, My.Settings.scan)
            Dim _Archivpfad = AppconfigHelper.ReadConfigValue("Archivpfad")
            If IO.Directory.Exists(_Archivpfad) = False Then
                MessageBox.Show(String.Format("Pfad für Dokumentenablage ist nicht erreichbar:{0}{1}", Environment.NewLine, _Archivpfad), "Pfad nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Else
                For Each sp In Scanpfade
                    Dim dp = IO.Path.Combine(_Archivpfad, IO.Path.GetFileName(sp))
                    ' File.Copy without overwrite throws if a file of that name is already in the
                    ' archive.
                    System.IO.File.Copy(sp, dp)
                    Pfade.Add(dp)
                Next
            End If
        End If
        Return Pfade.ToArray
    End Function

    Private Function ScannenWIA() As String()
        ' Stays empty when no image is acquired, so the result is then a one-element array holding
        ' an empty string.
        Dim Pfad = String.Empty
        Dim Scanner As New WIA.CommonDialog
        Dim Image As WIA.ImageFile = Nothing
        Try
            Image = Scanner.ShowAcquireImage(WIA.WiaDeviceType.ScannerDeviceType)
        Catch ex As Exception
            MessageBox.Show("Ein Fehler ist aufgetreten! Überprüfen Sie ob das Gerät Eingeschaltet und angeschlossen ist." & Environment.NewLine & Environment.NewLine & ex.Message)
        End Try
        If Image IsNot Nothing Then
            Pfad = AppconfigHelper.ReadConfigValue("Archivpfad")
            If IO.Directory.Exists(Pfad) = False Then
                MessageBox.Show(String.Format("Pfad für Dokumentenablage ist nicht erreichbar:{0}{1}", Environment.NewLine, Pfad), "Pfad nicht erreichbar", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            Else
                ' The name is day, month, year, underscore, hour, minute and second plus the
                ' image's own extension, so two scans within one second get the same name.
                Pfad = Path.Combine(Pfad, Date.Now.ToString("ddMMyyyy_HHmmss") & "." & Image.FileExtension)
                Image.SaveFile(Pfad)
            End If
        Else
            MessageBox.Show("Es wurde kein Bild erfasst!", "Information")
        End If
        Return {Pfad}
    End Function

    Private Sub bScannerWaehlen_Click(sender As System.Object, e As System.EventArgs) Handles bScannerWaehlen.Click
        Call ScannerWaehlen()
    End Sub

    Private Sub ScannerWaehlen()
        If rbTWAIN.Checked Then
            Dim s As String
            Try
                s = Twain.GetScanSource()
                ' GetScanSource reports failures as text starting with "Fehler" and no choice as
                ' an empty string; only a real source name is saved.
                If s.StartsWith("Fehler") = False And s <> "" Then
                    My.Settings.scan = s
                    My.Settings.Save()
                Else
                    If s = "" Then
                        MessageBox.Show("Kein Scanner ausgewählt. Haben Sie die Software Ihres Scanners an diesem Computer installiert? Prüfen Sie ob Windows den Scanner anzeigt.", "Kein Scanner gewählt", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        MessageBox.Show(s, "Fehler")
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Fehler")
            End Try
        End If
    End Sub

    Private Sub bPfadWaehlen_Click(sender As System.Object, e As System.EventArgs) Handles bPfadWaehlen.Click
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As String = fbd.SelectedPath
            AppconfigHelper.WriteConfigValue("Archivpfad", s)
            tbPfad.Text = s
        End If
    End Sub

    Private Sub rbTWAIN_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbTWAIN.CheckedChanged, rbWIA.CheckedChanged
        If rbTWAIN.Checked Then
            bScannerWaehlen.Enabled = True
            My.Settings.ScannenUeber = "TWAIN"
        Else
            ' WIA picks its device in its own acquire dialog, so source selection applies only to
            ' TWAIN.
            bScannerWaehlen.Enabled = False
            My.Settings.ScannenUeber = "WIA"
        End If
    End Sub

    Private Sub bTestscan_Click(sender As System.Object, e As System.EventArgs) Handles bTestscan.Click
        If rbTWAIN.Checked = True Then
            Dim Pfade = ScannenTWAIN()
            ' Nothing means the archive folder was unreachable and a message was already shown.
            If Pfade IsNot Nothing Then MessageBox.Show(String.Join(Environment.NewLine, Pfade))
        Else
            Dim Pfade = ScannenWIA()
            If Pfade IsNot Nothing Then MessageBox.Show(String.Join(Environment.NewLine, Pfade))
        End If
    End Sub

End Class
