' Builds a grid and a per-day chart of recorder occurrences for a period inside one month.
' GereRelatorioGrafico validates the dates with Telaok and fetches occurrences from
' ServicoDeOcorrencia. It removes, in place, each occurrence whose code has no ticked checkbox,
' then passes that same filtered list to the grid and to the chart. The chart holds one count for
' each day of the month from 1 to 31, taken from each occurrence's start date.
Imports System.Collections.Generic
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes.Utilidades

Public Class ControladorDeTelaDeOcorrenciasLiner
    Private _Tela As frmOcorrenciasLiner


    Public Sub New(ByVal Tela As frmOcorrenciasLiner)
        _Tela = Tela
    End Sub

    Public Sub GereRelatorioGrafico()
        Try

            If Not Telaok() Then Exit Sub
            Dim Servico As New ServicoDeOcorrencia
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' The dates go to the service as read from the form; Telaok has already checked that
            ' they are set and fall in one month.
            Dim Lista As List(Of Ocorrencia) = Servico.ObtenhaOcorrencias(5, _Tela.DataDeInicio, _Tela.DataDeFim)
            ' The filter mutates Lista, so the grid and the chart both see only ticked types. With
            ' no box ticked, which Telaok allows, the grid gets an empty list and every chart
            ' value is 0.
            FiltraListaDataFim(Lista)
            _Tela.CarregaGrid(Lista)
            CarregaEixoX(Lista)

        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        Finally
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try

    End Sub

    ''' <summary>
    ''' The chart has 31 points, for days 1 to 31. For example, two occurrences on day 3 put 2 in
    ''' Quantidades(2).
    ''' </summary>
    Private Sub CarregaEixoX(ByVal Lista As List(Of Ocorrencia))
        ' An upper bound of 30 gives 31 elements, indexes 0 to 30 for days 1 to 31; days that a
        ' shorter month lacks stay 0.
        Dim Quantidades(30) As Double
        For Intervalo As Integer = 1 To 31
            If DiaExiste(Lista, Intervalo) Then
                Quantidades(Intervalo - 1) = ObtenhaQuantidadeDeOcorrenciasNoMesmoDia(Lista, Intervalo)
            Else
                Quantidades(Intervalo - 1) = 0
            End If
        Next

        UtilGrafico.SetEixoX(Quantidades)

    End Sub

    ''' <summary>
    ''' Compares only the day of the start date, ignoring month and year.
    ''' </summary>
    Private Function DiaExiste(ByVal Lista As List(Of Ocorrencia), ByVal Dia As Integer) As Boolean
        For Each ocorrencia As Ocorrencia In Lista
            If ocorrencia.DataInicioOcorrencia.Day.Equals(Dia) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function ObtenhaQuantidadeDeOcorrenciasNoMesmoDia(ByVal Lista As List(Of Ocorrencia), ByVal Dia As Integer) As Integer
        Dim qtde As Integer = 0
        For Each ocorrencia As Ocorrencia In Lista
            If ocorrencia.DataInicioOcorrencia.Day.Equals(Dia) Then
                qtde += 1
            End If
        Next

        Return qtde

    End Function

    Private Sub FiltraListaDataFim(ByVal Lista As List(Of Ocorrencia))
        ' The loop walks backward so that RemoveAt does not shift items not yet visited; a forward
        ' loop would skip the element after each removal.
        For i As Integer = Lista.Count - 1 To 0 Step -1
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If Not VerifiqueOcorrencia(Lista.Item(i)) Then
                Lista.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first ticked checkbox whose code matches. Codes 4, 5, 6, 7, 3 and 2 each
    ''' have one box, matching the call mapping in ControladorDeTelaDeOcorrenciaLiner, and any other
    ''' code is removed.
    ''' </summary>
    Private Function VerifiqueOcorrencia(ByVal Ocorrencia As Ocorrencia) As Boolean

        If _Tela.PercaConexaoRede AndAlso Ocorrencia.CodigoOcorrencia.Equals(4) Then Return True
        If _Tela.PerdaConexaoCentral AndAlso Ocorrencia.CodigoOcorrencia.Equals(5) Then Return True
        If _Tela.InterrupcaoRecebimentoPacotes AndAlso Ocorrencia.CodigoOcorrencia.Equals(6) Then Return True
        If _Tela.EstouroTempoMaximo AndAlso Ocorrencia.CodigoOcorrencia.Equals(7) Then Return True
        If _Tela.EncerramentoSoftwareGravacaoExcessao AndAlso Ocorrencia.CodigoOcorrencia.Equals(3) Then Return True
        If _Tela.FechamentoSoftwareGravacao AndAlso Ocorrencia.CodigoOcorrencia.Equals(2) Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Unlike the call-search screens, this one does not require any occurrence type to be ticked.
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

        ' When DataEhMaior(start, end) is true, both fields are cleared before the month check is
        ' reached.
        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        ' The chart buckets by day of month, so both dates must fall in one month of one year.
        If _Tela.DataDeInicio.Value.Month <> _Tela.DataDeFim.Value.Month OrElse _Tela.DataDeInicio.Value.Year <> _Tela.DataDeFim.Value.Year Then
            _Tela.ExibaMsgAdvertencia("Para esta operação a data de inicio e a data de fim devem ser no mes mês.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        Return True
    End Function
End Class
