' Lists calls (Ligacao) not yet finalized for the dates typed into two masked boxes, and passes
' all work to a controller that the form creates on first use and hands itself to. The OK button
' asks the controller for the unfinalized calls, and the finalize-all button asks it to finalize
' them. The form gives the controller the typed dates, a grid loader, a reset and a message box.
Imports Lansaro_Componentes.ObjetosDeNegocio
Public Class frmLigNaoFinalizada

    ''' <summary>
    ''' Holds the list last passed to CarregaGrid, the same reference bound to the grid, and is
    ''' empty before any load.
    ''' </summary>
    Private _Lista As New List(Of Ligacao)
    Private _ControladorDeTela As ControladorDeTelaDeArquivosNaoFinalizados = Nothing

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
    ''' Clears both dates and unbinds the grid, but _Lista still keeps the list from the last load.
    ''' </summary>
    Public Sub LimpaTela()
        ' Only the start date takes focus, so that focus ends on it without leaving it.
        mskDataFim.Clear()
        LimpaDataInicio()
        grdLigNaoFinalizada.DataSource = Nothing
    End Sub

    Public ReadOnly Property ArquivosParaFinalizacao() As List(Of Ligacao)
        Get
            Return _Lista
        End Get
    End Property
    ''' <summary>
    ''' Binds and stores one reference, so ArquivosParaFinalizacao returns exactly what the grid
    ''' shows.
    ''' </summary>
    Public Sub CarregaGrid(ByVal Lista As List(Of Ligacao))
        grdLigNaoFinalizada.DataSource = Lista
        _Lista = Lista
    End Sub
    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub
    Private Sub btoOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOk.Click
        ObtenhaControlador.ObtenhaLigacoesNaoFinalizadas()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Entering the start date resets the whole screen, so each new search starts with empty dates
    ''' and an empty grid.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

    Private Sub btoFinalizarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoFinalizarTodos.Click
        ObtenhaControlador.FinalizeArquivos()
    End Sub
    ''' <summary>
    ''' Builds the controller once, passing this form, so both buttons share one instance and its
    ''' state.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeArquivosNaoFinalizados
        If _ControladorDeTela Is Nothing Then
            _ControladorDeTela = New ControladorDeTelaDeArquivosNaoFinalizados(Me)
        End If

        Return _ControladorDeTela
    End Function
End Class
