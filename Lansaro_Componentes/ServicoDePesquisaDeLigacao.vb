Public Class ServicoDePesquisaDeLigacao

    Public Function ObtenhaListaLigacoes(ByVal CodigoDoUsuario As Integer, ByVal Dados As ObjetosDeNegocio.DadosPesquisaDeLigacao, ByVal SomenteComAudio As Boolean, ByVal StringDeConexao As String) As List(Of ObjetosDeNegocio.Ligacao)
        Throw New NotImplementedException()
    End Function

End Class
