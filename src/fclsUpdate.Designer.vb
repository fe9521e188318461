<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class fclsUpdate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblNewVersion As System.Windows.Forms.Label
    Friend WithEvents lblYourVersion As System.Windows.Forms.Label
    Friend WithEvents lblLatestVersion As System.Windows.Forms.Label
    Friend WithEvents lblThisVersion As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents llblURL As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fclsUpdate))
        Me.lblNewVersion = New System.Windows.Forms.Label
        Me.lblYourVersion = New System.Windows.Forms.Label
        Me.lblLatestVersion = New System.Windows.Forms.Label
        Me.lblThisVersion = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.llblURL = New System.Windows.Forms.LinkLabel
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblNewVersion
        '
        Me.lblNewVersion.Location = New System.Drawing.Point(12, 9)
        Me.lblNewVersion.Name = "lblNewVersion"
        Me.lblNewVersion.Size = New System.Drawing.Size(296, 16)
        Me.lblNewVersion.TabIndex = 0
        Me.lblNewVersion.Text = "A newer version of Show Me The Colors! is now available."
        '
        'lblYourVersion
        '
        Me.lblYourVersion.Location = New System.Drawing.Point(12, 40)
        Me.lblYourVersion.Name = "lblYourVersion"
        Me.lblYourVersion.Size = New System.Drawing.Size(80, 16)
        Me.lblYourVersion.TabIndex = 1
        Me.lblYourVersion.Text = "Your Version:"
        '
        'lblLatestVersion
        '
        Me.lblLatestVersion.Location = New System.Drawing.Point(12, 56)
        Me.lblLatestVersion.Name = "lblLatestVersion"
        Me.lblLatestVersion.Size = New System.Drawing.Size(80, 16)
        Me.lblLatestVersion.TabIndex = 2
        Me.lblLatestVersion.Text = "Latest Version:"
        '
        'lblThisVersion
        '
        Me.lblThisVersion.Location = New System.Drawing.Point(98, 40)
        Me.lblThisVersion.Name = "lblThisVersion"
        Me.lblThisVersion.Size = New System.Drawing.Size(152, 16)
        Me.lblThisVersion.TabIndex = 3
        Me.lblThisVersion.Text = "ThisVersion"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(98, 56)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(152, 16)
        Me.lblVersion.TabIndex = 4
        Me.lblVersion.Text = "Version"
        '
        'llblURL
        '
        Me.llblURL.Location = New System.Drawing.Point(12, 98)
        Me.llblURL.Name = "llblURL"
        Me.llblURL.Size = New System.Drawing.Size(287, 16)
        Me.llblURL.TabIndex = 5
        Me.llblURL.TabStop = True
        Me.llblURL.Text = "http://www.vendor.example/smtc"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Download the latest version from:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(216, 117)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "OK"
        '
        'fclsUpdate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(303, 150)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.llblURL)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblThisVersion)
        Me.Controls.Add(Me.lblLatestVersion)
        Me.Controls.Add(Me.lblYourVersion)
        Me.Controls.Add(Me.lblNewVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fclsUpdate"
        Me.ShowInTaskbar = False
        Me.Text = "Update Check"
        Me.ResumeLayout(False)

    End Sub
End Class
