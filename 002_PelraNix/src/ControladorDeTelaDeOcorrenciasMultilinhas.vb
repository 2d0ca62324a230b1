' Fills a grid and a per-day chart with multi-line recorder occurrences from a single month.
' GereRelatorioGrafico first runs Telaok, then loads the range's occurrences for the
' GravadorMultiLinhas product. It keeps only those whose code matches an enabled screen option and
' feeds that list to both the grid and CarregaEixoX. CarregaEixoX builds a 31-slot array of daily
' counts for UtilGrafico. Exceptions are registered and displayed, and Finally always closes the
' progress bar.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Utilidades
Imports Lansaro_Componentes.Excessoes

Public Class ControladorDeTelaDeOcorrenciasMultilinhas

    Private _Tela As frmOcorrenciasMultilinhas

    Public Sub New(ByVal Tela As frmOcorrenciasMultilinhas)
        _Tela = Tela
    End Sub

#Region " Gere Grafico "


    Public Sub GereRelatorioGrafico()
        Try
            ' Leaving early here still runs the Finally block, so the progress bar is closed even
            ' when validation fails.
            If Not Telaok() Then Exit Sub
            Dim Lista As List(Of Ocorrencia)
            Dim Servico As New ServicoDeOcorrencia
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            Lista = Servico.ObtenhaOcorrencias(ProdutosLansaro.GravadorMultiLinhas, _Tela.DataDeInicio, _Tela.DataDeFim)
            ' This removes entries from the list returned by the service instead of building a new
            ' list. The grid and chart rely on receiving the already trimmed list.
            FiltraListaDataFim(Lista)
            _Tela.CarregaGrid(Lista)
            CarregaEixoX(Lista)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex)
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        Finally
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub

    Private Sub CarregaEixoX(ByVal Lista As List(Of Ocorrencia))
        ' Index is day minus one; for example, 3 occurrences on day 10 give Data(9) = 3. Days 1 to
        ' 31 are filled.
        Dim Data(30) As Double
        ' The slot index is the day of DataInicioOcorrencia minus one. Mixing months is prevented
        ' only by Telaok's same-month rule. Days that do not exist in the month keep a count of 0.
        For i = 1 To 31
            If DiaExiste(Lista, i) Then
                Data(i - 1) = ObtenhaQuantidadeDeOcorrenciasNoMesmoDia(Lista, i)
            Else
                Data(i - 1) = 0
            End If
        Next
        UtilGrafico.SetEixoX(Data)

    End Sub

    Private Function DiaExiste(ByVal Lista As List(Of Ocorrencia), ByVal Dia As Integer) As Boolean
        For Each i As Ocorrencia In Lista
            If i.DataInicioOcorrencia.Day.Equals(Dia) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function ObtenhaQuantidadeDeOcorrenciasNoMesmoDia(ByVal Lista As List(Of Ocorrencia), ByVal Dia As Integer) As Integer
        Dim i As Integer = 0
        For Each o As Ocorrencia In Lista
            If o.DataInicioOcorrencia.Day.Equals(Dia) Then i += 1
        Next
        Return i
    End Function

    Private Sub FiltraListaDataFim(ByVal Lista As List(Of Ocorrencia))
        ' Walking backwards keeps indices stable after each RemoveAt. The progress bar is advanced
        ' once per element visited.
        For i = Lista.Count - 1 To 0 Step -1
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If Not VerifiqueOcorrencia(Lista(i)) Then
                Lista.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Five screen options each map to one OcorrenciasLansaroMultilinhas value. The first option
    ''' that is enabled and matches keeps the occurrence. If none match, the result is False and the
    ''' caller removes the occurrence.
    ''' </summary>
    Private Function VerifiqueOcorrencia(ByVal Ocorrencia As Ocorrencia) As Boolean

        If _Tela.PercaConexaoGravador AndAlso Ocorrencia.CodigoOcorrencia.Equals(OcorrenciasLansaroMultilinhas.PercaDeConexao) Then Return True

        If _Tela.ConexaoGravador AndAlso Ocorrencia.CodigoOcorrencia.Equals(OcorrenciasLansaroMultilinhas.HardwareLigado) Then Return True

        If _Tela.AberturaSoftGravacao Then
            If Ocorrencia.CodigoOcorrencia.Equals(OcorrenciasLansaroMultilinhas.InicializacaoSistema) Then Return True
        End If

        If _Tela.FechamentoSoftGravacao Then
            If Ocorrencia.CodigoOcorrencia.Equals(OcorrenciasLansaroMultilinhas.FinalizacaoSistema) Then Return True
        End If

        If _Tela.LinhaBaixaOuDesconectada Then
            If Ocorrencia.CodigoOcorrencia.Equals(OcorrenciasLansaroMultilinhas.FioTelefoneDesconectado) Then Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' This runs before any data is fetched. On each failure it warns the user, clears only the
    ''' date fields involved, and returns False.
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

        ' When UtilData.DataEhMaior returns True for the start and end dates, both fields are
        ' cleared and the report is not generated.
        If UtilData.DataEhMaior(_Tela.DataDeInicio, _Tela.DataDeFim) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        ' The range must stay inside one calendar month of one year, because CarregaEixoX places
        ' counts by day of month only.
        If _Tela.DataDeInicio.Value.Month <> _Tela.DataDeFim.Value.Month OrElse _Tela.DataDeInicio.Value.Year <> _Tela.DataDeFim.Value.Year Then
            _Tela.ExibaMsgAdvertencia("Para esta operação a data de inicio e a data de fim devem ser no mes mês.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If
        Return True
    End Function

#End Region

End Class
