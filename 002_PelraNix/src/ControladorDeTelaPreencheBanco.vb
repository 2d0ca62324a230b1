Public Class ControladorDeTelaPreencheBanco
    Private _Tela As frmPreencheBancoDeDados

    Public Sub New(ByVal Tela As frmPreencheBancoDeDados)
        _Tela = Tela
    End Sub

    Public Sub CarregueConfiguracoesDeGravacao()
    End Sub

    Public Sub PreenchaBancoDeDados()
        Throw New NotImplementedException()
    End Sub
End Class
