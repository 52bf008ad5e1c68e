''' <summary>
''' Shows a live camera image by fetching frames repeatedly into a hidden buffer and swapping each
''' good frame onto the visible picture box. Each Timer1 tick starts a background reload of the last
''' URL given to PictureBox1, and LoadCompleted clears the chargement flag the tick sets. Mouse
''' clicks on the visible image rebuild that URL: Alt toggles the frame size, Ctrl with the right or
''' left button steps through the cameras in Form1.param.LCAM, the middle button pauses, and any
''' other click closes the form.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' Index into Form1.param.LCAM for the camera being shown; the Ctrl clicks move it with
    ''' wraparound.
    ''' </summary>
    Public actucam As Integer
    ''' <summary>
    ''' True while Timer1 is stopped and Label1 is shown, so the last frame stays frozen.
    ''' </summary>
    Public pause As Boolean
    ''' <summary>
    ''' Set when a tick starts a fetch and cleared in LoadCompleted, so ticks never overlap loads.
    ''' </summary>
    Dim chargement As Boolean

    'chargement minimum du buffer image
    Private Sub PictureBox1_LoadCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PictureBox1.LoadCompleted
        ' PictureBox1 sits hidden under PictureBox2 as a load buffer, and the displayed image is
        ' swapped only once a load completes, and not after a failed one.
        chargement = False
        If e.Error Is Nothing Then Me.PictureBox2.Image = PictureBox1.Image

    End Sub

    Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Errors are swallowed, so a failed fetch leaves the previous frame showing and the timer
        ' keeps ticking. The fetch runs in the background and LoadCompleted shows the frame, so a
        ' slow server never freezes the window; no new fetch starts while one is running.
        Try

            If chargement Then Exit Sub
            ' With no argument this reloads PictureBox1's current image location, which is the
            ' last URL built in the click handler.
            PictureBox1.LoadAsync()
            chargement = True

        Catch ex As Exception
        End Try
    End Sub
    Private Sub centerForm()
        Dim screenAreaHeight As Integer = Screen.GetWorkingArea(Me).Height
        Dim screenAreaWidth As Integer = Screen.GetWorkingArea(Me).Width
        ' The division gives a Double that is rounded to Integer, e.g. a 1920-wide area and a
        ' 1024-wide form give x = 448.
        Me.Location = New Point((screenAreaWidth - Me.Width) / 2, (screenAreaHeight - Me.Height) / 2)
    End Sub
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        Try
            If My.Computer.Keyboard.AltKeyDown Then
                ' A width of exactly 1024 means large mode; any other width switches to large.
                If Me.Width = 1024 Then
                    If Form1.param.tvisio Then
                        Me.PictureBox2.Width = 640
                        Me.PictureBox2.Height = 480
                        Me.Width = 640
                        Me.Height = 480
                    Else
                        Me.PictureBox2.Width = 320
                        Me.PictureBox2.Height = 240
                        Me.Width = 320
                        Me.Height = 240
                    End If
                    centerForm()
                    centerlabel()
                    ' Built after the resize, so the size parameter asks the server for a frame
                    ' matching the new box.
                    Dim urlcam As String = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(actucam)
                    ' The auth parameter is added only when a value is configured.
                    If Form1.param.auth.Length > 0 Then urlcam &= "&auth=" & Form1.param.auth
                    urlcam &= "&size=" & Me.PictureBox2.Width & "x" & Me.PictureBox2.Height
                    PictureBox1.LoadAsync(urlcam)
                Else
                    Me.PictureBox2.Width = 1024
                    Me.PictureBox2.Height = 768
                    Me.Width = 1024
                    Me.Height = 768
                    centerForm()
                    centerlabel()
                    Dim urlcam As String = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(actucam)
                    If Form1.param.auth.Length > 0 Then urlcam &= "&auth=" & Form1.param.auth
                    urlcam &= "&size=" & Me.PictureBox2.Width & "x" & Me.PictureBox2.Height
                    PictureBox1.LoadAsync(urlcam)
                End If

            ElseIf My.Computer.Keyboard.CtrlKeyDown Then
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    If Form1.param.LCAM.Length > 1 Then
                        ' Steps forward and wraps, e.g. with three cameras index 2 goes to 0; with
                        ' one camera nothing changes.
                        If actucam + 1 = Form1.param.LCAM.Length Then actucam = 0 Else actucam += 1
                        Dim urlcam As String = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(actucam)
                        If Form1.param.auth.Length > 0 Then urlcam &= "&auth=" & Form1.param.auth
                        urlcam &= "&size=" & Me.PictureBox2.Width & "x" & Me.PictureBox2.Height
                        PictureBox1.LoadAsync(urlcam)
                    End If
                ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                    If Form1.param.LCAM.Length > 1 Then
                        ' Steps back and wraps, e.g. index 0 goes to the last camera.
                        If actucam - 1 < 0 Then actucam = Form1.param.LCAM.Length - 1 Else actucam -= 1
                        Dim urlcam As String = "http://" & Form1.param.serveur & ":" & Form1.param.port & "/livefeed?oid=" & Form1.param.LCAM(actucam)
                        If Form1.param.auth.Length > 0 Then urlcam &= "&auth=" & Form1.param.auth
                        urlcam &= "&size=" & Me.PictureBox2.Width & "x" & Me.PictureBox2.Height
                        PictureBox1.LoadAsync(urlcam)
                    End If

                End If
            Else  'pause ou fermer
                ' Middle click without modifiers toggles pause; any other button closes the form.
                If e.Button = Windows.Forms.MouseButtons.Middle Then
                    If Me.pause Then
                        Label1.Visible = False
                        Timer1.Enabled = True
                        Me.pause = False
                    Else
                        Label1.Visible = True
                        Timer1.Enabled = False
                        Me.pause = True
                    End If
                Else
                    Me.Close()
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Sub centerlabel()
        ' Uses the form size, so it must run after each resize to keep the pause label centred.
        Dim haut As Integer = (Me.Height - Label1.Height) / 2
        Dim larg As Integer = (Me.Width - Label1.Width) / 2
        Label1.Location = New Point(larg, haut)
    End Sub
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Ajoutez une initialisation quelconque après l'appel à InitializeComponent().
        PictureBox1.WaitOnLoad = False
    End Sub

  
End Class
