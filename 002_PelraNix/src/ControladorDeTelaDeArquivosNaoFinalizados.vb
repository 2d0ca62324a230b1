' Lists recordings left as .rec files that are not ongoing calls, and finalizes them.
' ObtenhaLigacoesNaoFinalizadas validates the dates, scans one yyyy_MM_dd folder per day under the
' audio root, and keeps each .rec file whose call cannot be matched to an open in-progress call.
' FinalizeArquivos then finalizes the calls in the screen's ArquivosParaFinalizacao and registers
' each one through a lazily created ServicoDeLigacao shared by the controller.
Imports System.IO
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Utilidades

Public Class ControladorDeTelaDeArquivosNaoFinalizados

    Private _Tela As frmLigNaoFinalizada = Nothing
    Private _ServicoDeLigacao As ServicoDeLigacao = Nothing

    Public Sub New(ByVal Tela As frmLigNaoFinalizada)
        _Tela = Tela
    End Sub

    Public Sub ObtenhaLigacoesNaoFinalizadas()
        Try

            If Not Telaok() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim ListaDeLigações As List(Of Ligacao) = ObtenhaListaDeLigacoesParaSeremEncerradas()

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            If ListaDeLigações.Count > 0 Then
                _Tela.CarregaGrid(ListaDeLigações)
            Else
                _Tela.LimpaTela()
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
            End If

            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

    Private Function ObtenhaListaDeLigacoesParaSeremEncerradas() As List(Of Ligacao)
        Dim ListaDeLigações As New List(Of Ligacao)
        Dim dataCorrente As Date
        Dim Str_Path As String = String.Empty
        Dim DirectoryInfo As DirectoryInfo = Nothing
        Dim Ligacao As Ligacao = Nothing

        ' Using .Date means a start and end on the same day give Days 0, so a single folder is
        ' scanned.
        For i As Integer = 0 To (_Tela.DataDeFim.Value.Date - _Tela.DataDeInicio.Value.Date).Days
            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            dataCorrente = _Tela.DataDeInicio.Value.Date.AddDays(i)
            Str_Path = Path.Combine(ObtenhaDiretorioAudio, dataCorrente.ToString("yyyy_MM_dd"))

            DirectoryInfo = New DirectoryInfo(Str_Path)
            If DirectoryInfo.Exists Then
                For Each Arquivo As FileInfo In DirectoryInfo.GetFiles("*.rec")
                    Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    ' Files whose names do not yield a Ligacao are skipped.
                    Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo.FullName)
                    If Ligacao Is Nothing Then
                        Continue For
                    End If
                    ' Each kept call gets occurrence code 128 and records the folder where its
                    ' file was found.
                    If AdicionaArquivoNaLista(Ligacao) Then
                        Ligacao.CodigoOcorrenciaDuranteGravacao = 128
                        Ligacao.DiretorioAudio = Arquivo.DirectoryName
                        ListaDeLigações.Add(Ligacao)
                    End If
                Next
            End If

        Next
        Return ListaDeLigações
    End Function

    ''' <summary>
    ''' Returns False only when an in-progress entry has the same channel, the same start date as
    ''' dd/MM/yyyy text, the same start time as HH:mm:ss text and no end date. An entry with a
    ''' matching start but an end date does not exclude the file. For example, a channel 3 file
    ''' started at 10:15:00 is left out if channel 3 has an open entry at 10:15:00 on that day. The
    ''' match is textual, so the entry strings must use exactly these formats.
    ''' </summary>
    Private Function AdicionaArquivoNaLista(Lig As Ligacao) As Boolean
        ' The in-progress list is requested again for every .rec file scanned.
        Dim Lista As List(Of LigacaoEmAndamento) = ObtenhaLigacoesEmAndamento()
        For Each LigEmAndamento As LigacaoEmAndamento In Lista
            If LigEmAndamento.NumeroDoCanal = Lig.NumeroDoCanal _
                        AndAlso String.Equals(Lig.DataDeInicioLigacao.ToString("dd/MM/yyyy"), LigEmAndamento.DataInicioLigacao) Then

                If String.Equals(Lig.HoraInicioLigacao.ToString("HH:mm:ss"), LigEmAndamento.HoraInicioLigacao) _
                        AndAlso String.IsNullOrEmpty(LigEmAndamento.DataFimLigacao) Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    Private Function ObtenhaLigacoesEmAndamento() As List(Of LigacaoEmAndamento)
        Dim ListaDeLigacoes As List(Of LigacaoEmAndamento) = Nothing
        Try
            Dim Servico As New ServicoDeLigacao
            ListaDeLigacoes = Servico.ObtenhaListaDeLigacoesEmAndamento
            ' A Nothing result becomes an empty list, so the caller finds no match and keeps the
            ' file.
            If ListaDeLigacoes Is Nothing Then Return New List(Of LigacaoEmAndamento)
        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            ' The exception is rethrown after logging, so the scan stops and the handler in
            ' ObtenhaLigacoesNaoFinalizadas records it again and shows it.
            Throw
        End Try
        Return ListaDeLigacoes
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

    Public Sub FinalizeArquivos()
        Try

            If Not FinalizaOk() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            For Each Ligacao As Ligacao In _Tela.ArquivosParaFinalizacao
                Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                ' PossuiFsk always returns False, and the multiline configuration is requested
                ' anew for each call. Each call is finalized before it is registered.
                Ligacao.FinalizeArquivoWav(Me.PossuiFsk, True, ObtenhaConfiguracaoMultilinhas)
                ObtenhaServicoDeLigacao.CadastreLigacao(0, Ligacao, "")
            Next
            ' The finalized calls leave the screen, so finalizing again cannot register them twice.
            _Tela.CarregaGrid(New List(Of Ligacao))

            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

    Private Function FinalizaOk() As Boolean
        ' An empty selection clears both date fields as well as showing the warning.
        If _Tela.ArquivosParaFinalizacao Is Nothing OrElse _Tela.ArquivosParaFinalizacao.Count.Equals(0) Then
            _Tela.ExibaMsgAdvertencia("Não existem Arquivos para serem finalizados.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If
        Return True
    End Function

    Private Function ObtenhaDiretorioAudio() As String
        Dim ConfiguracaoGeral As New ServicoDeConfiguracaoGeral
        Return ConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao.CaminhoArquivoDeAudio
    End Function

    Private Function PossuiFsk() As Boolean
        Return False
    End Function

    Private Function ObtenhaConfiguracaoMultilinhas() As ConfiguracaoMultilinhas
        Dim Servico As New ServicoDeConfiguracaoMultiLinhas
        Return Servico.ObtenhaConfiguracoesMultilinhas
    End Function

    Private Function ObtenhaConfiguracaoCanalGravacao() As List(Of ConfiguracaoCanalGravacao)
        Dim ServicoDeConfigGeral As New ServicoDeConfiguracaoGeral
        Return ServicoDeConfigGeral.ObtenhaConfiguracaoCanalGravacao(Lansaro_Componentes.Enumeradores.IdiomasLansaro.Português)
    End Function

    Private Function ObtenhaConfiguracaoGravacao() As ConfiguracaoGravacao
        Dim ConfiguracaoGeral As New ServicoDeConfiguracaoGeral
        Return ConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao()
    End Function

    ''' <summary>
    ''' Creates the service once and returns that same instance on later calls.
    ''' </summary>
    Private Function ObtenhaServicoDeLigacao() As ServicoDeLigacao
        If _ServicoDeLigacao Is Nothing Then
            _ServicoDeLigacao = New ServicoDeLigacao
        End If
        Return _ServicoDeLigacao
    End Function

End Class
