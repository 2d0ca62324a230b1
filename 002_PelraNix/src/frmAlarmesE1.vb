' A window for querying E1 alarms. It exposes a date range, nine alarm-type checkboxes and a text
' field as public properties, and offers methods that fill the result grid and show warning or
' success messages. Clicking the fetch button creates the screen's controller on first use,
' handing it this form, then asks it for the alarms. The select-all checkbox pushes its state onto
' every alarm checkbox through the same properties the controller can read.
Imports Lansaro_Componentes

Public Class frmAlarmesE1

    ''' <summary>
    ''' Stays Nothing until the first fetch click; after that the same controller instance is reused
    ''' for the life of the form.
    ''' </summary>
    Private _Controlador As ControladorDeTelaDeAlarmeE1

    ''' <summary>
    ''' Nullable because the masked box may not yield a date; any caller must handle a missing start
    ''' or end date.
    ''' </summary>
    Public ReadOnly Property DataInicio() As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property

    Public ReadOnly Property DataFim() As Nullable(Of Date)
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property

    Private Sub chkTodos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTodos.CheckedChanged
        MarqueOuDesmarqueTodasAsOpcoesDeAlarme()
    End Sub

    ''' <summary>
    ''' Assigns the select-all state to all nine alarm properties, so unticking it clears every box
    ''' rather than restoring earlier choices.
    ''' </summary>
    Private Sub MarqueOuDesmarqueTodasAsOpcoesDeAlarme()
        AlarmeRemoto = chkTodos.Checked
        IndicacaoDeAlarme = chkTodos.Checked
        IndicacaoDeAlarme16 = chkTodos.Checked
        PercaDeSinal = chkTodos.Checked
        SincronismoDeMultiQuadro = chkTodos.Checked
        SincronismoDeQuadro = chkTodos.Checked
        SincronismoDeProtocoloIsdn = chkTodos.Checked
        ErroGeral = chkTodos.Checked
        Escorregamento = chkTodos.Checked
    End Sub

    ''' <summary>
    ''' Each alarm property reads and writes its checkbox directly, so setting one from code updates
    ''' the screen at once.
    ''' </summary>
    Public Property Escorregamento() As Boolean
        Get
            Return chkEscorregamento.Checked
        End Get
        Set(ByVal value As Boolean)
            chkEscorregamento.Checked = value
        End Set
    End Property

    Public Property AlarmeRemoto() As Boolean
        Get
            Return chkAlarmeRemoto.Checked
        End Get
        Set(ByVal value As Boolean)
            chkAlarmeRemoto.Checked = value
        End Set
    End Property

    Public Property IndicacaoDeAlarme() As Boolean
        Get
            Return chkIndicaAlarme.Checked
        End Get
        Set(ByVal value As Boolean)
            chkIndicaAlarme.Checked = value
        End Set
    End Property

    Public Property IndicacaoDeAlarme16() As Boolean
        Get
            Return chkIndicaAlarme16.Checked
        End Get
        Set(ByVal value As Boolean)
            chkIndicaAlarme16.Checked = value
        End Set
    End Property

    Public Property PercaDeSinal() As Boolean
        Get
            Return chkPercaSinal.Checked
        End Get
        Set(ByVal value As Boolean)
            chkPercaSinal.Checked = value
        End Set
    End Property

    Public Property SincronismoDeMultiQuadro() As Boolean
        Get
            Return chkSincronismoMultiquadro.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSincronismoMultiquadro.Checked = value
        End Set
    End Property

    Public Property SincronismoDeQuadro() As Boolean
        Get
            Return chkSincronismoDeQuadro.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSincronismoDeQuadro.Checked = value
        End Set
    End Property

    Public Property SincronismoDeProtocoloIsdn() As Boolean
        Get
            Return chkSincronismoIsdn.Checked
        End Get
        Set(ByVal value As Boolean)
            chkSincronismoIsdn.Checked = value
        End Set
    End Property

    Public Property ErroGeral() As Boolean
        Get
            Return chkErroGeral.Checked
        End Get
        Set(ByVal value As Boolean)
            chkErroGeral.Checked = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the box text as typed, with no trimming or checking here.
    ''' </summary>
    Public ReadOnly Property Bina() As String
        Get
            Return txtBina.Text
        End Get
    End Property

    Public Sub CarregaGrid(ByVal Lista As List(Of AlarmeE1))
        ' Clearing the source first makes the grid rebind even when the same list instance is
        ' passed again, so changes made inside it show up.
        grdAlarmes.DataSource = Nothing
        grdAlarmes.DataSource = Lista
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        ' Warning icon; ExibaMsgSucesso uses the same caption with the information icon.
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Public Sub ExibaMsgSucesso(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Sub btoObter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btoObter.Click
        ObtenhaControlador.ObtenhaAlarmesE1()
    End Sub

    ''' <summary>
    ''' The controller is built once, receiving this form in its constructor, and cached in
    ''' _Controlador.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeAlarmeE1
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeAlarmeE1(Me)
        End If
        Return _Controlador
    End Function

    Private Sub btoSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoSair.Click
        ' Closing the form also drops the cached controller with it.
        Me.Close()
    End Sub

End Class
