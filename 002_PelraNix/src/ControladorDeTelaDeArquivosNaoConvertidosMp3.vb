' Finds recorded calls saved as .wav that have not yet been converted to MP3, and converts them.
' ObtenhaArquivosNaoConvertidos validates the screen, walks one folder per day under the
' configured audio root and loads the grid. ConvertaTodosArquivos then works on the screen's
' ArquivosNaoConvertidos list: it loads the stored calls for that list's date span once, matches
' each file to a stored call by name, converts the file, and registers or updates the database as
' needed. The conversion step depends on the list that the listing step put on the screen.
Imports System.IO
Imports Lansaro_Componentes
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Utilidades

Public Class ControladorDeTelaDeArquivosNaoConvertidosMp3


    Private _Tela As frmArquivosNaoConvertidosMp3
    ''' <summary>
    ''' Created on first use by ObtenhaServicoDeLigacao and reused for every database write this
    ''' controller makes.
    ''' </summary>
    Private _ServicoDeLigacao As ServicoDeLigacao = Nothing

    Public Sub New(ByVal Tela As frmArquivosNaoConvertidosMp3)
        _Tela = Tela
    End Sub
    Public Sub ObtenhaArquivosNaoConvertidos()
        Try

            If Not Telaok() Then Exit Sub

            ' From here on, every exit path calls FinalizeBarraDeProgressao, including the catch
            ' block.
            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim ListaDeLigações As List(Of Ligacao) = ObtenhaLigacoesDaPasta()

            If ListaDeLigações.Count > 0 Then
                _Tela.CarregaGrid(ListaDeLigações)
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
                _Tela.LimpaTela()
            End If

            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub


    Public Sub ConvertaTodosArquivos()
        Try

            ' Rejects an empty list or a missing Lame executable before any file is touched.
            If Not ConverteTodosOk() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim Ligacao_Rec As Ligacao = Nothing
            ' Loaded once before the loop, for the days of the listed files.
            Dim ListaDeLigacoes As List(Of Ligacao) = ObtenhaLigacoesDoBanco()
            Dim Arquivo As FileInfo = Nothing

            For Each arquivoDaPasta As Ligacao In _Tela.ArquivosNaoConvertidos
                Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

                ' Taken from the original path before NomeDoArquivo is rewritten below; only its
                ' Name is used.
                Arquivo = New FileInfo(arquivoDaPasta.NomeDoArquivo)

                Ligacao_Rec = ObtenhaLigacaoDoBanco(ListaDeLigacoes, arquivoDaPasta)

                ' Rewrites NomeDoArquivo as a path relative to the audio root, the call's start
                ' day as yyyy_MM_dd followed by the file name. ConvertaMp3 prefixes the root
                ' again, and the database calls below receive this relative form.
                arquivoDaPasta.NomeDoArquivo = Path.Combine(arquivoDaPasta.DataDeInicioLigacao.ToString("yyyy_MM_dd"), Arquivo.Name)

                ' No stored call matches, so the file is converted, marked with occurrence code
                ' 120 and the converted flag, and registered as a new call.
                If Ligacao_Rec Is Nothing Then
                    ConvertaMp3(arquivoDaPasta)
                    arquivoDaPasta.CodigoOcorrenciaDuranteGravacao = 120
                    arquivoDaPasta.ConverteuMp3 = True
                    ObtenhaServicoDeLigacao.CadastreLigacao(0, arquivoDaPasta, "")
                ElseIf Ligacao_Rec.ConverteuMp3 Then
                    ConvertaMp3(arquivoDaPasta)
                Else
                    ConvertaMp3(arquivoDaPasta)
                    ObtenhaServicoDeLigacao.AtualizeTabelaDeLigacoesConversorMp3(arquivoDaPasta)
                End If
            Next

            ' The count is the size of the whole screen list; reaching this line means no file
            ' raised an exception.
            _Tela.ExibaMsgAdvertencia("Processo De Conversão concluido com sucesso, Qtde Arquivos Processados: " & _Tela.ArquivosNaoConvertidos.Count)

            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same yyyy_MM_dd plus file name form from the file's start date. It compares that
    ''' form with each stored call's name, ignoring case, after UtilArquivoWavLansaro strips the
    ''' extensions. It returns the first match or Nothing, and scans the whole list linearly for
    ''' each file.
    ''' </summary>
    Private Function ObtenhaLigacaoDoBanco(Lista As List(Of Ligacao), LigacaoDaPasta As Ligacao) As Ligacao
        Dim wav_paste As New FileInfo(LigacaoDaPasta.NomeDoArquivo)
        Dim NomeDoArquivo As String = Path.Combine(LigacaoDaPasta.DataDeInicioLigacao.ToString("yyyy_MM_dd"), wav_paste.Name)

        For Each Ligacao_Rec As Ligacao In Lista
            If String.Equals(UtilArquivoWavLansaro.ObtenhaNomeDoArquivoGravacaoSemExtensao(Ligacao_Rec.NomeDoArquivo), UtilArquivoWavLansaro.ObtenhaNomeDoArquivoGravacaoSemExtensao(NomeDoArquivo), StringComparison.CurrentCultureIgnoreCase) Then
                Return Ligacao_Rec
            End If
        Next

        Return Nothing
    End Function

    Private Function ConverteTodosOk() As Boolean
        ' This check must pass before ObtenhaFiltroDePesquisa runs, because Min and Max over an
        ' empty list would throw.
        If _Tela.ArquivosNaoConvertidos Is Nothing OrElse _Tela.ArquivosNaoConvertidos.Count.Equals(0) Then
            _Tela.ExibaMsgAdvertencia("Não existem arquivos a serem processados.")
            _Tela.LimpaTela()
            Return False
        End If

        ' Only the existence of the file at the path from UtilDiretorio is checked here.
        Dim FileInfoLameExe As New FileInfo(UtilDiretorio.ObtenhaConversorMp3Lame)
        If Not FileInfoLameExe.Exists Then
            _Tela.ExibaMsgAdvertencia("O arquivo para conversão Lame.exe não foi encontrado na pasta.")
            Return False
        End If

        Return True
    End Function

    Private Function Telaok() As Boolean
        ' This check comes first, so when the configured format is Wav the dates are not examined
        ' at all.
        If ObtenhaConfiguracaoDeGravacao.FormatoDeGravacao.Equals(Lansaro_Componentes.Enumeradores.FormatoArquivoGravacao.Wav) Then
            _Tela.ExibaMsgAdvertencia("O tipo de arquivo definido na configuração é .Wav, verifique!")
            _Tela.LimpaTela()
            Return False
        End If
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

        ' When the order check fails, both dates are cleared; the missing-date checks clear only
        ' the missing one.
        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' A new configuration service is created for each file to get the audio root. NomeDoArquivo
    ''' must already be relative at this point, or the combined path would not point under that
    ''' root.
    ''' </summary>
    Private Sub ConvertaMp3(ByRef Ligacao As Ligacao)
        ServicoDeConversaoMp3.ExecuteConversaoMp3(Path.Combine(ObtenhaConfiguracaoDeGravacao.CaminhoArquivoDeAudio, Ligacao.NomeDoArquivo))
    End Sub

    Private Function ObtenhaLigacoesDaPasta() As List(Of Ligacao)
        Dim dataCorrente As Date
        Dim Str_Path As String = String.Empty
        Dim DirectoryInfo As DirectoryInfo = Nothing
        Dim Ligacao As Ligacao = Nothing
        Dim ListaDeLigacoes As New List(Of Ligacao)

        ' The counter is the number of days since the start date. Each value is turned into a day
        ' whose folder, yyyy_MM_dd, sits under the audio root.
        For i As Integer = 0 To (_Tela.DataDeFim.Value.Date - _Tela.DataDeInicio.Value.Date).Days
            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            ' Using .Date on both ends keeps the time of day from changing the count. For example,
            ' with the end two days after the start, Days is 2 and i runs 0, 1, 2, which covers
            ' three folders.
            dataCorrente = _Tela.DataDeInicio.Value.Date.AddDays(i)
            Str_Path = Path.Combine(ObtenhaConfiguracaoDeGravacao.CaminhoArquivoDeAudio, dataCorrente.ToString("yyyy_MM_dd"))

            DirectoryInfo = New DirectoryInfo(Str_Path)
            ' Days with no folder are skipped without a warning.
            If DirectoryInfo.Exists Then
                For Each Arquivo As FileInfo In DirectoryInfo.GetFiles("*.wav")
                    Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    ' A .wav file is kept only when the helper reports it as not yet converted and
                    ' a Ligacao can be built from its name; other files are dropped silently.
                    If Not UtilArquivoWavLansaro.ArquivoJaFoiConvertidoParaMp3(Arquivo.FullName) Then
                        Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo.FullName)
                        If Not Ligacao Is Nothing Then
                            ListaDeLigacoes.Add(Ligacao)
                        End If
                    End If
                Next

            End If

        Next

        Return ListaDeLigacoes
    End Function

    Private Function ObtenhaLigacoesDoBanco() As List(Of Ligacao)
        Dim Servico As New ServicoDePesquisaDeLigacao
        Return Servico.ObtenhaListaLigacoes(0, ObtenhaFiltroDePesquisa, False, "")
    End Function

    Private Function ObtenhaFiltroDePesquisa() As DadosPesquisaDeLigacao
        ' Searches stored calls between the earliest and latest start dates among the listed
        ' files, so one query covers every day in the list. The remaining arguments are fixed.
        Return New DadosPesquisaDeLigacao(False, False, True, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, False, "", "", _Tela.ArquivosNaoConvertidos.Min(Function(L) L.DataDeInicioLigacao), _Tela.ArquivosNaoConvertidos.Max(Function(L) L.DataDeInicioLigacao), False)
    End Function

    ''' <summary>
    ''' Creates a new ServicoDeConfiguracaoGeral on every call, and nothing is cached. It is called
    ''' once per day while listing and once per file while converting.
    ''' </summary>
    Private Function ObtenhaConfiguracaoDeGravacao() As ConfiguracaoGravacao
        Dim ConfiguracaoGeral As New ServicoDeConfiguracaoGeral
        Return ConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao()
    End Function

    Private Function ObtenhaConfiguracaoCanalGravacao() As List(Of ConfiguracaoCanalGravacao)
        Dim ServicoDeConfigGeral As New ServicoDeConfiguracaoGeral
        Return ServicoDeConfigGeral.ObtenhaConfiguracaoCanalGravacao(IdiomasLansaro.Português)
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
