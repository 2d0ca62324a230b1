''' <summary>
''' Lets the user pick a date range and one kind of occurrence with radio buttons, then shows the
''' matching occurrences in a grid and a chart. On the first OK click a controller is created and
''' handed this form. The form's public date and option properties and its load, clear and message
''' methods are available to that controller. Focusing the start date or switching the first two
''' options clears dates, grid and chart.
''' </summary>
Public Class frmOcorrenciasMonolinhaUSB
    Private _ControladorDeTela As ControladorDeTelaDeOcorrenciasMonolinhaUSB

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
    ''' Returns the radio button's Checked value. With no As clause, callers get it typed as Object.
    ''' </summary>
    Public ReadOnly Property PercaConexaoGravador()
        Get
            Return Me.rdPercaConexaoGrv.Checked
        End Get
    End Property
    Public ReadOnly Property ConexaoGravador()
        Get
            Return Me.rdConGravador.Checked
        End Get
    End Property
    Public ReadOnly Property AberturaSoft()
        Get
            Return Me.rdaberturasoft.Checked
        End Get
    End Property
    Public ReadOnly Property FechamentoSoft()
        Get
            Return Me.rdfechamentosoft.Checked
        End Get
    End Property
    Public ReadOnly Property MaisDeUm()
        Get
            Return Me.rdConexaomaisdeum.Checked
        End Get
    End Property

    Public Sub CarregaGrid(ByVal Lista As List(Of Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia))
        ' Binding a new list replaces any earlier rows. LimpaTela sets the source to Nothing to
        ' empty the grid.
        grdOcorMonolinhaUSB.DataSource = Lista
    End Sub

    Public Sub LimpaDataInicio()
        Me.mskDtInicio.Clear()
        Me.mskDtInicio.Focus()
    End Sub
    Public Sub LimpaDatafim()
        Me.mskDataFim.Clear()
        Me.mskDataFim.Focus()
    End Sub

    ''' <summary>
    ''' Only the start date takes focus, so that focus ends on it without leaving it.
    ''' </summary>
    Private Sub LimpaTela()
        mskDataFim.Clear()
        ' Focusing the start box can raise its GotFocus handler, which runs LimpaTela again. In
        ' that second pass the box already has focus, so focusing it raises no further event.
        LimpaDataInicio()
        Me.grdOcorMonolinhaUSB.DataSource = Nothing
        UtilGrafico.LimpeGrafico()
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaDeOcorrenciasMonolinhaUSB
        ' The controller is built once and kept, so every later OK click reuses the same instance.
        If (_ControladorDeTela Is Nothing) Then
            _ControladorDeTela = New ControladorDeTelaDeOcorrenciasMonolinhaUSB(Me)
        End If
        Return _ControladorDeTela
    End Function

    Private Sub frmOcorrenciasMonolinhaUSB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The chart is set up on Load, before any report can be requested.
        UtilGrafico.InicializaGrafico(Me.GraficoOcorrencias, "Qtde. Ocorrências", False, System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Column)
    End Sub

    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click

        ObtenhaControlador().GereRelatorioGrafico()

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the button being unchecked as well as the one being checked, so a
    ''' switch between these two clears the screen twice.
    ''' </summary>
    Private Sub rdPercaConexaoGrv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPercaConexaoGrv.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdConGravador_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdConGravador.CheckedChanged
        LimpaTela()
    End Sub
    Private Sub rdAberturaSoftGravacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LimpaTela()
    End Sub
    Private Sub rdFechamentoSoftGrv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LimpaTela()
    End Sub

    Private Sub rdEstouroTempoMaximo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        LimpaTela()
    End Sub
End Class
