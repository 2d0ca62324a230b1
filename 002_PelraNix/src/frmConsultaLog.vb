' A Windows Forms screen for querying system logs by product and date range. It exposes the typed
' start and end dates and the selected product as read-only properties, and shows any list it is
' given in a grid. The search itself is delegated to a controller that is created once and handed
' this form. Changing the product or entering the start date clears the screen, so the grid never
' keeps results from an earlier filter.
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmConsultaLog

    Private _Controlador As ControladorDeTelaDeConsultaDeLogs = Nothing


    Public ReadOnly Property DataDeInicio() As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property

    Public ReadOnly Property DataDeFim() As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property

    Public ReadOnly Property ProdutoSelecionado() As ProdutosLansaro
        Get
            Return ObtenhaProduto()
        End Get
    End Property

    Public Sub CarregaGrid(ByVal Lista As List(Of LogDeSistema))
        grdlog.DataSource = Lista
    End Sub

    ''' <summary>
    ''' Tests the radio buttons in a fixed order and returns the product of the first checked one,
    ''' for example Gravador_GMR when rdMonolinha is checked. It returns Indefinido when none is
    ''' checked.
    ''' </summary>
    Private Function ObtenhaProduto() As ProdutosLansaro

        If rdAnalogico.Checked Then
            Return ProdutosLansaro.Gravador_Analogico

        ElseIf rdDecodeFsk.Checked Then
            Return ProdutosLansaro.FSK
        ElseIf rdE1.Checked Then
            Return ProdutosLansaro.Gravador_E1

        ElseIf rdGerenciadorServico.Checked Then
            Return ProdutosLansaro.Gerenciador_de_Servico

        ElseIf rdMonolinha.Checked Then
            Return ProdutosLansaro.Gravador_GMR

        ElseIf rdVoip.Checked Then
            Return ProdutosLansaro.Gravador_VOIP

        ElseIf rdMultilinhas.Checked Then
            Return ProdutosLansaro.Gravador_Multilinhas

        Else
            Return ProdutosLansaro.Indefinido

        End If

    End Function


    Public Sub LimpeDataDeInicio()
        mskDtInicio.Clear()
        ' Moving focus here raises mskDtInicio_GotFocus if the field did not already have it. A
        ' clear triggered by a radio button therefore runs LimpaTela a second time.
        mskDtInicio.Focus()
    End Sub
    Public Sub LimpeDataDeFim()
        mskDataFim.Clear()
    End Sub

    ''' <summary>
    ''' The end date is cleared before the start date so that focus finishes on the start date
    ''' field.
    ''' </summary>
    Public Sub LimpaTela()
        LimpeDataDeFim()
        LimpeDataDeInicio()
        grdlog.DataSource = Nothing
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub


#Region "Eventos da tela"

    ''' <summary>
    ''' Entering the start date wipes both dates and the grid, so each query begins from empty
    ''' fields.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

    Private Sub rdVoip_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdVoip.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdMultilinhas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdMultilinhas.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdMonolinha_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdMonolinha.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdAnalogico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdAnalogico.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdE1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdE1.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdDecodeFsk_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdDecodeFsk.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub rdGerenciadorServico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdGerenciadorServico.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub btoOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btoOk.Click
        ObtenhaControlador.ObtenhaLog()
    End Sub


#End Region

#Region "Objetos"
    ''' <summary>
    ''' Builds the controller on first use and reuses it afterwards, so every click talks to the
    ''' same instance bound to this form.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeConsultaDeLogs

        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeConsultaDeLogs(Me)
        End If

        Return _Controlador

    End Function
#End Region

End Class
