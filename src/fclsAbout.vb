Public Class fclsAbout
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub fclsAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblVersion.Text = "Version " & My.Application.Info.Version.ToString
	End Sub
End Class
