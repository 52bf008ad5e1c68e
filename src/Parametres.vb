''' <summary>
''' Les paramètres de Form1 (Form1.param), lus au démarrage dans param.xml, à côté du programme.
''' </summary>
Public Class Parametres

    'nom d'hôte et port du serveur de caméras
    Public serveur As String
    Public port As Integer
    'clé ajoutée aux URL en "&auth=" ; vide, aucune
    Public auth As String = ""
    'identifiants des caméras
    Public LCAM As Integer()
    'intervalle de rafraîchissement des images, en ms
    Public raffrai As Integer
    'vue simple en 640x480 si True, 320x240 si False
    Public tvisio As Boolean

End Class
