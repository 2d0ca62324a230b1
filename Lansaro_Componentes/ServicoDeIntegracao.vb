Public Class ServicoDeIntegracao

    Public Sub New(ByVal Produto As Enumeradores.ProdutosLansaro)
        Throw New NotImplementedException()
    End Sub

    Public Sub EnvieMsgErro()
        Throw New NotImplementedException()
    End Sub

    Public Sub EnvieMsgGravacaoIniciada(ByVal Canal As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub EnvieMsgBinaRecebida(ByVal Canal As Integer, ByVal Bina As String)
        Throw New NotImplementedException()
    End Sub

    Public Sub EnvieMsgchamadaFinalizada(ByVal Canal As Integer, ByVal Arquivo As String)
        Throw New NotImplementedException()
    End Sub

End Class
