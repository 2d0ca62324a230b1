' Searches recorded calls in a date range and shows in the audio screen's grid only those whose
' recording occurrence matches one of the occurrence types checked on the screen.
' ObtenhaGravacoesComOcorrencias validates the screen with Telaok, fetches the calls through a
' search service created on first use, then filters them one by one with PodeAddNaLista, which
' reads the same checkboxes that Telaok requires. The grid is cleared before each search, so an
' empty or failed search leaves it empty.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class ControladorDeTelaDeAudioComOcorrencias


#Region "Atributos"
    Private _Tela As frmAudio
    ''' <summary>
    ''' Created on first use by ObtenhaServicoDePesquisaDeLigacao and then reused for later searches
    ''' on the same screen.
    ''' </summary>
    Private _ServicoDePesquisaDeLigacao As Lansaro_Componentes.ServicoDePesquisaDeLigacao = Nothing
#End Region

#Region "Construtores"
    Public Sub New(Frm As frmAudio)
        _Tela = Frm
    End Sub
#End Region


#Region "Métodos Públicos"

    Public Sub ObtenhaGravacoesComOcorrencias()
        Try
            ' The Exit Sub still runs the Finally block, so the progress bar is closed even when
            ' validation fails.
            If Not Telaok() Then
                Exit Sub
            End If
            _Tela.LimpaGrid()
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' The positional filter has the same layout as the one built in
            ' ObtenhaFiltroDePesquisa of the migration controller. Only the third flag, for
            ' records with audio, is True, and the dates come from the screen. Occurrence types
            ' are not part of the query; they are applied afterwards in memory. Telaok has already
            ' ensured that both dates have values, so .Value cannot fail here.
            Dim lst As List(Of Ligacao) = ObtenhaServicoDePesquisaDeLigacao().ObtenhaListaLigacoes(0, New DadosPesquisaDeLigacao(False, False, True, 0, 0, 0, 0, 0, 0, False, "", "", _Tela.DataDeInicio.Value, _Tela.DataDeFim.Value, False), False, "")
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            If lst.Count > 0 Then
                Dim LstNova As New List(Of Ligacao)
                For Each Ligacao As Ligacao In lst
                    UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                    ' Example: with only the connection-loss box checked, a call with code
                    ' FinalizacaoSistema is dropped and one with PercaDeConexao is kept.
                    If PodeAddNaLista(Ligacao) Then
                        LstNova.Add(Ligacao)
                    End If
                Next
                If LstNova.Count > 0 Then
                    _Tela.CarregaGridAudio(LstNova)
                Else
                    _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
                End If
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
            End If
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        Finally
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub

#End Region

#Region "Métodos Privados"

    Private Function PodeAddNaLista(Ligacao As Ligacao) As Boolean
        If Ligacao Is Nothing Then
            Return False
        End If
        ' Each listed occurrence code is kept only when its checkbox on the screen is checked. Any
        ' code not listed here is never shown.
        Select Case Ligacao.CodigoOcorrenciaDuranteGravacao
            Case OcorrenciasLansaroMultilinhas.PercaDeConexao : Return _Tela.VerificaPercaConexaoGravador
            Case OcorrenciasLansaroMultilinhas.FinalizacaoSistema : Return _Tela.VerificaFechamentoSoftwareGravacao
            Case OcorrenciasLansaroMultilinhas.EstouroTempoMaximo : Return _Tela.VerificaEstouroTempoMaximoGravacao
            Case OcorrenciasLansaroMultilinhas.FioTelefoneDesconectado : Return _Tela.VerificaDesconexaoLinhaTelefonica
            Case 6 : Return _Tela.VerificaErroNoSistema
            Case Else : Return False
        End Select
    End Function

    Private Function Telaok() As Boolean
        ' Rejects the search when no occurrence type is checked, because PodeAddNaLista would then
        ' drop every call. The checks run in order and stop at the first failure, and any date
        ' field that fails is cleared so the user must enter it again.
        If Not _Tela.VerificaDesconexaoLinhaTelefonica And
           Not _Tela.VerificaErroNoSistema And
           Not _Tela.VerificaEstouroTempoMaximoGravacao And
           Not _Tela.VerificaFechamentoSoftwareGravacao And
           Not _Tela.VerificaPercaConexaoGravador Then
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
        If Lansaro_Componentes.Utilidades.UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If
        Return True
    End Function

    Private Function ObtenhaServicoDePesquisaDeLigacao() As Lansaro_Componentes.ServicoDePesquisaDeLigacao
        If _ServicoDePesquisaDeLigacao Is Nothing Then
            _ServicoDePesquisaDeLigacao = New Lansaro_Componentes.ServicoDePesquisaDeLigacao
        End If
        Return _ServicoDePesquisaDeLigacao
    End Function
#End Region

End Class
