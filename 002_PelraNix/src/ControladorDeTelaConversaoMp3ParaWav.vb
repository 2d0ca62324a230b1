' Converts a user-selected MP3 file into a WAV file written beside it, using NAudio.
' ConvertaDeMp3ParaWav first calls ConversaoOk, which rejects empty, missing, non-mp3 or
' already-converted paths with a warning. It then decodes the file and writes the WAV while
' stepping a shared progress bar, and shows any error on the screen.
Imports NAudio.Wave
Imports System.IO
Imports Lansaro_Componentes


Public Class ControladorDeTelaConversaoMp3ParaWav
    Private _Tela As frmConverteMp3ToWav

    Public Sub New(Tela As frmConverteMp3ToWav)
        _Tela = Tela
    End Sub

    Public Sub ConvertaDeMp3ParaWav()
        Try
            If ConversaoOk() = False Then Exit Sub
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()

            ' The target path replaces the literal, case-sensitive ".mp3" text, so C:\a\song.mp3
            ' becomes C:\a\song.wav.
            Dim Arquivo As String = _Tela.ArquivoParaConversao.Replace(".mp3", ".wav")

            Using Leitor As New Mp3FileReader(_Tela.ArquivoParaConversao)
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()

                ' CreateWaveFile reads the decoded audio stream from the reader until it ends and
                ' writes it out with a WAV header.
                WaveFileWriter.CreateWaveFile(Arquivo, Leitor)
            End Using
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            _Tela.LimpaTela()
            _Tela.ExibaMsgAdvertencia("Arquivo Convertido com sucesso: " + Arquivo)
        Catch ex As Exception
            ' Finalized here too, so a failed conversion does not leave the progress bar running.
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            _Tela.ExibaMsgAdvertencia(ex.ToString())
        End Try

    End Sub

    Private Function ConversaoOk() As Boolean
        If String.IsNullOrEmpty(_Tela.ArquivoParaConversao) Then
            _Tela.ExibaMsgAdvertencia("O arquivo para conversão deve ser informado.")
            Return False

        End If

        Try
            ' FileInfo throws on a malformed path; the catch then rejects it with the same warning.
            Dim FI As FileInfo = New FileInfo(_Tela.ArquivoParaConversao)

            If (Not FI.Exists) Then
                _Tela.ExibaMsgAdvertencia("O arquivo para conversão informado não é válido.")
                _Tela.LimpaTela()
                Return False
            End If

        Catch ex As Exception
            _Tela.ExibaMsgAdvertencia("O arquivo para conversão informado não é válido.")
            Return False
        End Try

        ' This is a case-sensitive substring test anywhere in the path, not an extension check, so
        ' a file named mp3notes.txt passes.
        If Not _Tela.ArquivoParaConversao.Contains("mp3") Then
            _Tela.ExibaMsgAdvertencia("O arquivo para conversão informado não é válido.")
            _Tela.LimpaTela()
            Return False
        End If

        ' Rejects the file when the helper reports that a WAV already exists for this MP3.
        If Utilidades.UtilArquivoWavLansaro.ExisteArquivoWavDoArquivoMp3(_Tela.ArquivoParaConversao) Then
            _Tela.ExibaMsgAdvertencia("Já existe um arquivo .Wav relativo ao arquivo selecionado.")
            _Tela.LimpaTela()
            Return False
        End If

        Return True
    End Function


End Class
