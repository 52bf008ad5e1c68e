''' <summary>
''' Shows up to nine HTTP camera feeds in a full-screen grid, refreshes each feed on its own timer,
''' and can zoom onto one feed with a double click. The constructor sizes the form to the screen's
''' working area and picks a 2x2, 3x2 or 3x3 grid from the number of camera ids in Form1.param. It
''' then builds each feed URL, loads a first frame synchronously and starts the per-camera timers.
''' Each timer tick starts a background load into a picCam box, and the matching LoadCompleted
''' handler puts the frame into the Icam box with the same index and clears that camera's flag in
''' chargement. Zooming stops the grid timers and hands refreshing to TimZOOM, PictureBox10 and
''' PicZOOM; the middle button pauses whichever timers are running, and the right button closes the
''' form.
''' </summary>
Public Class Form4

    ''' <summary>
    ''' Visible grid cells, indexed from 0 in CAM1 to CAM9 order; the array has ten slots but the
    ''' constructor fills only 0 to 8.
    ''' </summary>
    Public Icam(9) As PictureBox
    ''' <summary>
    ''' Loader boxes paired by index with Icam: frames are fetched into these, then assigned to the
    ''' Icam box with the same index.
    ''' </summary>
    Public picCam(9) As PictureBox
    ''' <summary>
    ''' Refresh timers, paired by index with Icam and picCam.
    ''' </summary>
    Public TIM(9) As Timer

    ''' <summary>
    ''' Cameras that get a feed: the LCAM length, capped at 9. Every loop over the timers stops
    ''' here, so cells past this count never fetch.
    ''' </summary>
    Public nbcam As Integer
    ''' <summary>
    ''' Cells laid out in the grid: 4, 6 or 9, always nbcol times nbrow.
    ''' </summary>
    Public nbframe As Integer
    Public nbcol As Integer
    Public nbrow As Integer

    ''' <summary>
    ''' True while PicZOOM covers the grid with one camera; decides which branch zoom takes.
    ''' </summary>
    Dim imageZOOM As Boolean
    Dim numZOOM As Integer
    ''' <summary>
    ''' Shared by grid and zoom modes. While it is set, double clicks are ignored, so the mode
    ''' cannot change during a pause, and PauseG or PauseZ always toggles the timers of the current
    ''' mode.
    ''' </summary>
    Public pause As Boolean
    ''' <summary>
    ''' One flag per camera, true from the start of LoadAsync until LoadCompleted, so one cell never
    ''' has two requests in flight to a slow server.
    ''' </summary>
    Dim chargement(9) As Boolean
    ''' <summary>
    ''' Same busy flag for the zoomed feed.
    ''' </summary>
    Dim chargementZOOM As Boolean


 
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        Icam(0) = CAM1
        Icam(1) = CAM2
        Icam(2) = CAM3
        Icam(3) = CAM4
        Icam(4) = CAM5
        Icam(5) = CAM6
        Icam(6) = CAM7
        Icam(7) = CAM8
        Icam(8) = CAM9

        picCam(0) = PictureBox1
        picCam(1) = PictureBox2
        picCam(2) = PictureBox3
        picCam(3) = PictureBox4
        picCam(4) = PictureBox5
        picCam(5) = PictureBox6
        picCam(6) = PictureBox7
        picCam(7) = PictureBox8
        picCam(8) = PictureBox9

        picCam(0).WaitOnLoad = False
        picCam(1).WaitOnLoad = False
        picCam(2).WaitOnLoad = False
        picCam(3).WaitOnLoad = False
        picCam(4).WaitOnLoad = False
        picCam(5).WaitOnLoad = False
        picCam(6).WaitOnLoad = False
        picCam(7).WaitOnLoad = False
        picCam(8).WaitOnLoad = False
        PictureBox10.WaitOnLoad = False

        TIM(0) = Timer1
        TIM(1) = Timer2
        TIM(2) = Timer3
        TIM(3) = Timer4
        TIM(4) = Timer5
        TIM(5) = Timer6
        TIM(6) = Timer7
        TIM(7) = Timer8
        TIM(8) = Timer9

      

        nbcam = Form1.param.LCAM.Length

        ' For example, 5 cameras give a 3 by 2 grid with one empty cell; 0 cameras fall into this
        ' branch and give a 2 by 2 grid of empty cells.
        If nbcam <= 4 Then
            nbframe = 4
            nbcol = 2
            nbrow = 2
        End If


        If nbcam > 4 And nbcam <= 6 Then
            nbframe = 6
            nbcol = 3
            nbrow = 2
        End If

        If nbcam > 6 Then
            nbframe = 9
            nbcol = 3
            nbrow = 3
            ' Only nine boxes and timers exist, so the cap keeps every index used later within 0
            ' to 8; ids past the ninth are never shown.
            If nbcam > 9 Then nbcam = 9
        End If


        Dim finalWidth As Integer
        Dim finalHeight As Integer
        Dim finalFrameWidth As Integer
        Dim finalFrameHeight As Integer

        ' Working area of the screen that shows Form1, which leaves out the taskbar.
        Dim screenRectangle As Rectangle = Screen.GetWorkingArea(Form1)

        finalHeight = screenRectangle.Height
        finalWidth = screenRectangle.Width


        Me.Width = finalWidth
        Me.Height = finalHeight

        ' PicZOOM spans the whole form, so when visible it hides every cell and receives the
        ' clicks.
        PicZOOM.Height = finalHeight
        PicZOOM.Width = finalWidth
        PicZOOM.Location = New Point(0, 0)

        TimZOOM.Interval = Form1.param.raffrai

        Me.Location = New Point(0, 0)

        ' Called after the resize because it centres Label1 on the form's new size.
        centerlabel()

        ' Example: a 1920x1040 area with 6 cameras gives 640x520 cells. The requested frame is
        ' 640x480, because its height follows the cell width at 4:3 and not the cell height.
        finalWidth = CInt(finalWidth / nbcol)
        finalHeight = CInt(finalHeight / nbrow)
        finalFrameHeight = CInt(finalWidth / 1.3333333333)
        finalFrameWidth = finalWidth
        Dim k As Integer = 0
        ' Row-major order: k = i * nbcol + j, so CAM1 sits at the top left and cameras fill each
        ' row left to right before moving down.
        For i = 0 To nbrow - 1
            For j = 0 To nbcol - 1
                Icam(k).Width = finalWidth
                Icam(k).Height = finalHeight
                Icam(k).Location = New Point(j * finalWidth, i * finalHeight)
                ' Cells at or beyond nbcam are still sized and shown, but get no URL and no timer.
                If k < nbcam Then
                    Dim urlcam As String


                    urlcam = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(k)

                    ' The auth parameter is added only when a value is configured.
                    If Form1.param.auth.Length > 0 Then

                        urlcam = urlcam & "&auth=" & Form1.param.auth


                    End If

                    urlcam = urlcam & "&size=" & finalFrameWidth & "x" & finalFrameHeight


                    picCam(k).ImageLocation = urlcam
                    ' The first frame is fetched synchronously, so the grid is filled before the
                    ' first tick. A camera that fails leaves its cell empty.
                    loadpicture(k)

                    ' The timer is enabled only after the first load, so ticks never overlap that
                    ' blocking call.
                    TIM(k).Interval = Form1.param.raffrai
                    TIM(k).Enabled = True

                End If
                Icam(k).Visible = True
                k += 1
            Next
        Next

    End Sub

    Public Sub loadpicture(ByVal cam As Integer)

        Try

            ' Load blocks until ImageLocation is read. Any error is swallowed, so one bad camera
            ' does not stop the constructor.
            picCam(cam).Load()
            Icam(cam).Image = picCam(cam).Image
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A hidden box has loaded its frame in the background: the visible CAM box with the same
    ''' index shows it, and after a failed load the cell keeps what it had.
    ''' </summary>
    Private Sub picCam_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PictureBox1.LoadCompleted, PictureBox2.LoadCompleted, PictureBox3.LoadCompleted, PictureBox4.LoadCompleted, PictureBox5.LoadCompleted, PictureBox6.LoadCompleted, PictureBox7.LoadCompleted, PictureBox8.LoadCompleted, PictureBox9.LoadCompleted
        ' The index found here is the camera index because picCam(k) was set to PictureBox k+1 in
        ' the constructor.
        Dim k As Integer = Array.IndexOf(picCam, sender)
        ' Cleared on failure as well as success; otherwise a single failed fetch would make that
        ' cell's timer skip every later tick.
        chargement(k) = False
        If e.Error Is Nothing Then Icam(k).Image = picCam(k).Image
    End Sub

    ''' <summary>
    ''' Timers run only for cameras that got a URL. A fetch starts only when the last one has
    ''' ended. A failed fetch is ignored and the timer keeps ticking, so the cell recovers once the
    ''' server answers.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If chargement(0) Then Exit Sub
            PictureBox1.LoadAsync()
            ' Set only after LoadAsync returns. If LoadAsync throws, the flag stays false and the
            ' next tick tries again.
            chargement(0) = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as Timer1. The chargement index is one less than the box number and must match
    ''' the index picCam_LoadCompleted finds for that box.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Try
            If chargement(1) Then Exit Sub
            PictureBox2.LoadAsync()
            chargement(1) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        Try
            If chargement(2) Then Exit Sub
            PictureBox3.LoadAsync()
            chargement(2) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Try
            If chargement(3) Then Exit Sub
            PictureBox4.LoadAsync()
            chargement(3) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer5_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer5.Tick
        Try
            If chargement(4) Then Exit Sub
            PictureBox5.LoadAsync()
            chargement(4) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer6_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer6.Tick
        Try
            If chargement(5) Then Exit Sub
            PictureBox6.LoadAsync()
            chargement(5) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer7_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer7.Tick
        Try
            If chargement(6) Then Exit Sub
            PictureBox7.LoadAsync()
            chargement(6) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer8_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer8.Tick
        Try
            If chargement(7) Then Exit Sub
            PictureBox8.LoadAsync()
            chargement(7) = True

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Timer9_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer9.Tick
        Try
            If chargement(8) Then Exit Sub
            PictureBox9.LoadAsync()
            chargement(8) = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Camera numbers passed to zoom are 1-based. Zooming is ignored while paused.
    ''' </summary>
    Private Sub CAM1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM1.DoubleClick
        If pause Then Exit Sub
        zoom(1)
    End Sub
    Private Sub CAM2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM2.DoubleClick
        If pause Then Exit Sub
        zoom(2)
    End Sub

    Private Sub CAM3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM3.DoubleClick
        If pause Then Exit Sub
        zoom(3)
    End Sub
    Private Sub CAM4_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM4.DoubleClick
        If pause Then Exit Sub
        zoom(4)
    End Sub
    Private Sub CAM5_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM5.DoubleClick
        If pause Then Exit Sub
        zoom(5)
    End Sub
    Private Sub CAM6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM6.DoubleClick
        If pause Then Exit Sub
        zoom(6)
    End Sub
    Private Sub CAM7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM7.DoubleClick
        If pause Then Exit Sub
        zoom(7)
    End Sub
    Private Sub CAM8_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM8.DoubleClick
        If pause Then Exit Sub
        zoom(8)
    End Sub
    Private Sub CAM9_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CAM9.DoubleClick
        If pause Then Exit Sub
        zoom(9)
    End Sub

    Private Sub zoom(ByVal ncam As Integer)

        ' When already zoomed, any call returns to the grid, whatever ncam is.
        If imageZOOM Then
            TimZOOM.Enabled = False
            PicZOOM.Visible = False
            ' Only the first nbcam timers restart, the same ones the constructor enabled.
            For i = 0 To nbcam - 1
                TIM(i).Enabled = True
            Next
            imageZOOM = False
            numZOOM = 0

        Else


            ' Cells without a feed do nothing. For example, with 5 cameras a double click on CAM6
            ' returns here.
            If ncam > nbcam Then Exit Sub

            Dim largeur As Integer = Me.Width
            ' Example: a 1920-pixel-wide form requests 1920x1440; the height follows 4:3 of the
            ' width, not the form height.
            Dim hauteur As Integer = CInt(largeur / 1.3333333333)

            Dim urlcam As String
            ' ncam - 1 turns the 1-based camera number into the LCAM index.
            urlcam = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(ncam - 1)

            If Form1.param.auth.Length > 0 Then


                urlcam = urlcam & "&auth=" & Form1.param.auth


            End If

            urlcam = urlcam & "&size=" & largeur & "x" & hauteur

            ' Nothing is fetched here. The zoomed feed appears at the first TimZOOM tick, one
            ' refresh interval later. The previous camera's frame is cleared so as not to show
            ' meanwhile. Under Mono, setting the location starts a fetch, refused while the
            ' previous zoom's fetch still runs; the location is kept and a tick fetches it.
            Try
                PictureBox10.ImageLocation = urlcam
            Catch ex As Exception
            End Try
            PicZOOM.Image = Nothing

            ' Grid timers stop so only the zoomed feed is fetched. Grid fetches already in flight
            ' still complete and update the cells underneath.
            For i = 0 To nbcam - 1
                TIM(i).Enabled = False
            Next
            TimZOOM.Enabled = True
            PicZOOM.Visible = True
            imageZOOM = True
            numZOOM = ncam
        End If


    End Sub

    ''' <summary>
    ''' Same busy-flag pattern as the grid timers, using chargementZOOM.
    ''' </summary>
    Private Sub TimZOOM_Tick(sender As System.Object, e As System.EventArgs) Handles TimZOOM.Tick
        Try
            If chargementZOOM Then Exit Sub
            PictureBox10.LoadAsync()
            chargementZOOM = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PictureBox10_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PictureBox10.LoadCompleted
        ' Cleared on error too. After an error PicZOOM keeps its last frame, or stays empty right
        ' after a zoom since zoom cleared it.
        chargementZOOM = False
        If e.Error Is Nothing Then PicZOOM.Image = PictureBox10.Image
    End Sub

    ''' <summary>
    ''' Performs the same return to the grid as zoom's first branch. Ignored while paused, so the
    ''' user must resume before leaving the zoom.
    ''' </summary>
    Private Sub PicZOOM_DoubleClick(sender As Object, e As System.EventArgs) Handles PicZOOM.DoubleClick
        Try
            If pause Then Exit Sub
            If imageZOOM Then
                TimZOOM.Enabled = False
                PicZOOM.Visible = False
                For i = 0 To nbcam - 1
                    TIM(i).Enabled = True
                Next
                imageZOOM = False
                numZOOM = 0
            End If
        Catch ex As Exception

        End Try
      
    End Sub

    ''' <summary>
    ''' Right button closes the form; middle button toggles the grid pause. CAM2 to CAM9 use
    ''' identical handlers.
    ''' </summary>
    Private Sub CAM1_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()

    End Sub

    Private Sub CAM2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM2.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM3_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM3.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM4_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM4.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM5_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM5.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM6_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM6.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM7_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM7.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM8_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM8.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    Private Sub CAM9_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles CAM9.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseG()
    End Sub

    ''' <summary>
    ''' In zoom mode, the middle button toggles TimZOOM through PauseZ instead of the grid timers.
    ''' </summary>
    Private Sub PicZOOM_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PicZOOM.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.Close()
        If e.Button = Windows.Forms.MouseButtons.Middle Then PauseZ()

    End Sub

    ''' <summary>
    ''' Flips pause and switches the first nbcam grid timers to match; Label1 stays visible while
    ''' paused.
    ''' </summary>
    Public Sub PauseG()
        Try
            If pause Then
                Label1.Visible = False
                For i = 0 To nbcam - 1
                    TIM(i).Enabled = True
                Next
                pause = False
            Else
                Label1.Visible = True
                For i = 0 To nbcam - 1
                    TIM(i).Enabled = False
                Next
                pause = True
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same toggle as PauseG, but it starts and stops only TimZOOM, leaving the grid timers off as
    ''' zoom set them.
    ''' </summary>
    Public Sub PauseZ()
        Try
            If pause Then
                Label1.Visible = False

                TimZOOM.Enabled = True
                pause = False

            Else
                Label1.Visible = True

                TimZOOM.Enabled = False
                pause = True

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Centres Label1 on the form. Example: a 1920x1040 form and a 200x40 label give (860, 500).
    ''' </summary>
    Public Sub centerlabel()

        Try
            Dim labely, labelx As Integer
            labely = CInt((Me.Height - Label1.Height) / 2)
            labelx = CInt((Me.Width - Label1.Width) / 2)
            Label1.Location = New Point(labelx, labely)

        Catch ex As Exception

        End Try
    End Sub


End Class
