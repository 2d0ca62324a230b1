Imports System.IO
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Utilidades

''' <summary>
''' As gravações das pastas dos dias de um intervalo e as ligações do banco no mesmo intervalo, para
''' as telas que comparam umas com as outras.
''' </summary>
Public Class UtilPastaDeGravacoes

    ''' <summary>
    ''' As gravações (.wav, e .mp3 cujo .wav já foi excluído) das pastas yyyy_MM_dd do intervalo dentro
    ''' de CaminhoArquivoDeAudio, com NomeDoArquivo relativo a ele, como no banco. Arquivos cujo nome
    ''' não descreve uma ligação ficam de fora.
    ''' </summary>
    Public Shared Function ObtenhaLigacoesDaPasta(ByVal CaminhoArquivoDeAudio As String, ByVal DataInicio As Date, ByVal DataFim As Date) As List(Of Ligacao)
        Dim ListaDeLigacoes As New List(Of Ligacao)
        Dim DirectoryInfo As DirectoryInfo = Nothing
        Dim Ligacao As Ligacao = Nothing

        For i As Integer = 0 To (DataFim.Date - DataInicio.Date).Days
            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            DirectoryInfo = New DirectoryInfo(Path.Combine(CaminhoArquivoDeAudio, DataInicio.Date.AddDays(i).ToString("yyyy_MM_dd")))
            If DirectoryInfo.Exists Then
                For Each Arquivo As FileInfo In DirectoryInfo.GetFiles("*.wav").Concat(DirectoryInfo.GetFiles("*.mp3"))
                    Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    If Arquivo.Extension.Equals(".mp3", StringComparison.OrdinalIgnoreCase) AndAlso UtilArquivoWavLansaro.ExisteArquivoWavDoArquivoMp3(Arquivo.FullName) Then
                        Continue For
                    End If
                    Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo.FullName)
                    If Not Ligacao Is Nothing Then
                        Ligacao.NomeDoArquivo = Path.Combine(DirectoryInfo.Name, Arquivo.Name)
                        ListaDeLigacoes.Add(Ligacao)
                    End If
                Next
            End If
        Next

        Return ListaDeLigacoes
    End Function

    Public Shared Function ObtenhaLigacoesDoBanco(ByVal DataInicio As Date, ByVal DataFim As Date) As List(Of Ligacao)
        Dim Servico As New ServicoDePesquisaDeLigacao
        Return Servico.ObtenhaListaLigacoes(0, New DadosPesquisaDeLigacao(False, False, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, False, "", "", DataInicio, DataFim, False), False, "")
    End Function

    ''' <summary>
    ''' O nome da gravação sem pasta nem extensão: o .wav e o .mp3 de uma gravação têm o mesmo.
    ''' </summary>
    Public Shared Function ObtenhaNomeDaGravacao(ByVal NomeDoArquivo As String) As String
        Return Path.GetFileNameWithoutExtension(UtilArquivoWavLansaro.ObtenhaNomeSemPasta(NomeDoArquivo))
    End Function

End Class
