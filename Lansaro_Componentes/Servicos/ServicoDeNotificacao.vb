Namespace Servicos

    Public Class ServicoDeNotificacao

        Public Sub NotifiquePercaConexaoHardware(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal SerialHardware As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub NotifiqueLinhaDesconectada(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal Canal As Integer, ByVal SerialHardware As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
