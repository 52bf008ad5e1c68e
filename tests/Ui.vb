<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the camera-server stand-in on a free port of localhost, points the running main
''' window's settings at it, and clicks the forms with xdotool as a user would.
''' </summary>
Module Ui

    Public ReadOnly Port As Integer = StartServer()

    Private Function StartServer() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim free As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim server As New Threading.Thread(Sub() Global.ispyVisu.CameraServer.Serve(free, "")) With {.IsBackground = True}
        server.Start()
        Return free
    End Function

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

    Public Sub Pump(ByVal ms As Integer)
        Dim fin As Date = Now.AddMilliseconds(ms)
        Do While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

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
