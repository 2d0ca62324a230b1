''' <summary>
''' Filter screen for call recordings with occurrences. Six checkboxes and two masked date fields
''' are exposed as read-only properties, and the OK button hands the form itself to a lazily created
''' controller that runs the search. Public methods let callers fill the grid, clear it or the
''' dates, or show an information message. Every checkbox change resets the grid and both dates, so
''' the results shown always match the current filters.
''' </summary>
Public Class frmOcorrenciaLiner

#Region "Atributos"
    Private _Controlador As ControladorDeTelaDeOcorrenciaLiner = Nothing
#End Region

#Region "Propriedades"

    Public ReadOnly Property VerificaPerdaConexaoRede() As Boolean
        Get
            Return chkPerdaConexaoRede.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaPerdaConexaoCentral() As Boolean
        Get
            Return chkPerdaConexaoCentral.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaInterrupcaoRecebimentoPacotes() As Boolean
        Get
            Return chkInterrupcaoRecebimentoPacotes.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaEstouroTempoMaximoGravacao() As Boolean
        Get
            Return chkEstouroTempoMaximo.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaEncerramentoSoftwareGravacaoExcessao() As Boolean
        Get
            Return chkEncerramentoSoftwareGravacaoExcessao.Checked
        End Get

    End Property

    Public ReadOnly Property VerificaFechamentoSoftwareGravacao() As Boolean
        Get
            Return chkFechamentoSoftwareGravacao.Checked
        End Get
    End Property

    ''' <summary>
    ''' Read from the masked field on every access; the nullable type lets the absence of a date be
    ''' reported as Nothing instead of a default date.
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

#End Region

#Region "Métodos Públicos"

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    ''' <summary>
    ''' Setting DataSource to Nothing first forces the grid to rebind even when the same list
    ''' instance is passed again, which a direct reassignment would not refresh.
    ''' </summary>
    Public Sub CarregaGridAudio(ByVal Lista As List(Of Lansaro_Componentes.ObjetosDeNegocio.Ligacao))
        GrdAudio.DataSource = Nothing
        GrdAudio.DataSource = Lista
    End Sub

    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    Public Sub LimpaGrid()
        GrdAudio.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The end date is cleared before the start date so that focus ends on the start field, which
    ''' is the first one the user fills in.
    ''' </summary>
    Public Sub LimpaTela()
        LimpaGrid()

        LimpaDatafim()
        LimpaDataInicio()
    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Creates the controller on first use and keeps it, so every OK click goes through the same
    ''' instance bound to this form.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeOcorrenciaLiner

        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeOcorrenciaLiner(Me)
        End If

        Return _Controlador
    End Function
#End Region

#Region "Tratamento de Eventos"

    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        LimpaTela()
    End Sub

    ''' <summary>
    ''' A filter change throws away the previous results and dates; each checkbox handler below
    ''' applies the same rule.
    ''' </summary>
    Private Sub chkPerdaConexaoRede_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPerdaConexaoRede.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkPerdaConexaoCentral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPerdaConexaoCentral.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkInterrupcaoRecebimentoPacotes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkInterrupcaoRecebimentoPacotes.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkEstouroTempoMaximo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEstouroTempoMaximo.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkEncerramentoSoftwareGravacaoExcessao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEncerramentoSoftwareGravacaoExcessao.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkFechamentoSoftwareGravacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechamentoSoftwareGravacao.CheckedChanged
        LimpaTela()
    End Sub


#End Region

    ''' <summary>
    ''' The search starts only here; the form itself holds no query logic and just exposes its
    ''' inputs and display methods.
    ''' </summary>
    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click
        ObtenhaControlador.ObtenhaGravacoesComOcorrencias()
    End Sub
End Class
