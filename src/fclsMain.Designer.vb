Partial Public Class fclsMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents menFile As System.Windows.Forms.MenuItem
    Friend WithEvents menFileCheckForUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents menFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents menHelp As System.Windows.Forms.MenuItem
    Friend WithEvents menHelpHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents menHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents grpColorTests As System.Windows.Forms.GroupBox
    Friend WithEvents grpBlackAndWhiteTests As System.Windows.Forms.GroupBox
    Friend WithEvents grpLCDPixelTests As System.Windows.Forms.GroupBox
    Friend WithEvents grpTestInformation As System.Windows.Forms.GroupBox
    Friend WithEvents lblTestInformation As System.Windows.Forms.Label
    Friend WithEvents btnBoxes As System.Windows.Forms.Button
    Friend WithEvents btnCircles As System.Windows.Forms.Button
    Friend WithEvents btnColors As System.Windows.Forms.Button
    Friend WithEvents btnCrosshairs As System.Windows.Forms.Button
    Friend WithEvents btnVerticalLines As System.Windows.Forms.Button
    Friend WithEvents btnDiagonalLines As System.Windows.Forms.Button
    Friend WithEvents btnBlack As System.Windows.Forms.Button
    Friend WithEvents btnWhite As System.Windows.Forms.Button
    Friend WithEvents btn50Grey As System.Windows.Forms.Button
    Friend WithEvents btnGreys As System.Windows.Forms.Button
    Friend WithEvents btnBlue As System.Windows.Forms.Button
    Friend WithEvents btnGreen As System.Windows.Forms.Button
    Friend WithEvents btnRed As System.Windows.Forms.Button
    Friend WithEvents hlpSMTCHelp As System.Windows.Forms.HelpProvider
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(fclsMain))
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.menFile = New System.Windows.Forms.MenuItem
        Me.menFileCheckForUpdates = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.menFileExit = New System.Windows.Forms.MenuItem
        Me.menHelp = New System.Windows.Forms.MenuItem
        Me.menHelpHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.menHelpAbout = New System.Windows.Forms.MenuItem
        Me.grpColorTests = New System.Windows.Forms.GroupBox
        Me.btnBoxes = New System.Windows.Forms.Button
        Me.btnCircles = New System.Windows.Forms.Button
        Me.btnColors = New System.Windows.Forms.Button
        Me.btnCrosshairs = New System.Windows.Forms.Button
        Me.btnVerticalLines = New System.Windows.Forms.Button
        Me.btnDiagonalLines = New System.Windows.Forms.Button
        Me.grpBlackAndWhiteTests = New System.Windows.Forms.GroupBox
        Me.btnBlack = New System.Windows.Forms.Button
        Me.btnWhite = New System.Windows.Forms.Button
        Me.btn50Grey = New System.Windows.Forms.Button
        Me.btnGreys = New System.Windows.Forms.Button
        Me.grpLCDPixelTests = New System.Windows.Forms.GroupBox
        Me.btnBlue = New System.Windows.Forms.Button
        Me.btnGreen = New System.Windows.Forms.Button
        Me.btnRed = New System.Windows.Forms.Button
        Me.grpTestInformation = New System.Windows.Forms.GroupBox
        Me.lblTestInformation = New System.Windows.Forms.Label
        Me.hlpSMTCHelp = New System.Windows.Forms.HelpProvider
        Me.grpColorTests.SuspendLayout()
        Me.grpBlackAndWhiteTests.SuspendLayout()
        Me.grpLCDPixelTests.SuspendLayout()
        Me.grpTestInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menFile, Me.menHelp})
        '
        'menFile
        '
        Me.menFile.Index = 0
        Me.menFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menFileCheckForUpdates, Me.MenuItem3, Me.menFileExit})
        Me.menFile.Text = "&File"
        '
        'menFileCheckForUpdates
        '
        Me.menFileCheckForUpdates.Index = 0
        Me.menFileCheckForUpdates.Text = "Check For &Updates..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 1
        Me.MenuItem3.Text = "-"
        '
        'menFileExit
        '
        Me.menFileExit.Index = 2
        Me.menFileExit.Text = "E&xit"
        '
        'menHelp
        '
        Me.menHelp.Index = 1
        Me.menHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menHelpHelp, Me.MenuItem4, Me.menHelpAbout})
        Me.menHelp.Text = "&Help"
        '
        'menHelpHelp
        '
        Me.menHelpHelp.Index = 0
        Me.menHelpHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.menHelpHelp.Text = "H&elp"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'menHelpAbout
        '
        Me.menHelpAbout.Index = 2
        Me.menHelpAbout.Text = "&About..."
        '
        'grpColorTests
        '
        Me.grpColorTests.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnBoxes, Me.btnCircles, Me.btnColors, Me.btnCrosshairs, Me.btnVerticalLines, Me.btnDiagonalLines})
        Me.grpColorTests.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpColorTests.Location = New System.Drawing.Point(8, 8)
        Me.grpColorTests.Name = "grpColorTests"
        Me.grpColorTests.Size = New System.Drawing.Size(328, 112)
        Me.grpColorTests.TabIndex = 0
        Me.grpColorTests.TabStop = False
        Me.grpColorTests.Text = "Color Tests"
        '
        'btnBoxes
        '
        Me.btnBoxes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBoxes.Location = New System.Drawing.Point(16, 24)
        Me.btnBoxes.Name = "btnBoxes"
        Me.btnBoxes.Size = New System.Drawing.Size(88, 32)
        Me.btnBoxes.TabIndex = 2
        Me.btnBoxes.Text = "Boxes"
        '
        'btnCircles
        '
        Me.btnCircles.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCircles.Location = New System.Drawing.Point(120, 24)
        Me.btnCircles.Name = "btnCircles"
        Me.btnCircles.Size = New System.Drawing.Size(88, 32)
        Me.btnCircles.TabIndex = 3
        Me.btnCircles.Text = "Circles"
        '
        'btnColors
        '
        Me.btnColors.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnColors.Location = New System.Drawing.Point(224, 24)
        Me.btnColors.Name = "btnColors"
        Me.btnColors.Size = New System.Drawing.Size(88, 32)
        Me.btnColors.TabIndex = 4
        Me.btnColors.Text = "Colors"
        '
        'btnCrosshairs
        '
        Me.btnCrosshairs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCrosshairs.Location = New System.Drawing.Point(16, 64)
        Me.btnCrosshairs.Name = "btnCrosshairs"
        Me.btnCrosshairs.Size = New System.Drawing.Size(88, 32)
        Me.btnCrosshairs.TabIndex = 5
        Me.btnCrosshairs.Text = "Crosshairs"
        '
        'btnVerticalLines
        '
        Me.btnVerticalLines.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnVerticalLines.Location = New System.Drawing.Point(120, 64)
        Me.btnVerticalLines.Name = "btnVerticalLines"
        Me.btnVerticalLines.Size = New System.Drawing.Size(88, 32)
        Me.btnVerticalLines.TabIndex = 6
        Me.btnVerticalLines.Text = "Vertical Lines"
        '
        'btnDiagonalLines
        '
        Me.btnDiagonalLines.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDiagonalLines.Location = New System.Drawing.Point(224, 64)
        Me.btnDiagonalLines.Name = "btnDiagonalLines"
        Me.btnDiagonalLines.Size = New System.Drawing.Size(88, 32)
        Me.btnDiagonalLines.TabIndex = 7
        Me.btnDiagonalLines.Text = "Diagonal Lines"
        '
        'grpBlackAndWhiteTests
        '
        Me.grpBlackAndWhiteTests.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnBlack, Me.btnWhite, Me.btn50Grey, Me.btnGreys})
        Me.grpBlackAndWhiteTests.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpBlackAndWhiteTests.Location = New System.Drawing.Point(8, 136)
        Me.grpBlackAndWhiteTests.Name = "grpBlackAndWhiteTests"
        Me.grpBlackAndWhiteTests.Size = New System.Drawing.Size(328, 112)
        Me.grpBlackAndWhiteTests.TabIndex = 0
        Me.grpBlackAndWhiteTests.TabStop = False
        Me.grpBlackAndWhiteTests.Text = "Black and White Tests"
        '
        'btnBlack
        '
        Me.btnBlack.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBlack.Location = New System.Drawing.Point(16, 24)
        Me.btnBlack.Name = "btnBlack"
        Me.btnBlack.Size = New System.Drawing.Size(88, 32)
        Me.btnBlack.TabIndex = 2
        Me.btnBlack.Text = "Black"
        '
        'btnWhite
        '
        Me.btnWhite.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnWhite.Location = New System.Drawing.Point(120, 24)
        Me.btnWhite.Name = "btnWhite"
        Me.btnWhite.Size = New System.Drawing.Size(88, 32)
        Me.btnWhite.TabIndex = 3
        Me.btnWhite.Text = "White"
        '
        'btn50Grey
        '
        Me.btn50Grey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn50Grey.Location = New System.Drawing.Point(224, 24)
        Me.btn50Grey.Name = "btn50Grey"
        Me.btn50Grey.Size = New System.Drawing.Size(88, 32)
        Me.btn50Grey.TabIndex = 4
        Me.btn50Grey.Text = "50% Grey"
        '
        'btnGreys
        '
        Me.btnGreys.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGreys.Location = New System.Drawing.Point(16, 64)
        Me.btnGreys.Name = "btnGreys"
        Me.btnGreys.Size = New System.Drawing.Size(88, 32)
        Me.btnGreys.TabIndex = 5
        Me.btnGreys.Text = "Greys"
        '
        'grpLCDPixelTests
        '
        Me.grpLCDPixelTests.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnBlue, Me.btnGreen, Me.btnRed})
        Me.grpLCDPixelTests.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpLCDPixelTests.Location = New System.Drawing.Point(8, 264)
        Me.grpLCDPixelTests.Name = "grpLCDPixelTests"
        Me.grpLCDPixelTests.Size = New System.Drawing.Size(328, 72)
        Me.grpLCDPixelTests.TabIndex = 1
        Me.grpLCDPixelTests.TabStop = False
        Me.grpLCDPixelTests.Text = "LCD Pixel Tests"
        '
        'btnBlue
        '
        Me.btnBlue.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBlue.Location = New System.Drawing.Point(224, 24)
        Me.btnBlue.Name = "btnBlue"
        Me.btnBlue.Size = New System.Drawing.Size(88, 32)
        Me.btnBlue.TabIndex = 4
        Me.btnBlue.Text = "Blue"
        '
        'btnGreen
        '
        Me.btnGreen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnGreen.Location = New System.Drawing.Point(120, 24)
        Me.btnGreen.Name = "btnGreen"
        Me.btnGreen.Size = New System.Drawing.Size(88, 32)
        Me.btnGreen.TabIndex = 3
        Me.btnGreen.Text = "Green"
        '
        'btnRed
        '
        Me.btnRed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRed.Location = New System.Drawing.Point(16, 24)
        Me.btnRed.Name = "btnRed"
        Me.btnRed.Size = New System.Drawing.Size(88, 32)
        Me.btnRed.TabIndex = 2
        Me.btnRed.Text = "Red"
        '
        'grpTestInformation
        '
        Me.grpTestInformation.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTestInformation})
        Me.grpTestInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpTestInformation.Location = New System.Drawing.Point(352, 8)
        Me.grpTestInformation.Name = "grpTestInformation"
        Me.grpTestInformation.Size = New System.Drawing.Size(176, 328)
        Me.grpTestInformation.TabIndex = 2
        Me.grpTestInformation.TabStop = False
        Me.grpTestInformation.Text = "Test Information"
        '
        'lblTestInformation
        '
        Me.lblTestInformation.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.lblTestInformation.Location = New System.Drawing.Point(16, 24)
        Me.lblTestInformation.Name = "lblTestInformation"
        Me.lblTestInformation.Size = New System.Drawing.Size(152, 288)
        Me.lblTestInformation.TabIndex = 8
        '
        'hlpSMTCHelp
        '
        Me.hlpSMTCHelp.HelpNamespace = "SMTCHelp.chm"
        '
        'fclsMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 347)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpTestInformation, Me.grpLCDPixelTests, Me.grpColorTests, Me.grpBlackAndWhiteTests})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu
        Me.Name = "fclsMain"
        Me.Text = "Show Me The Colors!"
        Me.grpColorTests.ResumeLayout(False)
        Me.grpBlackAndWhiteTests.ResumeLayout(False)
        Me.grpLCDPixelTests.ResumeLayout(False)
        Me.grpTestInformation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
