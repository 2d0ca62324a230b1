' Builds a grid and a day-by-day chart of recorder occurrences for one month. GereRelatorioGrafico
' checks the screen's dates with Telaok and fetches the occurrences for the date range from
' ServicoDeOcorrencia. It then drops every occurrence whose code is not switched on by a screen
' flag. The same filtered list goes to the grid and to CarregaEixoX, which turns it into 31 daily
' counts for the chart. Any exception is logged and shown as a warning, and the progress bar is
' finalized on every exit path.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Utilidades
Imports Lansaro_Componentes.Excessoes

Public Class ControladorDeTelaDeOcorrenciasMonolinhaUSB

    Private _Tela As frmOcorrenciasMonolinhaUSB

    Public Sub New(ByVal Tela As frmOcorrenciasMonolinhaUSB)
        _Tela = Tela
    End Sub

#Region " Gere Grafico "


    Public Sub GereRelatorioGrafico()
        Try
            ' A failed check leaves through Exit Sub, but the Finally block still finalizes the
            ' progress bar.
            If Not Telaok() Then Exit Sub
            Dim Lista As List(Of Ocorrencia)
            Dim Servico As New ServicoDeOcorrencia
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            Lista = Servico.ObtenhaOcorrencias(ProdutosLansaro.Gravador_GMR, _Tela.DataDeInicio, _Tela.DataDeFim)
            ' The list is filtered in place, so the grid and the chart both see only the
            ' occurrences that were kept.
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
        ' Day N is stored at index N - 1; for example, 4 occurrences on day 5 give Data(4) = 4.
        ' Days 1 to 31 are filled.
        Dim Data(30) As Double
        ' Only the day of DataInicioOcorrencia is used, which is sound because Telaok limits the
        ' range to one month of one year. In shorter months the slots past the last day stay 0.
        For i = 1 To 31
            ' DiaExiste is a shortcut: for a missing day the count would also be 0, so the Else
            ' branch gives the same value.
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
        ' The loop runs from the end so that RemoveAt does not shift elements not yet visited. A
        ' forward loop would skip the element after each removal.
        For i = Lista.Count - 1 To 0 Step -1
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If Not VerifiqueOcorrencia(Lista(i)) Then
                Lista.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each screen flag enables exactly one occurrence code (1, 2, 5 or 6). A code with no enabled
    ''' flag, or any other code, returns False and is removed.
    ''' </summary>
    Private Function VerifiqueOcorrencia(ByVal Ocorrencia As Ocorrencia) As Boolean

        If _Tela.PercaConexaoGravador AndAlso Ocorrencia.CodigoOcorrencia.Equals(1) Then Return True

        If _Tela.ConexaoGravador AndAlso Ocorrencia.CodigoOcorrencia.Equals(2) Then Return True

        If _Tela.AberturaSoft AndAlso Ocorrencia.CodigoOcorrencia.Equals(5) Then Return True

        If _Tela.FechamentoSoft AndAlso Ocorrencia.CodigoOcorrencia.Equals(6) Then Return True

        Return False
    End Function

    ''' <summary>
    ''' The checks run in order and stop at the first failure, which shows a message and clears the
    ''' offending date fields.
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

        If UtilData.DataEhMaior(_Tela.DataDeInicio, _Tela.DataDeFim) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        ' Both month and year must match, because the chart keys on day number alone. For example,
        ' day 31 of one month to day 1 of the next would otherwise put both days' counts into
        ' slots of the same chart.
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
