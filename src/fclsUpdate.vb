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
		' Mono's Process.Start of a URL fails before it reaches xdg-open, so Unix names xdg-open itself.
		If Environment.OSVersion.Platform = PlatformID.Unix Then
			System.Diagnostics.Process.Start("xdg-open", e.Link.LinkData.ToString)
		Else
			System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
		End If
	End Sub

	Private Sub fclsUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Makes the whole label text one link whose data is the URL the click handler opens.
        llblURL.Links.Add(0, Len(llblURL.Text), "http://www.vendor.example/smtc")

	End Sub

	Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
		' Closing ends ShowDialog, which gives the main window back.
		Me.Close()
	End Sub
End Class
