<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the camera-server stand-in on a free port of localhost, points the running main
''' window's settings at it, and clicks the forms with xdotool as a user would.
''' </summary>
Module Ui

    Public ReadOnly Port As Integer = StartServer()

    ''' <summary>
    ''' A second port where each frame of the stand-in comes one second late, as from a slow server.
    ''' </summary>
    Public ReadOnly SlowPort As Integer = StartSlowServer()

    ''' <summary>
    ''' A port that takes connections and never answers, as a server that hangs.
    ''' </summary>
    Private ReadOnly Silent As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
    Public ReadOnly SilentPort As Integer = Listen(Silent)

    Private Function Listen(ByVal listener As Net.Sockets.TcpListener) As Integer
        listener.Start()
        Return CType(listener.LocalEndpoint, Net.IPEndPoint).Port
    End Function

    Private Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        FreePort = Listen(probe)
        probe.Stop()
    End Function

    Private Function StartServer() As Integer
        Dim free As Integer = FreePort()
        Dim server As New Threading.Thread(Sub() Global.ispyVisu.CameraServer.Serve(free, "")) With {.IsBackground = True}
        server.Start()
        Return free
    End Function

    Private Function StartSlowServer() As Integer
        Dim free As Integer = FreePort()
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://localhost:" & free & "/")
        listener.Start()
        Dim relay As New Threading.Thread(Sub()
                                              Do
                                                  Dim context As Net.HttpListenerContext = listener.GetContext()
                                                  Call New Threading.Thread(Sub() Late(context)).Start()
                                              Loop
                                          End Sub) With {.IsBackground = True}
        relay.Start()
        Return free
    End Function

    Private Sub Late(ByVal context As Net.HttpListenerContext)
        Threading.Thread.Sleep(1000)
        Try
            Dim frame As Byte() = New Net.WebClient().DownloadData("http://localhost:" & Port & context.Request.RawUrl)
            context.Response.OutputStream.Write(frame, 0, frame.Length)
            context.Response.Close()
        Catch ex As Exception
            ' the viewer gave up this frame
        End Try
    End Sub

    ''' <summary>
    ''' The running main window, Form1's default instance.
    ''' </summary>
    Public Function Main() As Global.ispyVisu.Form1
        Return Global.ispyVisu.My.MyProject.Forms.Form1
    End Function

    ''' <summary>
    ''' Form1.param as the settings file would give it, with these cameras.
    ''' </summary>
    Public Function Settings(ByVal ParamArray cameras As Integer()) As Global.ispyVisu.Parametres
        Dim param As Global.ispyVisu.Parametres = Main().param
        param.serveur = "localhost"
        param.port = Port
        param.auth = ""
        param.LCAM = cameras
        param.raffrai = 100
        param.tvisio = True
        Return param
    End Function

    ''' <summary>
    ''' The feed URL that the forms build for a camera at a size, with no auth key.
    ''' </summary>
    Public Function Url(ByVal camera As Integer, ByVal width As Integer, ByVal height As Integer) As String
        Return "http://localhost:" & Port & "/livefeed?oid=" & camera & "&size=" & width & "x" & height
    End Function

    ''' <summary>
    ''' Clicks a button of the shown main window and returns the window it opened.
    ''' </summary>
    Public Function Opened(Of T As Form)(ByVal button As Button) As T
        Dim before As List(Of T) = Application.OpenForms.OfType(Of T)().ToList()
        Main().Show()
        ' A real click gives the program the keyboard focus that Alt and Ctrl need; the right
        ' click first lets go of a button that Mono keeps down when a window closed on its press.
        Click(button, 3)
        Click(button, 1)
        Return Application.OpenForms.OfType(Of T)().Except(before).Single()
    End Function

    ''' <summary>
    ''' Handles the window messages for a while; returns the longest that one pass took, in
    ''' milliseconds, that is how long the windows stayed frozen.
    ''' </summary>
    Public Function Pump(ByVal ms As Integer) As Long
        Dim longest As Long = 0
        Dim fin As Date = Now.AddMilliseconds(ms)
        Do While Now < fin
            Dim pass As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
            Application.DoEvents()
            longest = Math.Max(longest, pass.ElapsedMilliseconds)
            Threading.Thread.Sleep(10)
        Loop
        Return longest
    End Function

    ''' <summary>
    ''' Handles the window messages until the condition holds, for three seconds at most.
    ''' </summary>
    Public Function Until(ByVal condition As Func(Of Boolean)) As Boolean
        Dim fin As Date = Now.AddSeconds(3)
        Do Until condition() OrElse Now > fin
            Pump(20)
        Loop
        Return condition()
    End Function

    ''' <summary>
    ''' Clicks a control a quarter of the way in, off the centred Pause label: button 1 left, 2
    ''' middle, 3 right; key "alt" or "ctrl" held, each step handled before the next as by a user.
    ''' </summary>
    Public Sub Click(ByVal ctl As Control, ByVal button As Integer, Optional ByVal key As String = "", Optional ByVal clicks As Integer = 1)
        Dim p As Point = ctl.PointToScreen(New Point(ctl.Width \ 4, ctl.Height \ 4))
        Xdotool("mousemove " & p.X & " " & p.Y)
        If key <> "" Then Xdotool("keydown " & key)
        Xdotool("click --repeat " & clicks & " --delay 80 " & button)
        If key <> "" Then Xdotool("keyup " & key)
    End Sub

    Private Sub Xdotool(ByVal args As String)
        Process.Start("xdotool", args).WaitForExit()
        Pump(200)
    End Sub

End Module
