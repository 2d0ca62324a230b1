''' <summary>
''' Holds a shared menu caption string as a public compile-time constant.
''' </summary>
Public Class Constantes
    Public Const MENU_AUDIO_OCORR As String = "Obter Gravações Com Ocorrências"

End Class
