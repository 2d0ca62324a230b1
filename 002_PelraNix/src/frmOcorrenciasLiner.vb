' Window code for an occurrence report: the user picks one occurrence type by radio button and a
' start and end date, then presses OK to have a lazily created controller, given a reference to
' this form, build the report. Public properties expose the entered dates and each radio button's
' state. CarregaGrid, the date-clearing methods and ExibaMsgAdvertencia are public, so code
' holding the form can fill the grid, reset a date or show a notice. Changing the selected type or
' entering the start date field wipes the dates, grid and chart.
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio


Public Class frmOcorrenciasLiner

    ''' <summary>
    ''' Created on first use by ObtenhaControlador and then reused, so every OK press goes through
    ''' the same controller instance.
    ''' </summary>
    Private _ControladorDeTela As ControladorDeTelaDeOcorrenciasLiner


    Public ReadOnly Property DataDeInicio() As Nullable(Of DateTime)
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property


    Public ReadOnly Property DataDeFim() As Nullable(Of DateTime)
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property

    ''' <summary>
    ''' Declared without an As clause, so under Option Strict Off it returns the Boolean Checked
    ''' value typed as Object. The same holds for the five properties below.
    ''' </summary>
    Public ReadOnly Property PercaConexaoRede
        Get
            Return rdPercaConexaoRede.Checked
        End Get
    End Property

    Public ReadOnly Property PerdaConexaoCentral
        Get
            Return rdPerdaConexaoCentral.Checked
        End Get
    End Property

    Public ReadOnly Property InterrupcaoRecebimentoPacotes
        Get
            Return rdInterrupcaoRecebimentoPacotes.Checked
        End Get
    End Property

    Public ReadOnly Property EstouroTempoMaximo
        Get
            Return rdEstouroTempoMaximo.Checked
        End Get
    End Property

    Public ReadOnly Property EncerramentoSoftwareGravacaoExcessao
        Get
            Return rdEncerramentoSoftwareGravacaoExcessao.Checked
        End Get
    End Property

    Public ReadOnly Property FechamentoSoftwareGravacao
        Get
            Return rdFechamentoSoftwareGravacao.Checked
        End Get
    End Property

    Public Sub CarregaGrid(ByVal Lista As List(Of Ocorrencia))
        ' Replaces whatever was bound before. LimpaTela unbinds by setting the source to Nothing.
        grdOcorLiner.DataSource = Lista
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
    ''' Only the start date takes focus, so focus ends on the start date field. Also empties the
    ''' grid and the chart, so a type change never leaves stale results on screen.
    ''' </summary>
    Private Sub LimpaTela()

        mskDataFim.Clear()

        LimpaDataInicio()

        grdOcorLiner.DataSource = Nothing

        UtilGrafico.LimpeGrafico()

    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        ' Shows a modal box with a fixed title and returns only after the user dismisses it.
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")

    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaDeOcorrenciasLiner
        If (_ControladorDeTela Is Nothing) Then
            _ControladorDeTela = New ControladorDeTelaDeOcorrenciasLiner(Me)
        End If

        Return _ControladorDeTela

    End Function

    Private Sub frmOcorrenciasLiner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Prepares the chart once at load with the occurrence-count label and column bars, before
        ' any report is drawn.
        UtilGrafico.InicializaGrafico(Me.GraficoOcorrencias, "Qtde. Ocorrências", False, System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column)
    End Sub

    Private Sub mskDtInicio_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        ' Entering the start date field resets the whole screen, so starting a new date range
        ' discards the previous results and the end date.
        LimpaTela()
    End Sub

    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click

        ObtenhaControlador().GereRelatorioGrafico()

    End Sub


    ''' <summary>
    ''' A radio switch raises CheckedChanged on both the button being cleared and the one being set,
    ''' so LimpaTela runs twice per change. The second pass finds everything already empty.
    ''' </summary>
    Private Sub rdPercaConexaoRede_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPercaConexaoRede.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdPerdaConexaoCentral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPerdaConexaoCentral.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdInterrupcaoRecebimentoPacotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdInterrupcaoRecebimentoPacotes.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdEstouroTempoMaximo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdEstouroTempoMaximo.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdEncerramentoSoftwareGravacaoExcessao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdEncerramentoSoftwareGravacaoExcessao.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdFechamentoSoftwareGravacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdFechamentoSoftwareGravacao.CheckedChanged
        LimpaTela()
    End Sub
End Class
