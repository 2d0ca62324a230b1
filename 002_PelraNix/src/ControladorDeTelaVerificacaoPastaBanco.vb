Imports System.IO
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Utilidades

''' <summary>
''' Compara as gravações das pastas dos dias do intervalo com as ligações do banco de dados: mostra
''' as que estão na pasta e não no banco, ou as que estão no banco e não na pasta.
''' </summary>
Public Class ControladorDeTelaVerificacaoPastaBanco
    ''' <summary>
    ''' The screen that supplies the dates and the chosen direction, and that receives the grid or
    ''' the warning.
    ''' </summary>
    Private _Tela As frmGravacaoBancoPasta

    Public Sub New(ByVal Tela As frmGravacaoBancoPasta)
        _Tela = Tela
    End Sub

    Public Sub ObtenhaArquivos()
        Try

            If Not Telaok() Then Exit Sub

            Call UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            Dim ListaDeLigacoes As New List(Of Ligacao)
            ' The folder-side option is checked first, so it wins when both are set. With neither
            ' set the list stays empty and the "nenhum registro" warning appears.
            If _Tela.VerificaArquivosPastaQueNaoEstaoBanco Then
                ListaDeLigacoes = ObtenhaDiferenca(ObtenhaLigacoesDaPasta(), ObtenhaLigacoesDoBanco())
            ElseIf _Tela.VerificaArquivosBancoQueNaoEstaoPasta Then
                ListaDeLigacoes = ObtenhaDiferenca(ObtenhaLigacoesDoBanco(), ObtenhaLigacoesDaPasta())
            End If

            ' When the list is empty the grid is not reloaded here.
            If ListaDeLigacoes.Count > 0 Then
                _Tela.CarregaGrid(ListaDeLigacoes)
            Else
                _Tela.ExibaMsgAdvertencia("Nenhum registro foi encontrado com os parâmetros solicitados.")
            End If

            ' Runs after either outcome; the Catch hides the bar as well.
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()

        Catch Excessao As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(Excessao, "")
            Call UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgAdvertencia(Excessao.ToString)
        End Try
    End Sub

#Region "Métodos Privados"

    ''' <summary>
    ''' As ligações de Lista cuja gravação (o nome sem pasta nem extensão, sem diferença de
    ''' maiúsculas) não está em Outra.
    ''' </summary>
    Private Function ObtenhaDiferenca(Lista As List(Of Ligacao), Outra As List(Of Ligacao)) As List(Of Ligacao)
        ' Compares names without folder or extension, ignoring case. For example, "dia\A.wav" in
        ' Lista is dropped when Outra has "dia\a.mp3". Repeated names in Lista are all kept.
        Dim Nomes As New HashSet(Of String)(Outra.Select(Function(L) UtilPastaDeGravacoes.ObtenhaNomeDaGravacao(L.NomeDoArquivo)), StringComparer.OrdinalIgnoreCase)
        Return Lista.Where(Function(L) Not Nomes.Contains(UtilPastaDeGravacoes.ObtenhaNomeDaGravacao(L.NomeDoArquivo))).ToList()
    End Function

    Private Function ObtenhaLigacoesDaPasta() As List(Of Ligacao)
        Return UtilPastaDeGravacoes.ObtenhaLigacoesDaPasta(ObtenhaDiretorioAudio(), _Tela.DataDeInicio.Value, _Tela.DataDeFim.Value)
    End Function

    Private Function ObtenhaLigacoesDoBanco() As List(Of Ligacao)
        Return UtilPastaDeGravacoes.ObtenhaLigacoesDoBanco(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value)
    End Function

    ''' <summary>
    ''' Reads the configuration from the service on every call, instead of a copy held by the
    ''' screen. Only one branch of ObtenhaArquivos asks for the folder, so the service is read once
    ''' per search.
    ''' </summary>
    Private Function ObtenhaDiretorioAudio() As String
        Dim ConfiguracaoGeral As New ServicoDeConfiguracaoGeral
        Return ConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao.CaminhoArquivoDeAudio
    End Function

    ''' <summary>
    ''' Same validation and field clearing as in the fill-database controller.
    ''' </summary>
    Private Function Telaok() As Boolean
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

        If UtilData.DataEhMaior(_Tela.DataDeInicio.Value, _Tela.DataDeFim.Value) Then
            _Tela.ExibaMsgAdvertencia("A data de Inicio deve ser menor que a data de fim.")
            _Tela.LimpaDatafim()
            _Tela.LimpaDataInicio()
            Return False
        End If

        Return True
    End Function

#End Region
End Class
