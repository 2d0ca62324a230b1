' Loads system log entries for a date range and a selected product into the log screen's grid.
' Telaok first checks that both dates are given and that the start is not after the end. An empty
' result shows a warning and leaves the grid as it is, and any exception is logged and shown in
' full.
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes.Utilidades

Public Class ControladorDeTelaDeConsultaDeLogs
#Region "Atributos"
    Private _Tela As frmConsultaLog
#End Region

#Region "Construtores"
    Public Sub New(Tela As frmConsultaLog)
        _Tela = Tela
    End Sub
#End Region

#Region "Métodos Públicos"

    Public Sub ObtenhaLog()
        Try
            If Not Telaok() Then
                Exit Sub
            End If
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' Telaok has already run, so both date fields hold values here.
            Dim Lista = UtilLogSistema.ObtenhaLogs(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value, _Tela.ProdutoSelecionado)
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If Lista.Count > 0 Then
                _Tela.CarregaGrid(Lista)
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado para os parâmetros selecionados.")
            End If
            ' The progress bar is closed on the success path and again in the Catch, so it ends
            ' however the query finishes.
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub
#End Region

#Region "Métodos Privados"

    Private Function Telaok() As Boolean
        If Not _Tela.DataDeInicio.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de inicio não foi informada ou é inválida.")
            _Tela.LimpeDataDeInicio()
            Return False
        End If
        If Not _Tela.DataDeFim.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de fim não foi informada ou é inválida.")
            _Tela.LimpeDataDeFim()
            Return False
        End If
        ' When the start is later than the end, both fields are cleared, not just one.
        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpeDataDeFim()
            _Tela.LimpeDataDeInicio()
            Return False
        End If
        Return True
    End Function

#End Region

End Class
