Namespace Utilidades

    Public Class UtilArquivoWavLansaro

        Public Shared Function ObtenhaObjetoLigacaoPeloNomeDoArquivo(ByVal Arquivo As String) As ObjetosDeNegocio.Ligacao
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaObjetoLigacaoNomeArquivoLansaroAntigo(ByVal Arquivo As String) As ObjetosDeNegocio.Ligacao
            Throw New NotImplementedException()
        End Function

        Public Shared Function ArquivoJaFoiConvertidoParaMp3(ByVal ArquivoWav As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Shared Function ExisteArquivoWavDoArquivoMp3(ByVal ArquivoMp3 As String) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaNomeDoArquivoGravacaoSemExtensao(ByVal Arquivo As String) As String
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
