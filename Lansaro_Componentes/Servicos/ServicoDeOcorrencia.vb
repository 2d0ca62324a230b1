Namespace Servicos

    Public Class ServicoDeOcorrencia

        Public Function ObtenhaOcorrencias(ByVal CodigoDoProduto As Integer, ByVal DataInicio As Date, ByVal DataFim As Date) As List(Of ObjetosDeNegocio.Ocorrencia)
            Throw New NotImplementedException()
        End Function

        Public Sub RegistreOcorrencia(ByVal Ocorrencia As ObjetosDeNegocio.Ocorrencia)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
