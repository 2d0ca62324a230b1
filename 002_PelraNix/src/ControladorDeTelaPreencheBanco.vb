Imports System.IO
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Utilidades

''' <summary>
''' Registra no banco de dados as gravações das pastas dos dias do intervalo que ainda não estão
''' nele, e mostra as enviadas.
''' </summary>
Public Class ControladorDeTelaPreencheBanco
    Private _Tela As frmPreencheBancoDeDados

    Public Sub New(ByVal Tela As frmPreencheBancoDeDados)
        _Tela = Tela
    End Sub

    ''' <summary>
    ''' PreenchaBancoDeDados lê CaminhoArquivoDeAudio da configuração guardada na tela.
    ''' </summary>
    Public Sub CarregueConfiguracoesDeGravacao()
        Try
            Dim ServicoDeConfiguracaoGeral As New ServicoDeConfiguracaoGeral
            _Tela.ConfiguracaoDeGravacao = ServicoDeConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao()
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        End Try
    End Sub

    Public Sub PreenchaBancoDeDados()
        Try
            If Not Telaok() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim Servico As New ServicoDeLigacao
            Dim Enviadas As New List(Of Ligacao)
            Dim NoBanco As New HashSet(Of String)(ObtenhaLigacoesDoBanco.Select(Function(L) ObtenhaNomeDaGravacao(L.NomeDoArquivo)), StringComparer.OrdinalIgnoreCase)
            Dim DirectoryInfo As DirectoryInfo = Nothing
            Dim Ligacao As Ligacao = Nothing

            For i As Integer = _Tela.DataDeInicio.Value.ToString("yyyyMMdd") To _Tela.DataDeFim.Value.ToString("yyyyMMdd")
                Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                DirectoryInfo = New DirectoryInfo(Path.Combine(_Tela.ConfiguracaoDeGravacao.CaminhoArquivoDeAudio, UtilData.ObtenhaData(i).ToString("yyyy_MM_dd")))
                If DirectoryInfo.Exists Then
                    ' As gravações são os .wav, e os .mp3 cujo .wav já foi excluído.
                    For Each Arquivo As FileInfo In DirectoryInfo.GetFiles("*.wav").Concat(DirectoryInfo.GetFiles("*.mp3"))
                        Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                        Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo.FullName)
                        If Ligacao Is Nothing OrElse Not NoBanco.Add(ObtenhaNomeDaGravacao(Arquivo.Name)) Then
                            Continue For
                        End If
                        ' O banco guarda o nome relativo à pasta das gravações (yyyy_MM_dd/nome).
                        Ligacao.NomeDoArquivo = Path.Combine(DirectoryInfo.Name, Arquivo.Name)
                        Ligacao.ConverteuMp3 = UtilArquivoWavLansaro.ArquivoJaFoiConvertidoParaMp3(Arquivo.FullName)
                        Servico.CadastreLigacao(0, Ligacao, "")
                        Enviadas.Add(Ligacao)
                    Next
                End If
            Next

            _Tela.CarregaGrid(Enviadas)
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgSucesso(String.Format("Banco de dados preenchido com sucesso, arquivos enviados: {0}", Enviadas.Count))

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

#Region "Métodos Privados"

    ''' <summary>
    ''' O nome da gravação sem pasta nem extensão: o .wav e o .mp3 de uma gravação têm o mesmo.
    ''' </summary>
    Private Function ObtenhaNomeDaGravacao(NomeDoArquivo As String) As String
        Return Path.GetFileNameWithoutExtension(UtilArquivoWavLansaro.ObtenhaNomeSemPasta(NomeDoArquivo))
    End Function

    Private Function ObtenhaLigacoesDoBanco() As List(Of Ligacao)
        Dim Servico As New ServicoDePesquisaDeLigacao
        Return Servico.ObtenhaListaLigacoes(0, New DadosPesquisaDeLigacao(False, False, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, False, "", "", _Tela.DataDeInicio.Value, _Tela.DataDeFim.Value, False), False, "")
    End Function

    Private Function Telaok() As Boolean
        If Not _Tela.DataDeInicio.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de inicio não foi informada ou é inválida.")
            _Tela.LimpaDataInicio()
            Return False
        End If
        If Not _Tela.DataDeFim.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de fim não foi informada ou é inválida.")
            _Tela.LimpaDatafim()
            Return False
        End If
        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If
        Return True
    End Function

#End Region
End Class
