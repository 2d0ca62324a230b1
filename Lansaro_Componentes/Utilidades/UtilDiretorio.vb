Namespace Utilidades

    Public Class UtilDiretorio

        ''' <summary>
        ''' A pasta do dia (yyyy_MM_dd) dentro de Diretorio, criada quando não existe.
        ''' </summary>
        Public Shared Function ObtenhaDiretorioDoDia(ByVal Diretorio As String) As String
            Return Directory.CreateDirectory(Path.Combine(Diretorio, Now.ToString("yyyy_MM_dd"))).FullName
        End Function

        Public Shared Function DiretorioEhValido(ByVal Diretorio As String) As Boolean
            Return Not String.IsNullOrEmpty(Diretorio) AndAlso Directory.Exists(Diretorio)
        End Function

        ''' <summary>
        ''' O conversor Lame.exe, na pasta do programa (a desta biblioteca, que fica ao lado dele; a
        ''' do domínio é outra quando um executor de testes carrega o programa).
        ''' </summary>
        Public Shared Function ObtenhaConversorMp3Lame() As String
            Return Path.Combine(Path.GetDirectoryName(GetType(UtilDiretorio).Assembly.Location), "Lame.exe")
        End Function

        Public Shared Function ObtenhaDiretorioImagensDiretorioApp() As String
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Imagens")
        End Function

        Public Shared Function ObtenhaDiretorioImagemUsuarios() As String
            Return Path.Combine(ObtenhaDiretorioImagensDiretorioApp(), "Usuarios")
        End Function

    End Class

End Namespace
