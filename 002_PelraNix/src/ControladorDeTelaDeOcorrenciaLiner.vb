' Searches recorded calls in a date range and shows in a grid only those whose occurrence during
' recording matches a type ticked on the form. ObtenhaGravacoesComOcorrencias validates the form
' with Telaok and fetches every call in the period through a lazily created
' ServicoDePesquisaDeLigacao. It then filters the calls with PodeAddNaLista, which ties each
' occurrence code to one checkbox. The progress bar advances at each stage and is finalized in
' Finally, even after an early Exit Sub.
Imports System.Collections.Generic
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes.Utilidades

Public Class ControladorDeTelaDeOcorrenciaLiner
    Private _Tela As frmOcorrenciaLiner
    Private _ServicoDePesquisaDeLigacao As Lansaro_Componentes.ServicoDePesquisaDeLigacao = Nothing

    ''' <summary>
    ''' Leaves _Tela unset; the form-driven methods need the constructor that receives the form.
    ''' </summary>
    Public Sub New()

    End Sub


    Public Sub New(ByVal Frm As frmOcorrenciaLiner)
        _Tela = Frm
    End Sub

    Public Sub ObtenhaGravacoesComOcorrencias()
        Try

            If Not Telaok() Then Exit Sub
            _Tela.LimpaGrid()
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' Telaok has ensured that both dates have values, so .Value does not throw here. The
            ' search does not filter by occurrence type; that filtering happens in the loop below.
            Dim ListaGeral As List(Of Ligacao) = ObtenhaServicoDePesquisaDeLigacao.ObtenhaListaLigacoes(0, New DadosPesquisaDeLigacao(False, False, True, 0, 0, 0, 0, 0, 0, False, "", "", _Tela.DataDeInicio.Value, _Tela.DataDeFim.Value, False), False, "")
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If ListaGeral.Count > 0 Then

                Dim ListaSaida As New List(Of Ligacao)
                For Each ligacao As Ligacao In ListaGeral
                    UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    ' Nothing entries and calls whose code has no checkbox are dropped.
                    If PodeAddNaLista(ligacao) Then
                        ListaSaida.Add(ligacao)
                    End If
                Next

                If ListaSaida.Count > 0 Then
                    _Tela.CarregaGridAudio(ListaSaida)
                Else
                    _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
                End If
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
            End If

        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        Finally
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub

    ''' <summary>
    ''' Each code returns the state of its own checkbox, so a call is kept only when that box is
    ''' ticked. Any other code, such as 1, never appears on this screen, although the USB screen
    ''' shows code 1.
    ''' </summary>
    Private Function PodeAddNaLista(ByVal Ligacao As Ligacao) As Boolean
        If Ligacao Is Nothing Then Return False
        Dim Ocorrencia As Integer = Ligacao.CodigoOcorrenciaDuranteGravacao

        Select Case Ocorrencia
            Case 4
                Return _Tela.VerificaPerdaConexaoRede
            Case 5
                Return _Tela.VerificaPerdaConexaoCentral
            Case 6
                Return _Tela.VerificaInterrupcaoRecebimentoPacotes
            Case 7
                Return _Tela.VerificaEstouroTempoMaximoGravacao
            Case 3
                Return _Tela.VerificaEncerramentoSoftwareGravacaoExcessao
            Case 2
                Return _Tela.VerificaFechamentoSoftwareGravacao
            Case Else
                Return False
        End Select

    End Function

    Private Function Telaok() As Boolean

        ' At least one type must be ticked; otherwise PodeAddNaLista would reject every call.
        If Not _Tela.VerificaPerdaConexaoRede And _
        Not _Tela.VerificaPerdaConexaoCentral And _
        Not _Tela.VerificaInterrupcaoRecebimentoPacotes And _
        Not _Tela.VerificaEstouroTempoMaximoGravacao And _
        Not _Tela.VerificaEncerramentoSoftwareGravacaoExcessao And _
        Not _Tela.VerificaFechamentoSoftwareGravacao Then
            _Tela.ExibaMsgAdvertencia("Pelo menos um Tipo de Ocorrência deve ser selecionado.")
            Return False
        End If


        If Not _Tela.DataDeInicio.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de inicio não foi informada ou é inválida.")
            _Tela.LimpaDataInicio()
            Return False
        End If

        If Not _Tela.DataDeFim.HasValue Then
            _Tela.ExibaMsgAdvertencia("A data de fim não foi informada ou é inválida.")
            _Tela.LimpaDatafim()
            Return False
        End If

        ' When DataEhMaior(start, end) is true, both date fields are cleared, not just the end.
        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' The service is created on first use and reused by later searches from the same controller.
    ''' </summary>
    Private Function ObtenhaServicoDePesquisaDeLigacao() As Lansaro_Componentes.ServicoDePesquisaDeLigacao
        If _ServicoDePesquisaDeLigacao Is Nothing Then
            _ServicoDePesquisaDeLigacao = New Lansaro_Componentes.ServicoDePesquisaDeLigacao()
        End If
        Return _ServicoDePesquisaDeLigacao
    End Function

End Class
