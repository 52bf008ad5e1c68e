''' <summary>
''' Stand-in for the camera server, which is another program: a plain HTTP server on localhost
''' that answers GET /livefeed?oid=ID[&amp;auth=KEY]&amp;size=WxH with one JPEG frame of exactly
''' W x H, drawn from the request (the camera id and a frame counter written on it).
''' Command line: CameraServer.exe [port, default 8080] [auth key, default none].
''' A request whose auth differs from the key gets 403; a missing or bad size gets 400.
''' </summary>
Public Module CameraServer

    Sub Main(ByVal args As String())
        Dim port As Integer = 8080
        Dim key As String = ""
        If args.Length > 0 Then port = CInt(args(0))
        If args.Length > 1 Then key = args(1)
        Serve(port, key)
    End Sub

    ''' <summary>
    ''' Answers requests one after the other, for ever, even when a viewer hangs up.
    ''' </summary>
    Public Sub Serve(ByVal port As Integer, ByVal key As String)
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("camera server on http://localhost:" & port & "/livefeed")
        Dim frame As Integer = 0
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim query = context.Request.QueryString
            Dim size As String() = (If(query("size"), "")).Split("x"c)
            Dim width, height As Integer
            Try
                If context.Request.Url.AbsolutePath <> "/livefeed" Then
                    context.Response.StatusCode = 404
                ElseIf If(query("auth"), "") <> key Then
                    context.Response.StatusCode = 403
                ElseIf size.Length <> 2 OrElse Not Integer.TryParse(size(0), width) OrElse Not Integer.TryParse(size(1), height) OrElse width < 1 OrElse height < 1 Then
                    context.Response.StatusCode = 400
                Else
                    frame += 1
                    Dim jpeg As Byte() = DrawFrame(query("oid"), frame, width, height)
                    context.Response.ContentType = "image/jpeg"
                    context.Response.ContentLength64 = jpeg.Length
                    context.Response.OutputStream.Write(jpeg, 0, jpeg.Length)
                End If
                context.Response.Close()
            Catch ex As Exception
                ' the viewer hung up before its frame was sent
            End Try
        Loop
    End Sub

    Private Function DrawFrame(ByVal oid As String, ByVal frame As Integer, ByVal width As Integer, ByVal height As Integer) As Byte()
        Using picture As New Bitmap(width, height), g As Graphics = Graphics.FromImage(picture), stream As New IO.MemoryStream()
            g.Clear(Color.FromArgb(40, 60 + (Math.Abs((If(oid, "")).GetHashCode()) Mod 150), 90))
            Using font As New Font(FontFamily.GenericSansSerif, Math.Max(8, height \ 10), FontStyle.Bold, GraphicsUnit.Pixel)
                g.DrawString("Camera " & oid & vbCrLf & "frame " & frame & vbCrLf & width & "x" & height, font, Brushes.White, 8, 8)
            End Using
            picture.Save(stream, Imaging.ImageFormat.Jpeg)
            Return stream.ToArray()
        End Using
    End Function

End Module
