' Windows Forms screen for an occurrence report, taking a date range and one of five
' occurrence-type radio buttons and showing results in a grid and a column chart. The form exposes
' its inputs as read-only properties. It hands report generation to a controller that is created
' on first use and given the form itself. Public methods let the grid be filled, a date be cleared
' or a message be shown. Changing the type or focusing the start date clears dates, grid and
' chart.
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Mascara
Imports System.Windows.Forms.DataVisualization.Charting
Imports Lansaro_Componentes.Grafico

Public Class frmOcorrenciasMultilinhas

    ''' <summary>
    ''' The chart is set up once at load as a column chart titled with the occurrence count.
    ''' </summary>
    Private Sub frmOcorrenciasMultilinhas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Inicializa gráfico
        UtilGrafico.InicializaGrafico(GraficoOcorrencias, "Qtde. Ocorrências", False, SeriesChartType.Column)

    End Sub
    ''' <summary>
    ''' Created by ObtenhaControlador on the first OK click and then reused for the life of the
    ''' form.
    ''' </summary>
    Private _ControladorDeTela As ControladorDeTelaDeOcorrenciasMultilinhas
    ''' <summary>
    ''' Read from the masked box on every access, so it reflects whatever is typed at that moment.
    ''' </summary>
    Public ReadOnly Property DataDeInicio() As DateTime?
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property
    Public ReadOnly Property DataDeFim() As DateTime?
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property
    ''' <summary>
    ''' Has no As clause, so it returns Object holding the Boolean, unlike the typed properties
    ''' below.
    ''' </summary>
    Public ReadOnly Property PercaConexaoGravador()
        Get
            Return rdPercaConexaoGrv.Checked
        End Get
    End Property
    Public ReadOnly Property ConexaoGravador()
        Get
            Return rdConGravador.Checked
        End Get
    End Property
    Public ReadOnly Property AberturaSoftGravacao() As Boolean
        Get
            Return rdAberturaSoftGravacao.Checked
        End Get
    End Property
    Public ReadOnly Property FechamentoSoftGravacao() As Boolean
        Get
            Return rdFechamentoSoftGrv.Checked
        End Get
    End Property
    ''' <summary>
    ''' Backed by the rdBaixaTensao radio button.
    ''' </summary>
    Public ReadOnly Property LinhaBaixaOuDesconectada() As Boolean
        Get
            Return rdBaixaTensao.Checked
        End Get
    End Property
    ''' <summary>
    ''' Replaces any earlier binding; LimpaTela unbinds by assigning Nothing.
    ''' </summary>
    Public Sub CarregaGrid(ByVal Lista As List(Of Ocorrencia))
        grdOcorMultilinhas.DataSource = Lista
    End Sub
    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub
    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub
    ''' <summary>
    ''' Only the start date takes focus, so that focus ends up in the start-date box.
    ''' </summary>
    Private Sub LimpaTela()
        Me.mskDataFim.Clear()
        Me.LimpaDataInicio()
        Me.grdOcorMultilinhas.DataSource = Nothing
        UtilGrafico.LimpeGrafico()
    End Sub
    ''' <summary>
    ''' Entering the start date wipes the previous query's dates, grid and chart.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(sender As Object, e As EventArgs) Handles mskDtInicio.GotFocus
        Me.LimpaTela()
    End Sub

    Private Sub btoOk_Click(sender As Object, e As EventArgs) Handles btoOk.Click
        Me.ObtenhaControlador().GereRelatorioGrafico()
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaDeOcorrenciasMultilinhas
        If _ControladorDeTela Is Nothing Then
            _ControladorDeTela = New ControladorDeTelaDeOcorrenciasMultilinhas(Me)
        End If
        Return _ControladorDeTela
    End Function

    ''' <summary>
    ''' Every type radio handler clears the screen, so stale results never sit beside a new
    ''' selection.
    ''' </summary>
    Private Sub rdPercaConexaoGrv_CheckedChanged(sender As Object, e As EventArgs) Handles rdPercaConexaoGrv.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdConGravador_CheckedChanged(sender As Object, e As EventArgs) Handles rdConGravador.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdAberturaSoftGravacao_CheckedChanged(sender As Object, e As EventArgs) Handles rdAberturaSoftGravacao.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdFechamentoSoftGrv_CheckedChanged(sender As Object, e As EventArgs) Handles rdFechamentoSoftGrv.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdBaixaTensao_CheckedChanged(sender As Object, e As EventArgs) Handles rdBaixaTensao.CheckedChanged
        LimpaTela()
    End Sub
End Class
