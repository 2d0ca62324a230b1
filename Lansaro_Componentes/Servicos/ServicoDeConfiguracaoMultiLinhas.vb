Namespace Servicos

    Public Class ServicoDeConfiguracaoMultiLinhas

        Public Function ObtenhaConfiguracoesMultilinhas() As ObjetosDeNegocio.ConfiguracaoMultilinhas
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
