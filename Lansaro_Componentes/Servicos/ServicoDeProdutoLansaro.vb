Namespace Servicos

    Public Class ServicoDeProdutoLansaro

        Public Function ObtenhaTodosProdutosLansaro() As List(Of ObjetosDeNegocio.ProdutoLansaro)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
