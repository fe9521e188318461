''' <summary>
''' Stand-in for the program's update server, which can't be reached from here. It listens on
''' 127.0.0.1 at the port it is given and answers each request with the bytes of the file that
''' the request's path names under the folder it is given, or 404 when there is none. A request
''' sent through it as a proxy carries the full URL, so only the URL's path counts, whatever the host.
''' Usage: UpdateServer.exe PORT FOLDER
''' </summary>
Public Module UpdateServer

    Public Sub Main(ByVal args() As String)
        Dim lsnServer As New TcpListener(IPAddress.Loopback, CInt(args(0)))

        lsnServer.Start()
        Do
            Using tcpClient As TcpClient = lsnServer.AcceptTcpClient()
                Answer(tcpClient.GetStream(), args(1))
            End Using
        Loop
    End Sub

    Private Sub Answer(ByVal stmClient As NetworkStream, ByVal strFolder As String)
        Dim rdrRequest As New StreamReader(stmClient, Encoding.ASCII)
        ' The request line is "GET target HTTP/1.1", where the target is a path or a full URL.
        Dim strTarget As String = rdrRequest.ReadLine().Split(" "c)(1)
        Dim strFile As String = Path.Combine(strFolder, New Uri(New Uri("http://localhost"), strTarget).AbsolutePath.TrimStart("/"c))
        Dim bytBody() As Byte
        Dim strStatus As String

        ' Reads the headers up to the blank line that ends them.
        Do While rdrRequest.ReadLine() <> ""
        Loop
        If File.Exists(strFile) Then
            bytBody = File.ReadAllBytes(strFile)
            strStatus = "200 OK"
        Else
            bytBody = Encoding.ASCII.GetBytes("Not Found")
            strStatus = "404 Not Found"
        End If

        Dim bytHead() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & strStatus & vbCrLf & "Content-Length: " & bytBody.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stmClient.Write(bytHead, 0, bytHead.Length)
        stmClient.Write(bytBody, 0, bytBody.Length)
    End Sub
End Module
