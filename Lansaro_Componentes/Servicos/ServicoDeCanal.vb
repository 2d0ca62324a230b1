Namespace Servicos

    Public Class ServicoDeCanal

        Public Function ObtenhaTodosOsCanais() As List(Of ObjetosDeNegocio.Canal)
            Throw New NotImplementedException()
        End Function

        Public Sub CadastreCanal(ByVal CodigoDoUsuario As Integer, ByVal Canal As ObjetosDeNegocio.Canal)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
