' A Windows form for searching audio recordings by occurrence type. It takes three occurrence
' checkboxes and a start and end date from masked boxes, and shows matching Ligacao records in a
' grid. The OK button passes the search to a lazily created controller. Editing the filters or
' entering the start date clears the screen.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmOcorrenciaMonolinhaUSB

#Region "Propriedades"
    ''' <summary>
    ''' Created on first use by ObtenhaControlador and kept for the form's lifetime, so every OK
    ''' click reaches the same controller instance.
    ''' </summary>
    Private _Controlador As ControladorDeTelaDeOcorrenciaMonolinhaUSB = Nothing

    Public ReadOnly Property VerificaFechamentoSoftwareGravacao() As Boolean
        Get
            Return chkFechamentoSoftwareGravacao.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaEstouroTempoMaximoGravacao() As Boolean
        Get
            Return chkEstouroTempoMaximo.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaPercaConexaoGravador() As Boolean
        Get
            Return chkPercaConexaoGravador.Checked
        End Get
    End Property


    ''' <summary>
    ''' Read fresh on each access; UtilMascara.ObtenhaData turns the masked text into a date, and
    ''' its Nullable result allows for no date.
    ''' </summary>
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

#End Region


    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)

        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")

    End Sub

    Public Sub CarregaGridAudio(ByVal Lista As List(Of Ligacao))

        ' Clearing DataSource first makes the grid rebind even when the same list instance is
        ' passed again.
        Me.GrdAudio.DataSource = Nothing
        Me.GrdAudio.DataSource = Lista


    End Sub


#Region "Metodos Privados"
    Public Sub LimpaDataInicio()

        mskDtInicio.Clear()
        mskDtInicio.Focus()

    End Sub

    Public Sub LimpaDatafim()

        mskDataFim.Clear()
        mskDataFim.Focus()

    End Sub

    Public Sub LimpaGrid()

        Me.GrdAudio.DataSource = Nothing

    End Sub

    ''' <summary>
    ''' Only the start date clear moves focus, so the cursor ends in it without leaving it.
    ''' </summary>
    Public Sub LimpaTela()

        LimpaGrid()
        mskDataFim.Clear()
        LimpaDataInicio()

    End Sub
#End Region

#Region "Eventos"
    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click

        ' OK is the only shown path that reaches ObtenhaControlador, so the controller is not
        ' built until the first search.
        ObtenhaControlador.ObtenhaGravacoesComOcorrencias()

    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaDeOcorrenciaMonolinhaUSB

        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeOcorrenciaMonolinhaUSB(Me)
        End If

        Return _Controlador

    End Function

    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus

        ' Entering the start date box resets both dates and the grid, so a new search begins
        ' without stale results.
        LimpaTela()

    End Sub

    Private Sub chkPercaConexaoGravador_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPercaConexaoGravador.CheckedChanged

        ' Each checkbox wired with Handles clears the results, so the grid never shows recordings
        ' from an earlier filter combination.
        LimpaTela()

    End Sub

    Private Sub chkFechamentoSoftwareGravacao_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFechamentoSoftwareGravacao.CheckedChanged

        LimpaTela()

    End Sub

    Private Sub chkDesconexaoLinhaTelefonica_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        LimpaTela()

    End Sub

    Private Sub chkEstouroTempoMaximo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEstouroTempoMaximo.CheckedChanged

        LimpaTela()

    End Sub

    Private Sub chkErroSistema_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        LimpaTela()

    End Sub
#End Region

End Class
