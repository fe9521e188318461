''' <summary>
''' Drives the main window through its real interface and checks what a user would see. Each test
''' runs inside RunOnUiThread, on the single STA thread that shows every form, which disposes any
''' forms left open afterwards. StartMain shows a fresh main window and pumps its messages. Pattern
''' and colour tests go through AssertPaints, which opens a test window with Open, renders it with
''' Painted, samples pixels with AssertColor and closes it. Pointer and keyboard tests send real X
''' input through Xdotool, and the help test swaps the help viewer for a recording script.
''' </summary>
Public Class MainFormTests

    <Fact>
    Public Sub StartsWithTitleMenusAndTestButtons()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()

            Assert.Equal("Show Me The Colors!", frmMain.Text)
            Assert.NotNull(frmMain.Icon)
            Assert.Equal({"&File", "&Help"}, frmMain.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(men) men.Text))
            Assert.Equal({"Check For &Updates...", "-", "E&xit"}, frmMain.menFile.MenuItems.Cast(Of MenuItem)().Select(Function(men) men.Text))
            Assert.Equal({"H&elp", "-", "&About..."}, frmMain.menHelp.MenuItems.Cast(Of MenuItem)().Select(Function(men) men.Text))
            ' Counts only visible buttons that sit directly in a group box on the form.
            Assert.Equal(13, frmMain.Controls.OfType(Of GroupBox)().SelectMany(Function(grp) grp.Controls.OfType(Of Button)()).Count(Function(btn) btn.Visible))
        End Sub)
    End Sub

    <Fact>
    Public Sub PatternButtonsPaintTheirPatterns()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()

            ' Each pattern is sampled in the middle of its bands, so rounding of the
            ' band widths does not matter.
            AssertPaints(frmMain.btnBoxes, Sub(bmp, w, h)
                ' With w = 800 the samples fall at 20, 60 and 100, the middles of 40-pixel bands
                ' from the left edge, expected white, black, white.
                AssertColor(Color.White, bmp, w \ 40, h \ 2)
                AssertColor(Color.Black, bmp, w * 3 \ 40, h \ 2)
                AssertColor(Color.White, bmp, w * 5 \ 40, h \ 2)
                ' The same inset from the top as from the left is black too, so the second band
                ' runs along the top as well as down the side.
                AssertColor(Color.Black, bmp, w * 3 \ 40, h * 3 \ 40)
                AssertColor(Color.Black, bmp, w \ 2, h \ 2)
            End Sub)
            AssertPaints(frmMain.btnCircles, Sub(bmp, w, h)
                AssertColor(Color.White, bmp, w \ 2, h \ 40)
                AssertColor(Color.Black, bmp, w \ 2, h * 3 \ 40)
                AssertColor(Color.White, bmp, w \ 2, h * 5 \ 40)
                ' Unlike for boxes, this inset from both edges is expected white, because the
                ' corner lies outside the circles.
                AssertColor(Color.White, bmp, w * 3 \ 40, h * 3 \ 40)
                AssertColor(Color.Black, bmp, w \ 2, h \ 2)
            End Sub)
            AssertPaints(frmMain.btnColors, Sub(bmp, w, h)
                ' A top row of red, green and blue thirds, a middle row of magenta, yellow and
                ' cyan, and a bottom strip split into black and white halves.
                AssertColor(Color.Red, bmp, w \ 6, h \ 10)
                AssertColor(Color.Lime, bmp, w \ 2, h \ 10)
                AssertColor(Color.Blue, bmp, w * 5 \ 6, h \ 10)
                AssertColor(Color.Magenta, bmp, w \ 40, h \ 2)
                AssertColor(Color.Yellow, bmp, w \ 3, h \ 2)
                AssertColor(Color.Cyan, bmp, w * 2 \ 3, h \ 2)
                AssertColor(Color.Black, bmp, w \ 4, h * 39 \ 40)
                AssertColor(Color.White, bmp, w * 3 \ 4, h * 39 \ 40)
            End Sub)
            AssertPaints(frmMain.btnCrosshairs, Sub(bmp, w, h)
                AssertColor(Color.Black, bmp, w \ 4, h \ 4)
                AssertColor(Color.Red, bmp, 0, h \ 4)
                AssertColor(Color.Red, bmp, w - 1, h \ 4)
                AssertColor(Color.Red, bmp, w \ 4, 0)
                AssertColor(Color.Red, bmp, w \ 4, h - 1)
                ' CInt rounds w / 2 half to even, so w = 803 samples column 402, where w \ 2 would
                ' give 401.
                AssertColor(Color.Red, bmp, CInt(w / 2), h \ 4)
                AssertColor(Color.Red, bmp, w \ 4, CInt(h / 2))
            End Sub)
            AssertPaints(frmMain.btnVerticalLines, Sub(bmp, w, h)
                ' Black at column 10 and white at 11 expect lines on alternate columns.
                AssertColor(Color.Black, bmp, 10, h \ 2)
                AssertColor(Color.White, bmp, 11, h \ 2)
                ' (w \ 4) * 2 is always even, so this sample has the same parity as column 10. For
                ' example, w = 802 gives 400, not 401.
                AssertColor(Color.Black, bmp, (w \ 4) * 2, h \ 3)
            End Sub)
            ' The lines run at 45 degrees, 3 pixels apart: where x + y is a multiple of 3.
            AssertPaints(frmMain.btnDiagonalLines, Sub(bmp, w, h)
                AssertColor(Color.Black, bmp, 10, 20)
                AssertColor(Color.White, bmp, 10, 21)
                ' Makes (w - 10) + yBottom a multiple of 3. For w = 801 and h = 600, 1381 Mod 3 =
                ' 1, so yBottom = 589, and 791 + 589 = 1380.
                Dim yBottom As Integer = h - 10 - (w + h - 20) Mod 3
                AssertColor(Color.Black, bmp, w - 10, yBottom)
                AssertColor(Color.White, bmp, w - 10, yBottom - 1)
            End Sub)
            ' One shade per column group, from black at the left edge upwards.
            AssertPaints(frmMain.btnGreys, Sub(bmp, w, h)
                ' For w = 800 this gives CInt(3.14) = 3, so shade 200 is sampled at column 600.
                Dim intLinesPerShade As Integer = CInt(w / 255)
                For Each intShade As Integer In {0, 128, 200}
                    AssertColor(Color.FromArgb(intShade, intShade, intShade), bmp, intShade * intLinesPerShade, h \ 2)
                Next
            End Sub)
        End Sub)
    End Sub

    <Fact>
    Public Sub SolidColourButtonsOpenWindowsOfTheirColour()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()
            ' Color.Lime is full-intensity green, while Color.Green is only (0, 128, 0).
            Dim dicColours As New Dictionary(Of Button, Color) From {{frmMain.btnBlack, Color.Black}, {frmMain.btnWhite, Color.White}, {frmMain.btn50Grey, Color.FromArgb(128, 128, 128)},
                {frmMain.btnRed, Color.Red}, {frmMain.btnGreen, Color.Lime}, {frmMain.btnBlue, Color.Blue}}

            For Each kvpCase As KeyValuePair(Of Button, Color) In dicColours
                ' The check runs inside AssertPaints before the next iteration, so kvpCase is
                ' still the current pair when it is used.
                AssertPaints(kvpCase.Key, Sub(bmp, w, h)
                    AssertColor(kvpCase.Value, bmp, 0, 0)
                    AssertColor(kvpCase.Value, bmp, w \ 2, h \ 2)
                End Sub)
            Next
        End Sub)
    End Sub

    <Fact>
    Public Sub EscClosesTestWindow()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()
            Dim frmTest As fclsGraphics = Open(frmMain.btnCrosshairs)
            Dim ptTest As Point = frmTest.PointToScreen(New Point(frmTest.Width \ 2, frmTest.Height \ 2))

            ' A user's click on the window gives it the keyboard.
            Xdotool("mousemove " & ptTest.X & " " & ptTest.Y & " click 1")
            Xdotool("key Escape")
            ' Xdotool has already pumped messages for 300 ms, so the Escape key has been handled
            ' by now.
            Assert.True(frmTest.IsDisposed)
            Assert.False(Application.OpenForms.OfType(Of fclsGraphics)().Any())
            Assert.True(frmMain.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub PointerOverButtonExplainsItsTestAndBareFormClearsIt()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()
            ' A point 10 pixels inside the button's corner, so the pointer is over the button
            ' itself.
            Dim ptButton As Point = frmMain.btnGreys.PointToScreen(New Point(10, 10))
            ' The gap between the test groups and the Test Information group.
            Dim ptBare As Point = frmMain.PointToScreen(New Point((frmMain.grpColorTests.Right + frmMain.grpTestInformation.Left) \ 2, frmMain.grpTestInformation.Top + 40))

            Xdotool("mousemove " & ptButton.X & " " & ptButton.Y)
            Assert.StartsWith("This is for adjusting contrast and brightness controls on your monitor. Sometimes", frmMain.lblTestInformation.Text)
            Xdotool("mousemove " & ptBare.X & " " & ptBare.Y)
            ' Moving onto the bare form must empty the label, not leave the last button's text.
            Assert.Equal("", frmMain.lblTestInformation.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub FileExitClosesProgramAndTestWindows()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()

            Open(frmMain.btnBoxes)
            Open(frmMain.btnWhite)
            frmMain.menFileExit.PerformClick()
            ' The close messages for the main window and both test windows are only handled while
            ' messages are pumped.
            Pump()
            Assert.True(frmMain.IsDisposed)
            Assert.Empty(Application.OpenForms)
        End Sub)
    End Sub

    <Fact>
    Public Sub HelpAboutShowsNameAndVersionUntilOK()
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()
            Dim frmAbout As fclsAbout = Nothing

            ' The handler must be registered before the click, because the About dialog's
            ' ShowDialog does not return until it closes. The handler's timer finds and answers
            ' the dialog from inside that modal loop.
            OnNextDialog(Sub(frmDialog)
                frmAbout = frmDialog
                frmAbout.btnOK.PerformClick()
            End Sub)
            frmMain.menHelpAbout.PerformClick()
            Assert.NotNull(frmAbout)
            Assert.Equal("Show Me The Colors!", frmAbout.lblProduct.Text)
            ' fclsAbout_Load builds this text from My.Application.Info.Version, which is the main
            ' assembly's version.
            Assert.Equal("Version " & GetType(fclsMain).Assembly.GetName().Version.ToString(), frmAbout.lblVersion.Text)
            Assert.Equal(DialogResult.OK, frmAbout.DialogResult)
            Assert.False(frmAbout.Visible)
        End Sub)
    End Sub

    <Fact>
    Public Sub HelpHelpOpensCompiledHelpFileInViewer()
        Dim strViewed As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim strGot As String = Nothing

        ' The program is expected to start whatever this variable names, passing the help file as
        ' the first argument.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", RecordingProgram(strViewed))
        ' The start runs the program from its own folder, where the help file is.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        RunOnUiThread(Sub()
            StartMain().menHelpHelp.PerformClick()
            ' WaitForRecord pumps while it waits, up to ten seconds, so the program's messages
            ' keep flowing on this thread.
            strGot = WaitForRecord(strViewed)
        End Sub)
        ' A bare file name, which resolves against the current directory set above.
        Assert.Equal("SMTCHelp.chm", strGot)
        Dim strHelp As String = Text.Encoding.ASCII.GetString(File.ReadAllBytes(strGot))
        ' ITSF is the header that starts a compiled HTML Help file.
        Assert.StartsWith("ITSF", strHelp)
        Assert.Contains("/SMTCHelp.html", strHelp)
    End Sub

    ''' <summary>
    ''' Clicks the button, checks what the window it opens paints, and closes that window.
    ''' </summary>
    Private Sub AssertPaints(ByVal btnTest As Button, ByVal check As Action(Of Bitmap, Integer, Integer))
        Dim frmTest As fclsGraphics = Open(btnTest)

        Using bmpPainted As Bitmap = Painted(frmTest)
            ' Painted makes the bitmap at the form's own size, so w and h match the bitmap.
            check(bmpPainted, frmTest.Width, frmTest.Height)
        End Using
        frmTest.Close()
    End Sub

    Private Sub AssertColor(ByVal clrExpected As Color, ByVal bmpPainted As Bitmap, ByVal x As Integer, ByVal y As Integer)
        ' ToArgb is compared because Color equality also compares the colour's name, so
        ' Color.Black would not equal the same value read back from a pixel.
        Assert.True(clrExpected.ToArgb() = bmpPainted.GetPixel(x, y).ToArgb(), String.Format("expected {0} at ({1}, {2}) of {4}, painted {3}", clrExpected, x, y, bmpPainted.GetPixel(x, y), bmpPainted.Size))
    End Sub
End Class
