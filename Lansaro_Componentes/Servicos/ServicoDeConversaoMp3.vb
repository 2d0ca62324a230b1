Namespace Servicos

    Public Class ServicoDeConversaoMp3

        ''' <summary>
        ''' Converte o .wav com o Lame.exe da pasta do programa (UtilDiretorio.ObtenhaConversorMp3Lame),
        ''' gerando o .mp3 de mesmo nome ao lado dele, e espera o conversor terminar.
        ''' </summary>
        Public Shared Sub ExecuteConversaoMp3(ByVal ArquivoWav As String)
            Dim Inicio As New ProcessStartInfo(Utilidades.UtilDiretorio.ObtenhaConversorMp3Lame(),
                                               String.Format("--quiet ""{0}"" ""{1}""", ArquivoWav, Path.ChangeExtension(ArquivoWav, ".mp3")))
            Inicio.UseShellExecute = False
            Inicio.CreateNoWindow = True
            Using Conversor As Process = Process.Start(Inicio)
                Conversor.WaitForExit()
            End Using
        End Sub

    End Class

End Namespace
