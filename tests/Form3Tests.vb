''' <summary>
''' The single view, opened as Form1's first button opens it.
''' </summary>
Public Class Form3Tests

    <Fact>
    Public Sub ButtonShowsFirstCameraAtTvisioSizeAndRefreshes()
        ' Settings hands back Form1.param itself, so clearing tvisio here makes Button1 size the
        ' view at 320x240; Form1 copies the picture box size into both the form size and the size=
        ' part of the URL.
        Settings(41, 42).tvisio = False
        Dim view As Global.ispyVisu.Form3 = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Assert.Equal(Url(41, 320, 240), view.PictureBox1.ImageLocation)
        Assert.Equal(New Size(320, 240), view.Size)
        ' The URL goes into PictureBox1, but the frames are expected in PictureBox2: first one
        ' appears, then a different Image object, which shows Timer1 refreshing at the 100 ms
        ' raffrai that Settings sets.
        Assert.True(Until(Function() view.PictureBox2.Image IsNot Nothing))
        Assert.Equal(New Size(320, 240), view.PictureBox2.Image.Size)
        Dim first As Image = view.PictureBox2.Image
        Assert.True(Until(Function() view.PictureBox2.Image IsNot first))
        view.Close()
    End Sub

    <Fact>
    Public Sub AltClickTogglesSizeAndCtrlClickStepsThroughCameras()
        ' tvisio stays True from Settings, so the view starts at 640x480.
        Settings(51, 52, 53)
        Dim view As Global.ispyVisu.Form3 = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Click(view.PictureBox2, 1, "alt")
        Assert.Equal(Url(51, 1024, 768), view.PictureBox1.ImageLocation)
        ' Alt-click centres the 1024x768 view across the working area; with a 1920-pixel-wide
        ' area, for example, Left is (1920 - 1024) \ 2 = 448.
        Assert.Equal((Screen.GetWorkingArea(view).Width - 1024) \ 2, view.Left)
        Click(view.PictureBox2, 1, "alt")
        Assert.Equal(Url(51, 640, 480), view.PictureBox1.ImageLocation)
        Assert.Equal(640, view.Width)
        ' Ctrl with the left button steps backwards and wraps: 51 goes to 53, the last camera.
        ' Ctrl with the right button steps forwards and wraps: 53 goes to 51, then 51 goes to 52.
        Click(view.PictureBox2, 1, "ctrl")
        Assert.Equal(Url(53, 640, 480), view.PictureBox1.ImageLocation)
        Click(view.PictureBox2, 3, "ctrl")
        Assert.Equal(Url(51, 640, 480), view.PictureBox1.ImageLocation)
        Click(view.PictureBox2, 3, "ctrl")
        Assert.Equal(Url(52, 640, 480), view.PictureBox1.ImageLocation)
        view.Close()
        ' with one camera nothing changes
        Settings(61)
        view = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Click(view.PictureBox2, 3, "ctrl")
        Assert.Equal(Url(61, 640, 480), view.PictureBox1.ImageLocation)
        view.Close()
    End Sub

    <Fact>
    Public Sub MiddleClickPausesAndPlainClickCloses()
        ' The middle button toggles pause by showing Label1 and stopping Timer1; the right button
        ' with no key closes and disposes the view.
        Settings(71)
        Dim view As Global.ispyVisu.Form3 = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Click(view.PictureBox2, 2)
        Assert.True(view.Label1.Visible)
        Assert.False(view.Timer1.Enabled)
        Click(view.PictureBox2, 2)
        Assert.False(view.Label1.Visible)
        Assert.True(view.Timer1.Enabled)
        Click(view.PictureBox2, 3)
        Assert.True(view.IsDisposed)
    End Sub

    <Fact>
    Public Sub SlowServerNeverFreezesTheWindow()
        Dim param As Global.ispyVisu.Parametres = Settings(91)
        param.port = SlowPort
        ' a refresh slower than the server, so that a fetch that blocks lets the window go between
        param.raffrai = 2500
        Dim view As Global.ispyVisu.Form3 = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Assert.True(Until(Function() view.PictureBox2.Image IsNot Nothing))
        Dim first As Image = view.PictureBox2.Image
        Assert.InRange(Pump(3000), 0, 500)
        Assert.NotSame(first, view.PictureBox2.Image)
        view.Close()
    End Sub

    ''' <summary>
    ''' The other tests check whole URLs with an empty key, so with none.
    ''' </summary>
    <Fact>
    Public Sub AuthKeyGoesInEveryUrl()
        ' Ctrl-right moves to the second camera; the key must sit between oid and size in both
        ' sizes and in the grid cells and zoom that Form4 builds from the same settings.
        Settings(81, 82).auth = "clef"
        Dim view As Global.ispyVisu.Form3 = Opened(Of Global.ispyVisu.Form3)(Main().Button1)
        Click(view.PictureBox2, 3, "ctrl")
        Assert.Equal("http://localhost:" & Port & "/livefeed?oid=82&auth=clef&size=640x480", view.PictureBox1.ImageLocation)
        Click(view.PictureBox2, 1, "alt")
        Assert.Contains("&auth=clef&size=1024x768", view.PictureBox1.ImageLocation)
        view.Close()
        Dim grid As New Global.ispyVisu.Form4
        grid.Show()
        Assert.Contains("oid=81&auth=clef&", grid.PictureBox1.ImageLocation)
        Assert.Contains("oid=82&auth=clef&", grid.PictureBox2.ImageLocation)
        Click(grid.CAM1, 1, clicks:=2)
        Assert.Contains("oid=81&auth=clef&", grid.PictureBox10.ImageLocation)
        grid.Close()
    End Sub

End Class
