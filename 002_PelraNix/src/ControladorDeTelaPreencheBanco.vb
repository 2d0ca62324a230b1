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
    ''' <summary>
    ''' The screen that supplies the dates and the recording configuration, and that receives the
    ''' grid and the messages.
    ''' </summary>
    Private _Tela As frmPreencheBancoDeDados

    Public Sub New(ByVal Tela As frmPreencheBancoDeDados)
        _Tela = Tela
    End Sub

    ''' <summary>
    ''' PreenchaBancoDeDados lê CaminhoArquivoDeAudio da configuração guardada na tela.
    ''' </summary>
    Public Sub CarregueConfiguracoesDeGravacao()
        ' On failure the error is logged and shown, and ConfiguracaoDeGravacao keeps its previous
        ' value. If it was never set, PreenchaBancoDeDados fails reading CaminhoArquivoDeAudio and
        ' lands in its own Catch.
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
            ' Telaok has already shown its warning, so this just returns.
            If Not Telaok() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim Servico As New ServicoDeLigacao
            Dim Enviadas As New List(Of Ligacao)
            ' Holds names without folder or extension, ignoring case. A database row "dia\a.mp3"
            ' and a folder file "dia\A.wav" both give "a", so they count as the same recording.
            Dim NoBanco As New HashSet(Of String)(UtilPastaDeGravacoes.ObtenhaLigacoesDoBanco(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value).Select(Function(L) UtilPastaDeGravacoes.ObtenhaNomeDaGravacao(L.NomeDoArquivo)), StringComparer.OrdinalIgnoreCase)
            Dim Caminho As String = _Tela.ConfiguracaoDeGravacao.CaminhoArquivoDeAudio

            For Each Ligacao As Ligacao In UtilPastaDeGravacoes.ObtenhaLigacoesDaPasta(Caminho, _Tela.DataDeInicio.Value, _Tela.DataDeFim.Value)
                ' Add returns False for a name already present. That skips recordings already in
                ' the database and also repeats within the folder listing, so each name is
                ' registered at most once per run.
                If NoBanco.Add(UtilPastaDeGravacoes.ObtenhaNomeDaGravacao(Ligacao.NomeDoArquivo)) Then
                    ' NomeDoArquivo is relative (day folder\file), so the audio root is joined to
                    ' it to test the real file.
                    Ligacao.ConverteuMp3 = UtilArquivoWavLansaro.ArquivoJaFoiConvertidoParaMp3(Path.Combine(Caminho, Ligacao.NomeDoArquivo))
                    ' Each call to CadastreLigacao stores one recording. If an exception happens
                    ' partway, the earlier ones stay stored, the grid is not loaded and the Catch
                    ' shows the error.
                    Servico.CadastreLigacao(0, Ligacao, "")
                    Enviadas.Add(Ligacao)
                End If
            Next

            ' The grid and the count show only what this run sent.
            _Tela.CarregaGrid(Enviadas)
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgSucesso(String.Format("Banco de dados preenchido com sucesso, arquivos enviados: {0}", Enviadas.Count))

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            ' Hides the bar on failure too, so it does not stay visible.
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

#Region "Métodos Privados"

    ''' <summary>
    ''' The checks run in order: start date, end date, then the range. A missing start clears only
    ''' the start, a missing end clears only the end, and a start after the end clears both.
    ''' </summary>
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
