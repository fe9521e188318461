''' <summary>
''' Runs the tests as the program runs: every form on one thread, whose messages are pumped while
''' a test waits.
''' </summary>
Module Ui

    Private ReadOnly colWork As New Collections.Concurrent.BlockingCollection(Of Action)

    Sub New()
        Dim thrUi As New Thread(Sub()
            For Each actWork As Action In colWork.GetConsumingEnumerable()
                actWork()
            Next
        End Sub) With {.IsBackground = True}

        thrUi.SetApartmentState(ApartmentState.STA)
        thrUi.Start()
    End Sub

    ''' <summary>
    ''' Runs the test on the one thread that shows every form, then closes what it left open.
    ''' </summary>
    Sub RunOnUiThread(ByVal test As Action)
        Dim exTest As Exception = Nothing

        Using evtDone As New ManualResetEventSlim()
            colWork.Add(Sub()
                Try
                    test()
                Catch ex As Exception
                    exTest = ex
                Finally
                    For Each frmOpen As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        frmOpen.Dispose()
                    Next
                    evtDone.Set()
                End Try
            End Sub)
            evtDone.Wait()
        End Using
        If exTest IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(exTest).Throw()
    End Sub

    Sub Pump(Optional ByVal intMilliseconds As Integer = 300)
        Dim swWait As Stopwatch = Stopwatch.StartNew()

        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While swWait.ElapsedMilliseconds < intMilliseconds
    End Sub

    Function StartMain() As fclsMain
        Dim frmMain As New fclsMain

        frmMain.Show()
        Pump()
        Return frmMain
    End Function

    ''' <summary>
    ''' Clicks the button and returns the test window that the click opened.
    ''' </summary>
    Function Open(ByVal btnTest As Button) As fclsGraphics
        Dim frmsBefore As fclsGraphics() = Application.OpenForms.OfType(Of fclsGraphics)().ToArray()

        btnTest.PerformClick()
        Pump()
        Return Application.OpenForms.OfType(Of fclsGraphics)().Single(Function(frm) Not frmsBefore.Contains(frm))
    End Function

    ''' <summary>
    ''' Gives the X display real input, as a user's pointer and keyboard do.
    ''' </summary>
    Sub Xdotool(ByVal strArguments As String)
        Process.Start("xdotool", strArguments).WaitForExit()
        Pump()
    End Sub

    ''' <summary>
    ''' Clicks the control as a user does, near its left edge, where a link label's text begins.
    ''' </summary>
    Sub ClickOn(ByVal ctlTarget As Control)
        Dim ptTarget As Point = ctlTarget.PointToScreen(New Point(10, ctlTarget.Height \ 2))

        Xdotool("mousemove " & ptTarget.X & " " & ptTarget.Y & " click 1")
    End Sub

    ''' <summary>
    ''' Writes a script to stand for a program that the code starts: it writes the argument it gets
    ''' to the record file.
    ''' </summary>
    Function RecordingProgram(ByVal strRecord As String) As String
        Dim strScript As String = Path.GetTempFileName()

        File.WriteAllText(strScript, "#!/bin/sh" & vbLf & "printf %s ""$1"" > """ & strRecord & ".part"" && mv """ & strRecord & ".part"" """ & strRecord & """" & vbLf)
        Process.Start("chmod", "+x " & strScript).WaitForExit()
        Return strScript
    End Function

    ''' <summary>
    ''' What the recording program got, once it has run, or Nothing after ten seconds.
    ''' </summary>
    Function WaitForRecord(ByVal strRecord As String) As String
        Dim swWait As Stopwatch = Stopwatch.StartNew()

        Do Until File.Exists(strRecord) OrElse swWait.ElapsedMilliseconds > 10000
            Pump(100)
        Loop
        Return If(File.Exists(strRecord), File.ReadAllText(strRecord), Nothing)
    End Function

    ''' <summary>
    ''' What the form paints, at its own size.
    ''' </summary>
    Function Painted(ByVal frmShown As Form) As Bitmap
        Dim bmpForm As New Bitmap(frmShown.Width, frmShown.Height)

        frmShown.DrawToBitmap(bmpForm, New Rectangle(0, 0, frmShown.Width, frmShown.Height))
        Return bmpForm
    End Function

    ''' <summary>
    ''' Hands the next modal dialog to answer while the program waits on it, then closes it if it is
    ''' still open.
    ''' </summary>
    Sub OnNextDialog(ByVal answer As Action(Of Form))
        Dim frmsBefore As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim tmrWatch As New Windows.Forms.Timer With {.Interval = 100}

        AddHandler tmrWatch.Tick, Sub()
            Dim frmDialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(frm) frm.Modal AndAlso Not frmsBefore.Contains(frm))
            If frmDialog Is Nothing Then Return
            tmrWatch.Stop()
            answer(frmDialog)
            If frmDialog.Visible Then frmDialog.Close()
        End Sub
        tmrWatch.Start()
    End Sub
End Module
