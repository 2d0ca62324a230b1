' Frees disk space by deleting WAV recordings that already have an MP3 conversion. It walks one
' day folder per date, from the screen's start date to its end date, under the configured audio
' path. CarregueConfiguracoesDeGravacao must run first, because DeleteArquivosWav reads the audio
' path from the configuration that method stores on the screen. Telaok validates the dates before
' any folder is touched.
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes.Utilidades
Imports System.IO

Public Class ControladorDeTelaDeletaArquivoWav
    Dim _Tela As frmDeleteArquivoWav

    Public Sub New(Tela As frmDeleteArquivoWav)
        _Tela = Tela
    End Sub

    Public Sub CarregueConfiguracoesDeGravacao()
        Try
            Dim ServicoDeConfiguracaoGeral As New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoGeral
            ' On failure, the screen's configuration is left as it was and the full error is
            ' shown.
            _Tela.ConfiguracaoDeGravacao = ServicoDeConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao()
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        End Try
    End Sub

    Public Sub DeleteArquivosWav()
        Try
            If Not Telaok() Then
                Exit Sub
            End If
            Dim CaminhoGeralDoWav As String = String.Empty
            Dim DiretorioDeControle As DirectoryInfo = Nothing
            Dim Contador As Long = 0
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' Each day is carried as its number of days since the start date. It is turned into a
            ' date to build the yyyy_MM_dd folder name under the audio path.
            For DiaCorrente As Integer = 0 To (_Tela.DataDeFim.Value.Date - _Tela.DataDeInicio.Value.Date).Days
                ' The loop bound is inclusive. Equal start and end dates give 0 To 0, which is one
                ' folder, and an end three days after the start gives four folders. The .Date
                ' calls drop the time of day, so it does not change the count.
                CaminhoGeralDoWav = Path.Combine(_Tela.ConfiguracaoDeGravacao.CaminhoArquivoDeAudio, _Tela.DataDeInicio.Value.Date.AddDays(DiaCorrente).ToString("yyyy_MM_dd"))
                DiretorioDeControle = New DirectoryInfo(CaminhoGeralDoWav)
                ' Days without a folder are skipped. Only .wav files directly inside each folder
                ' are examined.
                If DiretorioDeControle.Exists Then
                    For Each Arquivo As FileInfo In DiretorioDeControle.GetFiles("*.wav")
                        UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                        ' A WAV is deleted only when its MP3 exists; unconverted recordings are
                        ' kept. Contador counts deletions, not files examined.
                        If UtilArquivoWavLansaro.ArquivoJaFoiConvertidoParaMp3(Arquivo.FullName) Then
                            Arquivo.Delete()
                            Contador += 1
                        End If
                    Next
                End If
            Next
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.ExibaMsgSucesso(String.Format("Arquivos excluido com sucesso, quantidade: {0}", Contador))
        Catch ex As Exception
            ' Files deleted before the error stay deleted, and their count is not reported.
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString)
        End Try
    End Sub

#Region "Métodos Privados"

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
        ' When the start is later than the end, both date fields are cleared.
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
