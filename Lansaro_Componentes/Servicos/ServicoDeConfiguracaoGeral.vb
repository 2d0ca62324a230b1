Namespace Servicos

    Public Class ServicoDeConfiguracaoGeral

        Public Function ObtenhaConfiguracaoDeGravacao() As ObjetosDeNegocio.ConfiguracaoGravacao
            Throw New NotImplementedException()
        End Function

        Public Function ObtenhaConfiguracaoCanalGravacao(ByVal Idioma As Enumeradores.IdiomasLansaro) As List(Of ObjetosDeNegocio.ConfiguracaoCanalGravacao)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
