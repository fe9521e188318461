Option Strict Off
Option Explicit On
Public Class fclsUpdate
	Inherits System.Windows.Forms.Form

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub llblURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblURL.LinkClicked
		System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
	End Sub

	Private Sub fclsUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes the whole label text one link whose data is the URL the click handler opens.
        llblURL.Links.Add(0, Len(llblURL.Text), "http://www.vendor.example/smtc")

	End Sub

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' Disposing closes the dialog, so this instance cannot be shown again.
		Me.Dispose()
	End Sub
End Class
