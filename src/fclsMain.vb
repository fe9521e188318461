' Runs the main window of a display test tool. Each pattern button opens its own fclsGraphics
' window set to one pattern, and hovering over a button shows a description of that test in
' lblTestInformation, which the form's own MouseMove clears again. Solid-colour buttons also set
' the new window's BackColor before showing it. The menus exit the application, open the about box
' or help file, or check a server for a newer version. The check downloads a version string,
' compares it with this assembly's file version, and opens fclsUpdate only when the server's
' version is newer.
Imports System.Net
Imports System.Text
Imports System.Reflection

Public Class fclsMain

    ''' <summary>
    ''' The buttons below pass fclsGraphics.Pattern values, not members of this enum. The two are
    ''' separate types, so adding a pattern here does not make it available to setPattern.
    ''' </summary>
    Enum Pattern
        Boxes
        Circles
        Colors
        Crosshairs
        VerticalLines
        HorizontalLines
        DiagonalLines
        Black
        White
        Grey50
        Greys
        Red
        Green
        Blue
    End Enum

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menFileExit.Click
        ' Application.Exit closes every open form, including any pattern windows still showing,
        ' and ends the message loop.
        Application.Exit()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menHelpAbout.Click
        Dim frmThis As New fclsAbout

        ' ShowDialog is modal, so the main window stays blocked until the about box is closed.
        frmThis.ShowDialog()
    End Sub

    Private Sub frmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' The buttons handle their own MouseMove, so this fires only while the pointer is over
        ' bare form surface. Moving off a button therefore clears the description it set.
        lblTestInformation.Text = ""

    End Sub

    Private Sub btnBoxes_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBoxes.MouseMove
        ' MouseMove fires repeatedly while the pointer is over the button, so the same text is
        ' reassigned on every move. This keeps the description in place until the pointer reaches
        ' the form itself.
        lblTestInformation.Text = "The boxes help to adjust pincushion and trapezoid controls."
    End Sub

    Private Sub btnBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBoxes.Click
        ' Each click builds a new window, and Show is non-modal. Several pattern windows can
        ' therefore be open at once while the main form stays usable.
        Dim frmThis As New fclsGraphics

        ' The pattern is set before Show so that the window already knows what to draw when it
        ' first appears.
        frmThis.setPattern(fclsGraphics.Pattern.Boxes)
        frmThis.Show()
    End Sub

    Private Sub btnBlack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlack.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Black)
        ' For solid patterns, BackColor is assigned here as well as the pattern, and before Show,
        ' so the first paint already uses the right colour.
        frmThis.BackColor = Color.Black
        frmThis.Show()
    End Sub

    Private Sub btnWhite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWhite.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.White)
        frmThis.BackColor = Color.White
        frmThis.Show()
    End Sub

    Private Sub btn50Grey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn50Grey.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Grey50)
        ' RGB packs red + green*256 + blue*65536, the same order FromWin32 reads. RGB(128, 128,
        ' 128) gives 8421504, which comes back as mid grey with each channel at 128.
        frmThis.BackColor = ColorTranslator.FromWin32(RGB(128, 128, 128))
        frmThis.Show()
    End Sub

    Private Sub btnRed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRed.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Red)
        ' RGB(255, 0, 0) packs to 255, which FromWin32 turns into pure red. Green packs to 65280
        ' and blue to 16711680 in the two handlers below.
        frmThis.BackColor = ColorTranslator.FromWin32(RGB(255, 0, 0))
        frmThis.Show()
    End Sub

    Private Sub btnGreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreen.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Green)
        frmThis.BackColor = ColorTranslator.FromWin32(RGB(0, 255, 0))
        frmThis.Show()
    End Sub

    Private Sub btnBlue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlue.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Blue)
        frmThis.BackColor = ColorTranslator.FromWin32(RGB(0, 0, 255))
        frmThis.Show()
    End Sub

    Private Sub btnCircles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCircles.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Circles)
        frmThis.Show()
    End Sub

    Private Sub btnColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColors.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Colors)
        frmThis.Show()
    End Sub

    Private Sub btnCrosshairs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrosshairs.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Crosshairs)
        frmThis.Show()
    End Sub

    Private Sub btnVerticalLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerticalLines.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.VerticalLines)
        frmThis.Show()
    End Sub

    Private Sub btnDiagonalLines_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagonalLines.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.DiagonalLines)
        frmThis.Show()
    End Sub

    Private Sub btnGreys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreys.Click
        Dim frmThis As New fclsGraphics

        frmThis.setPattern(fclsGraphics.Pattern.Greys)
        frmThis.Show()
    End Sub

    Private Sub btnCircles_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCircles.MouseMove
        lblTestInformation.Text = "The circles test helps to adjust pincushion and trapezoid controls, as well as picture height and width."
    End Sub

    Private Sub btnColors_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnColors.MouseMove
        lblTestInformation.Text = "The colors test pattern allows you to get a good overall look at the basic colors your monitor can display. The main colors are the primary colors. Between them are the secondary colors. Black and white are both displayed at the bottom of the screen. This test should help to identify and help adjust color settings for a monitor or video projector."
    End Sub

    Private Sub btnCrosshairs_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnCrosshairs.MouseMove
        lblTestInformation.Text = "This helps identify the outer edge and centre of the visible display image. This is particularly useful for projectors."
    End Sub

    Private Sub btnVerticalLines_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnVerticalLines.MouseMove
        lblTestInformation.Text = "This test draws lines 1 pixel apart on the screen. The lines should look clear and sharp. Fuzzy lines could indicate a poor quality or damaged monitor. If you feel the picture is unnacceptably blury, contact your monitor's manufacture or your place of purchase for further advice."
    End Sub

    Private Sub btnDiagonalLines_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDiagonalLines.MouseMove
        lblTestInformation.Text = "This test draws lines 1 pixel apart on the screen. The lines should look clear and sharp. Fuzzy lines could indicate a poor quality or damaged monitor. If you feel the picture is unnacceptably blury, contact your monitor's manufacture or your place of purchase for further advice."
    End Sub

    Private Sub btnBlack_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBlack.MouseMove
        lblTestInformation.Text = "Use this for adjusting contrast and brightness controls on your monitor. Sometimes, after setting the contrast and brightness controls, black can look greenish. Use this after the Colors test to make sure black still looks OK."
    End Sub

    Private Sub btnWhite_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnWhite.MouseMove
        lblTestInformation.Text = "Use this for adjusting contrast and brightness controls on your monitor. Sometimes, after setting the contrast and brightness controls, white can look dull or grey. Use this after the Colors test to make sure white still looks OK."
    End Sub

    Private Sub btn50Grey_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btn50Grey.MouseMove
        lblTestInformation.Text = "This is for adjusting contrast and brightness controls on your monitor."
    End Sub

    Private Sub btnGreys_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGreys.MouseMove
        lblTestInformation.Text = "This is for adjusting contrast and brightness controls on your monitor. Sometimes, after setting the contrast and brightness controls, black can look greenish and white can look a little dull. This in particular gives a good scope of the entire grey scale. This will only appear correctly if your monitor is set to 32 bit color depth."
    End Sub

    Private Sub btnBlue_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnBlue.MouseMove
        lblTestInformation.Text = "This test is for LCDs. It simply colors the screen blue so you can see if all the pixels on the LCD are working. Failure of some pixels is generally considered acceptable. If you feel there is an unnaceptable number pixels which are not colored or are stuck on one color, contact your LCD manufacturer or place of purchase for further advice."
    End Sub

    Private Sub btnGreen_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnGreen.MouseMove
        lblTestInformation.Text = "This test is for LCDs. It simply colors the screen green so you can see if all the pixels on the LCD are working. Failure of some pixels is generally considered acceptable. If you feel there is an unnaceptable number pixels which are not colored or are stuck on one color, contact your LCD manufacturer or place of purchase for further advice."
    End Sub

    Private Sub btnRed_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnRed.MouseMove
        lblTestInformation.Text = "This test is for LCDs. It simply colors the screen red so you can see if all the pixels on the LCD are working. Failure of some pixels is generally considered acceptable. If you feel there is an unnaceptable number pixels which are not colored or are stuck on one color, contact your LCD manufacturer or place of purchase for further advice."
    End Sub

    Private Sub menHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menHelpHelp.Click
        ' This opens whatever help file the hlpSMTCHelp component names in its HelpNamespace
        ' property, with this form as the parent.
        Help.ShowHelp(Me, hlpSMTCHelp.HelpNamespace)
    End Sub

    Private Sub menFileCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menFileCheckForUpdates.Click
        ' bytBuffer receives the raw response body. It is only read after DownloadData has
        ' returned without throwing.
        Dim bytBuffer() As Byte
        Dim strVersionURL As String = "http://updates.example/smtc/smtcver.dat"
        ' WebClient.DownloadData blocks the UI thread until the server answers or the request
        ' fails, so the menu stays unresponsive during the check.
        Dim wbvUpdateThis As New WebClient
        Dim strVersion As String

        Try
            ' Only WebException is caught here, which covers connection failures and HTTP error
            ' responses from the server.
            bytBuffer = wbvUpdateThis.DownloadData(strVersionURL)
        Catch exVersionCheck As WebException
            MsgBox("The server is not responding. Please check your internet connection and try again.", MsgBoxStyle.Exclamation, "Update Check")
            ' Leaving here keeps the code below from reading bytBuffer before it has been assigned.
            Exit Sub
        End Try

        ' The body is read as ASCII text, so any byte above 127 becomes a question mark. Any
        ' trailing newline in the file is kept in strVersion at this point.
        strVersion = Encoding.ASCII.GetString(bytBuffer)

        Dim strThisVersion As String = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).FileVersion

        Dim verThis As Version = Nothing
        Dim verServer As Version = Nothing
        Dim blnNewer As Boolean
        ' When both strings parse as System.Version, they are compared component by component as
        ' numbers. The server string is trimmed first, so a trailing newline does not make parsing
        ' fail. For example, 1.2.9 compared with 1.2.10 gives 9 < 10, so the server version counts
        ' as newer.
        If Version.TryParse(strThisVersion, verThis) AndAlso Version.TryParse(strVersion.Trim(), verServer) Then
            blnNewer = verThis < verServer
        Else
            ' If either string fails to parse, the untrimmed strings are compared with VB's String
            ' < operator. That operator orders them character by character according to the
            ' project's Option Compare setting.
            blnNewer = strThisVersion < strVersion
        End If

        ' blnNewer is true only when the local version sorts strictly before the server's. Equal
        ' versions and a newer local build both fall to the else branch.
        If blnNewer Then
            Dim frmUpdate As New fclsUpdate
            ' Both labels show the raw strings, not the parsed Version objects. Any whitespace or
            ' line ending in the server text appears in lblVersion as it was downloaded.
            frmUpdate.lblThisVersion.Text = strThisVersion
            frmUpdate.lblVersion.Text = strVersion
            ' ShowDialog keeps the main window blocked until the update form is closed.
            frmUpdate.ShowDialog()
        Else
            ' This message also appears when the local version is higher than the server's,
            ' because blnNewer is then false as well.
            MsgBox("You have the latest version of Show Me The Colors! No update is necessary.", , "Update Check")
        End If
    End Sub
End Class
