Public Class ControladorDeTelaVerificacaoPastaBanco
    Private _Tela As frmGravacaoBancoPasta

    Public Sub New(ByVal Tela As frmGravacaoBancoPasta)
        _Tela = Tela
    End Sub

    Public Sub ObtenhaArquivos()
        Throw New NotImplementedException()
    End Sub
End Class
