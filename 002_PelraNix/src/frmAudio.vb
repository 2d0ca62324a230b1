' A Windows form that filters call recordings by a date range and five occurrence checkboxes, and
' shows the matching Ligacao list in a grid. Clicking OK hands control to a controller built with
' this form, so that controller can reach the form's public members: the checkbox flags, the two
' dates, the grid loader and the message box. Changing any checkbox, or focusing the start date,
' clears the grid and both dates, so old results never stay on screen under changed filters.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmAudio

    ''' <summary>
    ''' Stays Nothing until the first OK click, then one controller instance is reused for the
    ''' form's lifetime.
    ''' </summary>
    Private _Controlador As ControladorDeTelaDeAudioComOcorrencias = Nothing

    ''' <summary>
    ''' Each flag reads its checkbox at the moment it is asked for, so it always matches what the
    ''' user sees.
    ''' </summary>
    Public ReadOnly Property VerificaPercaConexaoGravador As Boolean
        Get
            Return chkPercaConexaoGravador.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaFechamentoSoftwareGravacao As Boolean
        Get
            Return chkFechamentoSoftwareGravacao.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaEstouroTempoMaximoGravacao As Boolean
        Get
            Return chkEstouroTempoMaximo.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaDesconexaoLinhaTelefonica As Boolean
        Get
            Return chkDesconexaoLinhaTelefonica.Checked
        End Get
    End Property


    Public ReadOnly Property VerificaErroNoSistema As Boolean
        Get
            Return chkErroSistema.Checked
        End Get
    End Property


    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)

        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub


    Public Sub CarregaGridAudio(ByVal Lista As List(Of Ligacao))
        ' Clearing DataSource first makes the grid rebind even when the same list instance is
        ' passed again.
        GrdAudio.DataSource = Nothing
        GrdAudio.DataSource = Lista

    End Sub


    Public ReadOnly Property DataDeInicio As Date?

        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property


    Public ReadOnly Property DataDeFim As Date?
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property


    Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    Sub LimpaGrid()
        GrdAudio.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' The grid and end date are cleared first, and clearing the start date comes last.
    ''' </summary>
    Sub LimpaTela()
        LimpaGrid()
        mskDataFim.Clear()
        ' Only the start date takes focus, so focus ends on it without leaving it.
        LimpaDataInicio()
    End Sub


    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click
        ObtenhaControlador.ObtenhaGravacoesComOcorrencias()
    End Sub

    ''' <summary>
    ''' Creates the controller lazily, passing this form, and returns the cached one on later calls.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeAudioComOcorrencias
        If _Controlador Is Nothing Then _Controlador = New ControladorDeTelaDeAudioComOcorrencias(Me)
        Return _Controlador
    End Function


    ''' <summary>
    ''' Entering the start date wipes any previous results and both dates, so each search starts
    ''' from an empty form.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

    ''' <summary>
    ''' Any filter change discards results obtained under the previous filters.
    ''' </summary>
    Private Sub chkPercaConexaoGravador_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPercaConexaoGravador.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkFechamentoSoftwareGravacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechamentoSoftwareGravacao.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkDesconexaoLinhaTelefonica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDesconexaoLinhaTelefonica.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkEstouroTempoMaximo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEstouroTempoMaximo.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkErroSistema_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkErroSistema.CheckedChanged
        LimpaTela()
    End Sub

End Class
