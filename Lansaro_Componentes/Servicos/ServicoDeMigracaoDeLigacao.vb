Namespace Servicos

    Public Class ServicoDeMigracaoDeLigacao

        Public Sub EnvieDaTabelaMesParaTabelaTotalPreencheBanco(ByVal StringDeConexao As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
