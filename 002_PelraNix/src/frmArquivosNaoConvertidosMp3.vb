' A date-range screen that lists calls whose files were not converted to MP3 and offers to convert
' them all. The form handles display only: it exposes the two typed dates, shows a list in the
' grid and keeps that list. The Ok and convert-all buttons pass the work to one controller, which
' is built around this form. Loading the form, or entering the start box, clears both dates and
' the grid.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmArquivosNaoConvertidosMp3

    Private Sub frmArquivosNaoConvertidosMp3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LimpaTela()
    End Sub

    ''' <summary>
    ''' Read again from the masked box on each access, so it gives whatever is typed at that moment.
    ''' </summary>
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

    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    ''' <summary>
    ''' Only the start date takes focus, so focus finishes on the start box without leaving it.
    ''' </summary>
    Public Sub LimpaTela()
        mskDataFim.Clear()
        LimpaDataInicio()
        grdArquivosNaoConvertidos.DataSource = Nothing
    End Sub

    ''' <summary>
    ''' Starts as an empty list, so the property returns a list even before CarregaGrid runs.
    ''' </summary>
    Private _Lista As New List(Of Ligacao)
    Public ReadOnly Property ArquivosNaoConvertidos() As List(Of Ligacao)
        Get
            Return _Lista
        End Get
    End Property

    Public Sub CarregaGrid(ByVal Lista As List(Of Ligacao))
        ' The grid and the property share this one list instance. A plain List raises no change
        ' notices, so later edits show only after another CarregaGrid call.
        grdArquivosNaoConvertidos.DataSource = Lista
        _Lista = Lista
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Sub btoOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btoOk.Click
        ObtenhaControlador.ObtenhaArquivosNaoConvertidos()
    End Sub

    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        ' Entering the start box wipes both dates and the grid, so each search starts blank.
        ' LimpaTela then gives focus back to this same box.
        LimpaTela()
    End Sub

    Private Sub btoSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoSair.Click
        Close()
    End Sub

    Private Sub btoConverterTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoConverterTodos.Click
        ObtenhaControlador.ConvertaTodosArquivos()
    End Sub

    Private _Controlador As ControladorDeTelaDeArquivosNaoConvertidosMp3 = Nothing
    ''' <summary>
    ''' Created on first use and then reused for the life of the form. Both buttons therefore work
    ''' with the same controller.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeArquivosNaoConvertidosMp3
        If (_Controlador Is Nothing) Then
            _Controlador = New ControladorDeTelaDeArquivosNaoConvertidosMp3(Me)
        End If
        Return _Controlador
    End Function

End Class
