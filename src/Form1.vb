Public Class Form1

    Public param As Parametres

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        ' Les paramètres sont lus dans param.xml, à côté du programme.
        Using fichier As New IO.StreamReader(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "param.xml"))
            param = CType(New Xml.Serialization.XmlSerializer(GetType(Parametres)).Deserialize(fichier), Parametres)
        End Using
    End Sub

    'vue d'une caméra : la première de LCAM, en 640x480 ou 320x240 selon tvisio
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim visu As New Form3
        If param.tvisio Then
            visu.PictureBox2.Width = 640
            visu.PictureBox2.Height = 480
        Else
            visu.PictureBox2.Width = 320
            visu.PictureBox2.Height = 240
        End If
        visu.Width = visu.PictureBox2.Width
        visu.Height = visu.PictureBox2.Height
        Dim urlcam As String = "http://" & param.serveur & ":" & param.port & "/livefeed?oid=" & param.LCAM(0)
        If param.auth.Length > 0 Then urlcam &= "&auth=" & param.auth
        urlcam &= "&size=" & visu.PictureBox2.Width & "x" & visu.PictureBox2.Height
        visu.PictureBox1.ImageLocation = urlcam
        visu.Timer1.Interval = param.raffrai
        visu.Timer1.Enabled = True
        visu.Show()
    End Sub

    'grille de toutes les caméras : Form4 se dispose elle-même
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim grille As New Form4
        grille.Show()
    End Sub

End Class
