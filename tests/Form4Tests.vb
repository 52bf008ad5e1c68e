''' <summary>
''' The grid, opened as Form1's second button opens it.
''' </summary>
Public Class Form4Tests

    ''' <summary>
    ''' Opens the grid the way a user would, through Button2 on the main window, after pointing the
    ''' settings at these cameras.
    ''' </summary>
    Private Function Grid(ByVal ParamArray cameras As Integer()) As Global.ispyVisu.Form4
        Settings(cameras)
        Return Opened(Of Global.ispyVisu.Form4)(Main().Button2)
    End Function

    <Fact>
    Public Sub OneCellPerCameraAtCellWidth()
        For Each cameras As Integer() In {New Integer() {11, 12}, New Integer() {11, 12, 13, 14, 15}}
            Dim g As Global.ispyVisu.Form4 = Grid(cameras)
            ' Two cameras give 2 columns and five give 3, with 2 rows each time; cells are the
            ' working-area width divided by the columns, rounded by CInt, and 3/4 of that high.
            ' For example, 1920 / 3 gives a 640x480 size in each URL.
            Dim columns As Integer = If(cameras.Length = 2, 2, 3)
            Dim cell As Integer = CInt(Screen.GetWorkingArea(g).Width / columns)
            Assert.Equal(columns, g.nbcol)
            Assert.Equal(2, g.nbrow)
            For k As Integer = 0 To cameras.Length - 1
                Assert.Equal(Url(cameras(k), cell, CInt(cell * 3 / 4)), g.picCam(k).ImageLocation)
                ' Row k \ columns and column k Mod columns; the row step is the box's own height.
                Assert.Equal(New Point((k Mod columns) * cell, (k \ columns) * g.Icam(k).Height), g.Icam(k).Location)
                ' A local copy gives the lambda a fixed box for this pass of the loop.
                Dim shown As PictureBox = g.Icam(k)
                Assert.True(Until(Function() shown.Image IsNot Nothing))
                Assert.True(g.TIM(k).Enabled)
                Assert.Equal(100, g.TIM(k).Interval)
            Next
            g.Close()
        Next
    End Sub

    <Fact>
    Public Sub SevenCamerasFillThreeByThreeAndTenKeepNine()
        ' Seven cameras need a 3x3 grid; cells 7 and 8 stay visible but empty, with no URL and a
        ' stopped timer.
        Dim g As Global.ispyVisu.Form4 = Grid(1, 2, 3, 4, 5, 6, 7)
        Assert.Equal(3, g.nbcol)
        Assert.Equal(3, g.nbrow)
        For k As Integer = 7 To 8
            Assert.True(g.Icam(k).Visible)
            Assert.Null(g.Icam(k).Image)
            Assert.True(String.IsNullOrEmpty(g.picCam(k).ImageLocation))
            Assert.False(g.TIM(k).Enabled)
        Next
        g.Close()
        ' With ten cameras only nine are kept, and the ninth cell shows camera 9.
        g = Grid(1, 2, 3, 4, 5, 6, 7, 8, 9, 10)
        Assert.Equal(9, g.nbcam)
        Assert.Contains("oid=9&", g.picCam(8).ImageLocation)
        g.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickZoomsACameraAndBack()
        Dim g As Global.ispyVisu.Form4 = Grid(21, 22, 23)
        ' The grid has three cameras, so double-clicking the fourth cell opens no zoom.
        Click(g.CAM4, 1, clicks:=2)
        Assert.False(g.PicZOOM.Visible)
        Click(g.CAM2, 1, clicks:=2)
        Assert.True(g.PicZOOM.Visible)
        ' The zoom asks for the form width at a 4:3 ratio, runs on TimZOOM and stops every grid
        ' timer; double-clicking the zoom restores them.
        Assert.Equal(Url(22, g.Width, CInt(g.Width * 3 / 4)), g.PictureBox10.ImageLocation)
        Assert.True(g.TimZOOM.Enabled)
        Assert.False(g.TIM(0).Enabled Or g.TIM(1).Enabled Or g.TIM(2).Enabled)
        Assert.True(Until(Function() g.PicZOOM.Image IsNot Nothing))
        Click(g.PicZOOM, 1, clicks:=2)
        Assert.False(g.PicZOOM.Visible)
        Assert.False(g.TimZOOM.Enabled)
        Assert.True(g.TIM(0).Enabled And g.TIM(1).Enabled And g.TIM(2).Enabled)
        ' no zoom while paused
        Click(g.CAM1, 2)
        Click(g.CAM1, 1, clicks:=2)
        Assert.False(g.PicZOOM.Visible)
        g.Close()
    End Sub

    <Fact>
    Public Sub MiddleClickPausesGridOrZoomAndRightClickCloses()
        ' The middle button pauses the grid, or the zoom when it is shown; the right button on the
        ' zoom closes the form.
        Dim g As Global.ispyVisu.Form4 = Grid(31, 32)
        Click(g.CAM2, 2)
        Assert.True(g.Label1.Visible)
        Assert.False(g.TIM(0).Enabled Or g.TIM(1).Enabled)
        Click(g.CAM2, 2)
        Assert.False(g.Label1.Visible)
        Assert.True(g.TIM(0).Enabled And g.TIM(1).Enabled)
        Click(g.CAM1, 1, clicks:=2)
        Click(g.PicZOOM, 2)
        Assert.True(g.Label1.Visible)
        Assert.False(g.TimZOOM.Enabled)
        Click(g.PicZOOM, 2)
        Assert.True(g.TimZOOM.Enabled)
        Click(g.PicZOOM, 3)
        Assert.True(g.IsDisposed)
    End Sub

    ''' <summary>
    ''' Then camera 2 is zoomed while the zoom view still waits for camera 1 from a server that has
    ''' stopped answering.
    ''' </summary>
    <Fact>
    Public Sub SlowServerNeverFreezesTheGridNorStopsAZoom()
        Dim param As Global.ispyVisu.Parametres = Settings(1, 2)
        param.port = SlowPort
        ' a refresh slower than the server's two answers, so that fetches that block let it go
        param.raffrai = 2500
        Dim g As Global.ispyVisu.Form4 = Opened(Of Global.ispyVisu.Form4)(Main().Button2)
        Assert.InRange(Pump(3000), 0, 500)
        ' Despite one-second answers, the second cell got a frame while the window stayed
        ' responsive.
        Assert.NotNull(g.CAM2.Image)
        ' From here the settings point at a port that takes connections and never answers, so
        ' camera 1's zoom waits forever; zooming camera 2 must still open with its own URL.
        param.port = SilentPort
        Click(g.CAM1, 1, clicks:=2)
        Click(g.PicZOOM, 1, clicks:=2)
        Click(g.CAM2, 1, clicks:=2)
        Assert.True(g.PicZOOM.Visible)
        Assert.Contains("oid=2&", g.PictureBox10.ImageLocation)
        g.Close()
    End Sub

End Class
