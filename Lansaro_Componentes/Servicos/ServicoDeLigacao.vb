Namespace Servicos

    Public Class ServicoDeLigacao

        Public Sub CadastreLigacao(ByVal CodigoDoUsuario As Integer, ByVal Ligacao As ObjetosDeNegocio.Ligacao, ByVal StringDeConexao As String)
            Throw New NotImplementedException()
        End Sub

        Public Sub AtualizeTabelaDeLigacoesConversorMp3(ByVal Ligacao As ObjetosDeNegocio.Ligacao)
            Throw New NotImplementedException()
        End Sub

        Public Function ObtenhaListaDeLigacoesEmAndamento() As List(Of ObjetosDeNegocio.LigacaoEmAndamento)
            Throw New NotImplementedException()
        End Function

        Public Sub RegistreLigacaoEmAndamento(ByVal LigacaoEmAndamento As ObjetosDeNegocio.LigacaoEmAndamento)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
