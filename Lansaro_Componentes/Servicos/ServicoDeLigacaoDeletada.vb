Namespace Servicos

    Public Class ServicoDeLigacaoDeletada

        Public Function ObtenhaListaDeLigacoesDeletadas(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Bina As String) As List(Of ObjetosDeNegocio.LigacaoDeletada)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
