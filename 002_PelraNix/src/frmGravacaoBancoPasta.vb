''' <summary>
''' Windows form where the user picks one of two mutually exclusive radio options and a start and
''' end date, and shows a list of Ligacao records in a grid. On OK, the work goes to a screen
''' controller that is created once and handed this form. The controller can read the choice and
''' dates through the read-only properties and use the public methods to clear dates, warn or fill
''' the grid. Changing the option or focusing the start date clears both dates and the grid.
''' </summary>
Public Class frmGravacaoBancoPasta
    Private _Controlador As ControladorDeTelaVerificacaoPastaBanco

    Public ReadOnly Property VerificaArquivosPastaQueNaoEstaoBanco
        Get
            Return rdPastaNaoBanco.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaArquivosBancoQueNaoEstaoPasta
        Get
            Return rdBancoNaoPasta.Checked
        End Get
    End Property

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

    Private Sub rdBancoNaoPasta_CheckedChanged(sender As Object, e As EventArgs) Handles rdBancoNaoPasta.CheckedChanged
        ' Setting the other button raises its handler, which assigns this button the value it
        ' already has, so the back-and-forth stops after one round.
        rdPastaNaoBanco.Checked = Not rdBancoNaoPasta.Checked
        LimpaTela()
    End Sub
    Private Sub LimpaTela()
        ' Only the start date takes focus, so focus ends on it without leaving it.
        Me.mskDataFim.Clear()
        Me.LimpaDataInicio()
        grdGravacoes.DataSource = Nothing
    End Sub

    Private Sub rdPastaNaoBanco_CheckedChanged(sender As Object, e As EventArgs) Handles rdPastaNaoBanco.CheckedChanged
        rdBancoNaoPasta.Checked = Not rdPastaNaoBanco.Checked
        LimpaTela()
    End Sub

    Private Sub btoOk_Click(sender As Object, e As EventArgs) Handles btoOk.Click
        ObtenhaControladorDeTela.ObtenhaArquivos()
    End Sub

    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Public Sub CarregaGrid(ByVal Lista As List(Of Lansaro_Componentes.ObjetosDeNegocio.Ligacao))
        ' Clearing DataSource first makes the grid rebind even when the same list instance is
        ' passed again.
        grdGravacoes.DataSource = Nothing
        grdGravacoes.DataSource = Lista
    End Sub

    Private Function ObtenhaControladorDeTela() As ControladorDeTelaVerificacaoPastaBanco
        ' Created lazily on the first OK click and reused afterwards.
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaVerificacaoPastaBanco(Me)
        End If

        Return _Controlador
    End Function

    Private Sub mskDtInicio_GotFocus(sender As Object, e As EventArgs) Handles mskDtInicio.GotFocus
        ' Entering the start date wipes the end date and the grid, so old results never stay
        ' beside a new date range.
        Me.LimpaTela()
    End Sub
End Class
