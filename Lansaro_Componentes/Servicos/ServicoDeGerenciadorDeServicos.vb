Namespace Servicos

    Public Class ServicoDeGerenciadorDeServicos

        Public Function ObtenhaArquivosExeParaMonitoramento() As List(Of ObjetosDeNegocio.ArquivoExeParaMonitoramento)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
