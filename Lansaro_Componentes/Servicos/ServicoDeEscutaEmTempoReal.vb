Namespace Servicos

    Public Class ServicoDeEscutaEmTempoReal

        Public Function ObtenhaSolicitacoesDeEscutaEmTempoReal() As List(Of ObjetosDeNegocio.EscutaTempoReal)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
