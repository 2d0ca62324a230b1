''' <summary>
''' A window for picking an MP3 file and asking a controller to convert it to WAV. The browse button
''' opens a file dialog that starts in the audio path from the general configuration service and
''' writes the chosen path into the text box. ArquivoParaConversao reads and writes that text box
''' directly. The Convert button passes the work to a controller that is created on first use with
''' this form, and LimpaTela and ExibaMsgAdvertencia are available for it to call.
''' </summary>
Public Class frmConverteMp3ToWav

    Dim _Controlador As ControladorDeTelaConversaoMp3ParaWav = Nothing

    Private Sub btoDiretorio_Click(sender As Object, e As EventArgs) Handles btoDiretorio.Click
        Dim dialogoDeAbertura As OpenFileDialog

        dialogoDeAbertura = New OpenFileDialog()
        ' A new configuration service is created each time the dialog opens, so the starting
        ' folder comes from the setting as it is at that moment.
        dialogoDeAbertura.InitialDirectory = ObtenhaDiretorioAudio()
        dialogoDeAbertura.Filter = "mp3 Files (*.mp3)|*.mp3"

        ' If the dialog is cancelled, the current path stays as it was.
        If dialogoDeAbertura.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ArquivoParaConversao = dialogoDeAbertura.FileName
        End If

    End Sub

    ''' <summary>
    ''' The text box is the only storage, so a path typed by hand counts the same as one picked in
    ''' the dialog.
    ''' </summary>
    Public Property ArquivoParaConversao As String
        Get
            ArquivoParaConversao = txtArquivo.Text
        End Get
        Set(ByVal Value As String)
            txtArquivo.Text = Value
        End Set
    End Property


    Private Function ObtenhaDiretorioAudio() As String
        Dim ServicoDeConfiguracaoGeral As Lansaro_Componentes.Servicos.ServicoDeConfiguracaoGeral

        ServicoDeConfiguracaoGeral = New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoGeral
        ObtenhaDiretorioAudio = ServicoDeConfiguracaoGeral.ObtenhaConfiguracaoDeGravacao.CaminhoArquivoDeAudio
    End Function


    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Public Sub LimpaTela()
        txtArquivo.Clear()
        ' Focus goes back to the emptied box so the next path can be typed straight away.
        txtArquivo.Focus()
    End Sub


    Private Sub btoConverter_Click(sender As Object, e As EventArgs) Handles btoConverter.Click
        ObtenhaControlador.ConvertaDeMp3ParaWav()
    End Sub

    ''' <summary>
    ''' The controller is created once and reused by every later conversion.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaConversaoMp3ParaWav
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaConversaoMp3ParaWav(Me)
        End If
        ObtenhaControlador = _Controlador
    End Function

End Class
