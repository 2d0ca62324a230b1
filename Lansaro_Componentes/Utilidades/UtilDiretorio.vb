Namespace Utilidades

    Public Class UtilDiretorio

        Public Shared Function ObtenhaDiretorioDoDia(ByVal Diretorio As String) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function DiretorioEhValido(ByVal Diretorio As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaConversorMp3Lame() As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaDiretorioImagensDiretorioApp() As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaDiretorioImagemUsuarios() As String
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
