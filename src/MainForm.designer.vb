<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tbPfad = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.rbTWAIN = New System.Windows.Forms.RadioButton()
        Me.rbWIA = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.bTestscan = New System.Windows.Forms.Button()
        Me.bPfadWaehlen = New System.Windows.Forms.Button()
        Me.bScannerWaehlen = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 206)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Archivpfad:"
        '
        'tbPfad
        '
        Me.tbPfad.Location = New System.Drawing.Point(16, 222)
        Me.tbPfad.Name = "tbPfad"
        Me.tbPfad.Size = New System.Drawing.Size(205, 20)
        Me.tbPfad.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 256)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(193, 26)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Hier werden die Dateien abgelegt. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dieser Pfad sollte für alle verfügbar sein"
        '
        'rbTWAIN
        '
        Me.rbTWAIN.AutoSize = True
        Me.rbTWAIN.Location = New System.Drawing.Point(155, 11)
        Me.rbTWAIN.Name = "rbTWAIN"
        Me.rbTWAIN.Size = New System.Drawing.Size(54, 17)
        Me.rbTWAIN.TabIndex = 5
        Me.rbTWAIN.TabStop = True
        Me.rbTWAIN.Text = "Twain"
        Me.rbTWAIN.UseVisualStyleBackColor = True
        '
        'rbWIA
        '
        Me.rbWIA.AutoSize = True
        Me.rbWIA.Location = New System.Drawing.Point(103, 11)
        Me.rbWIA.Name = "rbWIA"
        Me.rbWIA.Size = New System.Drawing.Size(46, 17)
        Me.rbWIA.TabIndex = 6
        Me.rbWIA.TabStop = True
        Me.rbWIA.Text = "WIA"
        Me.rbWIA.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Scannen über:"
        '
        'bTestscan
        '
        Me.bTestscan.Image = Global.BriroVel.My.Resources.Resources.scanner
        Me.bTestscan.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bTestscan.Location = New System.Drawing.Point(13, 293)
        Me.bTestscan.Name = "bTestscan"
        Me.bTestscan.Size = New System.Drawing.Size(248, 23)
        Me.bTestscan.TabIndex = 8
        Me.bTestscan.Text = "Testscan"
        Me.bTestscan.UseVisualStyleBackColor = True
        '
        'bPfadWaehlen
        '
        Me.bPfadWaehlen.Image = Global.BriroVel.My.Resources.Resources.folder_open_find
        Me.bPfadWaehlen.Location = New System.Drawing.Point(227, 220)
        Me.bPfadWaehlen.Name = "bPfadWaehlen"
        Me.bPfadWaehlen.Size = New System.Drawing.Size(32, 24)
        Me.bPfadWaehlen.TabIndex = 3
        Me.bPfadWaehlen.UseVisualStyleBackColor = True
        '
        'bScannerWaehlen
        '
        Me.bScannerWaehlen.Image = Global.BriroVel.My.Resources.Resources.scanner_search
        Me.bScannerWaehlen.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.bScannerWaehlen.Location = New System.Drawing.Point(15, 101)
        Me.bScannerWaehlen.Name = "bScannerWaehlen"
        Me.bScannerWaehlen.Size = New System.Drawing.Size(246, 95)
        Me.bScannerWaehlen.TabIndex = 0
        Me.bScannerWaehlen.Text = "Standardscanner auswählen"
        Me.bScannerWaehlen.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bScannerWaehlen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(60, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(180, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Nutzung der Scannertreiber, welche "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Windows interne Scanfunktion"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(60, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(166, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "manuell installiert werden müssen."
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "WIA="
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 62)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Twain="
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(272, 333)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.bTestscan)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rbWIA)
        Me.Controls.Add(Me.rbTWAIN)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.bPfadWaehlen)
        Me.Controls.Add(Me.tbPfad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bScannerWaehlen)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SYRINEX-Scanner"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bScannerWaehlen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tbPfad As System.Windows.Forms.TextBox
    Friend WithEvents bPfadWaehlen As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents fbd As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents rbTWAIN As System.Windows.Forms.RadioButton
    Friend WithEvents rbWIA As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents bTestscan As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
