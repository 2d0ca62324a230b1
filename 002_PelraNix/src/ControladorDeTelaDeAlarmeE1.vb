' Runs the E1 alarm query screen. ObtenhaAlarmesE1 first calls TelaOk, which checks that at least
' one alarm type box is ticked and that both dates are set. ObtenhaListaCodigoAlarmes then turns
' the ticked boxes into integer codes, which go to ServicoDeAlarmeE1 together with the two dates
' and Bina. The result fills the screen's grid; when nothing comes back, the grid is emptied and a
' warning is shown.
Imports Lansaro_Componentes
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Public Class ControladorDeTelaDeAlarmeE1

    Private _Tela As frmAlarmesE1

    Public Sub New(ByVal Tela As frmAlarmesE1)
        _Tela = Tela
    End Sub

    Public Sub ObtenhaAlarmesE1()
        Try

            ' TelaOk shows its own warning before returning False, so leaving here needs no
            ' further message.
            If Not TelaOk() Then Exit Sub

            Dim _ServicoDeAlarmeE1 As New ServicoDeAlarmeE1
            ' Reading .Value relies on TelaOk having confirmed that both dates have values.
            Dim ListaAlarmes As List(Of AlarmeE1) = _ServicoDeAlarmeE1.ObtenhaAlarmeE1(_Tela.DataInicio.Value, _Tela.DataFim.Value, _Tela.Bina, ObtenhaListaCodigoAlarmes)

            If ListaAlarmes.Count > 0 Then
                _Tela.CarregaGrid(ListaAlarmes)
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro encontrado com os parâmetros solicitados.")
                ' Loading an empty list clears rows left from an earlier query, so the warning
                ' does not appear next to stale results.
                _Tela.CarregaGrid(New List(Of AlarmeE1)())
            End If

        Catch Excessao As Exception
            ' Any failure, including one raised inside the service, is logged and its full text is
            ' shown to the user; the grid keeps whatever it held before.
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Each ticked box adds its own fixed code, in the order of the checks below, and ErroGeral
    ''' adds two codes. For example, ticking Escorregamento and PercaDeSinal gives {1, 16}. Each box
    ''' is tested once, so no code is added twice.
    ''' </summary>
    Private Function ObtenhaListaCodigoAlarmes() As List(Of Integer)
        Dim ListaCodigoAlarmes As New List(Of Integer)
        If _Tela.Escorregamento Then
            ListaCodigoAlarmes.Add(1)
        End If

        If _Tela.AlarmeRemoto Then
            ListaCodigoAlarmes.Add(2)
        End If

        If _Tela.IndicacaoDeAlarme Then
            ListaCodigoAlarmes.Add(4)
        End If

        If _Tela.IndicacaoDeAlarme16 Then
            ListaCodigoAlarmes.Add(8)
        End If
        If _Tela.PercaDeSinal Then
            ListaCodigoAlarmes.Add(16)
        End If

        If _Tela.SincronismoDeMultiQuadro Then
            ListaCodigoAlarmes.Add(64)
        End If

        If _Tela.SincronismoDeQuadro Then
            ListaCodigoAlarmes.Add(128)
        End If

        If _Tela.SincronismoDeProtocoloIsdn Then
            ListaCodigoAlarmes.Add(256)
        End If

        If _Tela.ErroGeral Then
            ListaCodigoAlarmes.Add(255)
            ListaCodigoAlarmes.Add(999)
        End If
        
        Return ListaCodigoAlarmes

    End Function

    ''' <summary>
    ''' The checks run in order and stop at the first failure, so the user sees only one warning at
    ''' a time.
    ''' </summary>
    Private Function TelaOk() As Boolean
        If Not _Tela.Escorregamento AndAlso _
            Not _Tela.AlarmeRemoto AndAlso _
            Not _Tela.IndicacaoDeAlarme AndAlso _
            Not _Tela.IndicacaoDeAlarme16 AndAlso _
            Not _Tela.PercaDeSinal AndAlso _
            Not _Tela.SincronismoDeMultiQuadro AndAlso _
            Not _Tela.SincronismoDeQuadro AndAlso _
            Not _Tela.SincronismoDeProtocoloIsdn AndAlso _
            Not _Tela.ErroGeral Then

            _Tela.ExibaMsgAdvertencia("Pelo menos um tipo de alarme deve ser selecionado.")
            Return False
        End If

        If Not _Tela.DataInicio.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de inicio não foi informada ou é inválida.")
            Return False
        End If

        If Not _Tela.DataFim.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de fim não foi informada ou é inválida.")
            Return False
        End If
        Return True
    End Function

End Class
