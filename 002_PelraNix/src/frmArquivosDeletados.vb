' Windows Forms screen for listing deleted call records. Its read-only properties expose the
' checkboxes, the two masked date fields and the text box. The OK button lazily creates a
' controller and passes it this form. Public methods fill the grid, clear a date field or show a
' message. Changing either checkbox, or entering the start date, clears the grid and both dates.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmArquivosDeletados

    Private _ControladorDeTela As ControladorDeTelaGravacoesDeletadas

    Public Sub New()
        InitializeComponent()

    End Sub

    Public ReadOnly Property VerificaBanco As Boolean
        Get
            Return chkVerificaBanco.Checked
        End Get
    End Property

    Public ReadOnly Property VerificaLog As Boolean
        Get
            Return chkVerificaLog.Checked
        End Get
    End Property

    Public ReadOnly Property DataDeInicio As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property

    Public ReadOnly Property DataDeFim As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)

        End Get
    End Property

    Public ReadOnly Property Bina As String
        Get
            Return txtBina.Text
        End Get
    End Property

    ''' <summary>
    ''' Focusing the start date raises its GotFocus handler, which runs LimpaTela again when focus
    ''' was elsewhere.
    ''' </summary>
    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    ''' <summary>
    ''' The end date is cleared directly but the start date goes through LimpaDataInicio, so focus
    ''' always ends on the start date.
    ''' </summary>
    Private Sub LimpaTela()
        grdArquivosDeletados.DataSource = Nothing
        mskDataFim.Clear()
        LimpaDataInicio()

    End Sub

    Public Sub CarregaGridArquivosDeletados(Lista As List(Of LigacaoDeletada))
        ' Setting Nothing first makes the grid rebind even when the same list instance is passed
        ' again.
        grdArquivosDeletados.DataSource = Nothing
        grdArquivosDeletados.DataSource = Lista

    End Sub

    Public Sub ExibaMsgAdvertencia(Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Sub btoOk_Click(sender As Object, e As EventArgs) Handles btoOk.Click
        ObtenhaControlador().ObtenhaArquivosDeletados()
    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaGravacoesDeletadas
        ' The controller is built once per form on the first OK click and reused afterwards; it
        ' receives this form.
        If _ControladorDeTela Is Nothing Then
            _ControladorDeTela = New ControladorDeTelaGravacoesDeletadas(Me)

        End If

        Return _ControladorDeTela

    End Function

    Private Sub mskDtInicio_GotFocus(sender As Object, e As EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

    Private Sub chkVerificaBanco_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerificaBanco.CheckedChanged
        LimpaTela()
    End Sub

    Private Sub chkVerificaLog_CheckedChanged(sender As Object, e As EventArgs) Handles chkVerificaLog.CheckedChanged
        LimpaTela()
    End Sub
End Class
