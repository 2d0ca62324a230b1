' Lists deleted call recordings for a date range, drawing on one or both sources chosen on the
' screen. The first source is ServicoDeLigacaoDeletada, filtered by date and Bina. The second is
' the Gerenciador system logs: each log message containing "Usuário" is parsed into a
' LigacaoDeletada, kept only if its Bina matches the screen, and added only if its file name is
' not already listed. The combined list fills the grid, or a warning appears when it is empty. The
' service instance is created on first use and reused by later calls.
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.Utilidades
Imports Lansaro_Componentes.Excessoes


Public Class ControladorDeTelaGravacoesDeletadas
    Private _Tela As frmArquivosDeletados

    Private _ServicoDeLigacaoDeletada As ServicoDeLigacaoDeletada = Nothing

    Public Sub New(ByVal frm As frmArquivosDeletados)
        _Tela = frm
    End Sub

    Public Sub ObtenhaArquivosDeletados()
        Try
            Dim Ligacao As LigacaoDeletada = Nothing
            If Not Telaok() Then Exit Sub
            Dim Lista As New List(Of LigacaoDeletada)
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            If _Tela.VerificaBanco Then
                ' When the database source is selected, the service result replaces the empty
                ' list, so its entries come first and take precedence over log entries with the
                ' same file name.
                Lista = ObtenhaServicoDeLigacaoDeletada.ObtenhaListaDeLigacoesDeletadas(_Tela.DataDeInicio, _Tela.DataDeFim, _Tela.Bina)
            End If
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            If _Tela.VerificaLog Then
                For Each LogSistema As LogDeSistema In UtilLogSistema.ObtenhaLogs(_Tela.DataDeInicio, _Tela.DataDeFim, ProdutosLansaro.Gerenciador)
                    UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    ' Only log messages containing "Usuário" are treated as deletions. All other
                    ' log entries are skipped.
                    If LogSistema.Msg.Contains("Usuário") Then
                        Ligacao = ObtenhaLigacaoDeletadaDoLog(LogSistema.Msg, LogSistema.Data, LogSistema.Hora)
                        If Ligacao IsNot Nothing Then
                            ' The duplicate check compares file names ignoring case under the
                            ' current culture. Each check scans the whole list, so the cost grows
                            ' with the product of log entries and list size.
                            If Not ListaContemArquivo(Ligacao.NomeDoArquivo, Lista) Then
                                Lista.Add(Ligacao)
                            End If
                        End If
                    End If
                Next
            End If
            If Lista.Count > 0 Then
                _Tela.CarregaGridArquivosDeletados(Lista)
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex)
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        Finally
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub

    Private Function ListaContemArquivo(ByVal Arquivo As String, ByVal Lista As List(Of LigacaoDeletada)) As Boolean
        For Each LigacaoDeletada As LigacaoDeletada In Lista
            If String.Equals(LigacaoDeletada.NomeDoArquivo, Arquivo, StringComparison.CurrentCultureIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function


    Private Function ObtenhaLigacaoDeletadaDoLog(ByVal Linha As String, ByVal Data As String, ByVal Hora As String) As LigacaoDeletada
        ' The message must split on ':' into exactly three parts, or the entry is dropped. For
        ' example, "x: Usuário a.wav,: y" gives Arquivo "a.wav" and Descricao " y", with the
        ' description left untrimmed. Any extra colon makes four parts and discards the entry.
        Dim vetor As String() = Linha.Split(":")
        If vetor.Length <> 3 Then
            Return Nothing
        End If
        Dim Descricao As String = vetor(2)
        Dim Arquivo As String = vetor(1).Replace("Usuário", "").Replace(",", "").Trim
        ' Data is read as day/month/year separated by '/' and passed to UtilData.ObtenhaData as
        ' year, month and day text. With fewer than three parts, this throws an exception that the
        ' outer handler catches, aborting the whole search.
        Dim Ano As String = Data.Split("/")(2)
        Dim Mes As String = Data.Split("/")(1)
        Dim Dia As String = Data.Split("/")(0)
        Dim DataDeDeletado As Date = UtilData.ObtenhaData(Ano & Mes & Dia)

        Dim NovoAno As Integer = DataDeDeletado.Year
        Dim NovoMes As Integer = DataDeDeletado.Month
        Dim NovoDia As Integer = DataDeDeletado.Day

        ' Hora must hold hours:minutes:seconds. A non-numeric part makes CInt throw, which also
        ' ends the whole operation in the outer Catch.
        Dim Horas As Integer = CInt(Hora.Split(":")(0))
        Dim Minutos As Integer = CInt(Hora.Split(":")(1))
        Dim Segundos As Integer = CInt(Hora.Split(":")(2))


        Dim ObjetoData As New Date(NovoAno, NovoMes, NovoDia, Horas, Minutos, Segundos)
        Dim ObjetoLigacao As Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo)
        ' If no Ligacao can be obtained from the file name, Bina is empty. A non-empty Bina on the
        ' screen then rejects the entry, while an empty one accepts it, because Contains("") is
        ' True.
        Dim Bina As String = If(ObjetoLigacao IsNot Nothing, ObjetoLigacao.NumeroDaBina, "")
        If Not Bina.Contains(_Tela.Bina) Then Return Nothing
        Return New LigacaoDeletada(Arquivo, Bina, DataDeDeletado, ObjetoData, Descricao)
    End Function

    ''' <summary>
    ''' Unlike the occurrence screens, this check does not require a single month, but at least one
    ''' source must be selected.
    ''' </summary>
    Private Function Telaok() As Boolean
        If Not _Tela.VerificaBanco And Not _Tela.VerificaLog Then
            _Tela.ExibaMsgAdvertencia("Pelo menos um Tipo de Verificação deve ser selecionado.")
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

        If UtilData.DataEhMaior(_Tela.DataDeInicio, _Tela.DataDeFim) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The service is created lazily, the first time the database source is used, and kept in
    ''' _ServicoDeLigacaoDeletada for later searches.
    ''' </summary>
    Private Function ObtenhaServicoDeLigacaoDeletada() As ServicoDeLigacaoDeletada
        If _ServicoDeLigacaoDeletada Is Nothing Then
            _ServicoDeLigacaoDeletada = New ServicoDeLigacaoDeletada
        End If
        Return _ServicoDeLigacaoDeletada
    End Function

End Class
