''' <summary>
''' File > Check For Updates, with the program's requests for the update server sent through a
''' proxy on 127.0.0.1: the update server's stand-in, serving a folder that each test writes.
''' </summary>
Public Class UpdateCheckTests

    <Fact>
    Public Sub NewerVersionShowsUpdateDialogWhoseLinkOpensBrowserAndWhoseOKGivesMainWindowBack()
        Dim strBrowsed As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim frmUpdate As fclsUpdate = Nothing
        Dim strUrl As String = Nothing
        Dim blnOpenAfterLink As Boolean

        Environment.SetEnvironmentVariable("BROWSER", RecordingProgram(strBrowsed))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", ServeVersion("9.9.9.9" & vbCrLf))
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()
            ' Throws out of a ShowDialog that OK left running, so that the test fails instead of hanging.
            Dim tmrWatchdog As New Windows.Forms.Timer With {.Interval = 10000}

            AddHandler tmrWatchdog.Tick, Sub()
                tmrWatchdog.Stop()
                Throw New TimeoutException("OK did not end the update dialog's ShowDialog")
            End Sub
            OnNextDialog(Sub(frmDialog)
                frmUpdate = frmDialog
                ClickOn(frmUpdate.llblURL)
                strUrl = WaitForRecord(strBrowsed)
                blnOpenAfterLink = frmUpdate.Visible
                ClickOn(frmUpdate.btnOK)
                tmrWatchdog.Start()
            End Sub)
            frmMain.menFileCheckForUpdates.PerformClick()
            tmrWatchdog.Stop()
            ClickOn(frmMain.btnBoxes)
            Assert.Single(Application.OpenForms.OfType(Of fclsGraphics)())
        End Sub)
        Assert.Equal(GetType(fclsMain).Assembly.GetName().Version.ToString(), frmUpdate.lblThisVersion.Text)
        Assert.Equal("9.9.9.9" & vbCrLf, frmUpdate.lblVersion.Text)
        Assert.Equal("http://www.vendor.example/smtc", strUrl)
        Assert.True(blnOpenAfterLink)
    End Sub

    <Fact>
    Public Sub SameVersionOnServerSaysLatestVersion()
        Dim frmShown As Form = CheckForUpdates(ServeVersion(GetType(fclsMain).Assembly.GetName().Version.ToString()))

        Assert.IsNotType(Of fclsUpdate)(frmShown)
        Assert.Contains("You have the latest version", MessageOf(frmShown))
    End Sub

    <Fact>
    Public Sub NoServerSaysNotResponding()
        Dim frmShown As Form = CheckForUpdates(FreePort())

        Assert.Contains("The server is not responding", MessageOf(frmShown))
    End Sub

    ''' <summary>
    ''' Clicks File > Check For Updates with the proxy at the port, and returns the dialog that
    ''' the program shows.
    ''' </summary>
    Private Function CheckForUpdates(ByVal intProxyPort As Integer) As Form
        Dim frmShown As Form = Nothing

        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", intProxyPort)
        RunOnUiThread(Sub()
            Dim frmMain As fclsMain = StartMain()

            OnNextDialog(Sub(frmDialog) frmShown = frmDialog)
            frmMain.menFileCheckForUpdates.PerformClick()
        End Sub)
        Return frmShown
    End Function

    ''' <summary>
    ''' Starts the update server's stand-in on a free port, serving the version text as
    ''' smtc/smtcver.dat, and returns the port.
    ''' </summary>
    Private Function ServeVersion(ByVal strVersion As String) As Integer
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim intPort As Integer = FreePort()

        Directory.CreateDirectory(Path.Combine(strFolder, "smtc"))
        File.WriteAllText(Path.Combine(strFolder, "smtc", "smtcver.dat"), strVersion)
        Dim thrServer As New Thread(Sub() UpdateServer.UpdateServer.Main({intPort.ToString(), strFolder})) With {.IsBackground = True}
        thrServer.Start()
        Thread.Sleep(500)
        Return intPort
    End Function

    Private Function FreePort() As Integer
        Dim lsnFree As New Sockets.TcpListener(IPAddress.Loopback, 0)

        lsnFree.Start()
        FreePort = CType(lsnFree.LocalEndpoint, IPEndPoint).Port
        lsnFree.Stop()
    End Function

    ''' <summary>
    ''' The text of a message box: Mono's message box keeps it in a field, not in a control.
    ''' </summary>
    Private Function MessageOf(ByVal frmMessage As Form) As String
        Return String.Join(" ", frmMessage.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Where(Function(fld) fld.FieldType Is GetType(String)).Select(Function(fld) fld.GetValue(frmMessage)))
    End Function
End Class
