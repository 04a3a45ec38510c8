' Stand-in for the server that the updater downloads the newest Chromium build from, which can't be
' reached from this machine. It listens on 127.0.0.1 and answers a GET of /dl/Win with a zip, made at
' that moment, of the folder it is given (build/ here: a placeholder build whose top folder is
' chrome-win32), with its Content-Length set.
' Usage: DownloadServer.exe <port> <folder>
Public Module DownloadServer

    Sub Main(ByVal args() As String)
        Start(CInt(args(0)), args(1))
        Console.WriteLine("Serving http://127.0.0.1:" & args(0) & "/dl/Win from " & args(1))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' Starts answering requests on a background thread; Stop the listener to end.
    Public Function Start(ByVal port As Integer, ByVal folder As String) As HttpListener
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim serving As New Thread(Sub() Serve(listener, folder)) With {.IsBackground = True}
        serving.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener, ByVal folder As String)
        Do While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As HttpListenerException
                Exit Do
            End Try
            Using response As HttpListenerResponse = context.Response
                If context.Request.HttpMethod = "GET" AndAlso context.Request.Url.AbsolutePath = "/dl/Win" Then
                    Dim zip As Byte() = ZipFolder(folder)
                    response.ContentType = "application/zip"
                    response.ContentLength64 = zip.Length
                    response.OutputStream.Write(zip, 0, zip.Length)
                Else
                    response.StatusCode = 404
                End If
            End Using
        Loop
    End Sub

    Private Function ZipFolder(ByVal folder As String) As Byte()
        Dim root As String = Path.GetFullPath(folder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Using buffer As New MemoryStream
            Using archive As New ZipArchive(buffer, ZipArchiveMode.Create)
                For Each file As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                    archive.CreateEntryFromFile(file, file.Substring(root.Length).Replace(Path.DirectorySeparatorChar, "/"c))
                Next
            End Using
            Return buffer.ToArray()
        End Using
    End Function

End Module
