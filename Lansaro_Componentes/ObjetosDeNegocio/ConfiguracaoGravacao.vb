Namespace ObjetosDeNegocio

    Public Class ConfiguracaoGravacao

        ''' <summary>
        ''' Stores every argument exactly as given. Nothing checks that the minimum duration is
        ''' below the maximum, that the durations are positive, or that the audio path exists.
        ''' </summary>
        Public Sub New(ByVal CaminhoArquivoDeAudio As String, ByVal FormatoDeGravacao As Enumeradores.FormatoArquivoGravacao, ByVal Grava24h As Boolean, ByVal TempoDuracaoMinimaGravacao As Integer, ByVal TempoDuracaoMaximaGravacao As Integer)
            Me.CaminhoArquivoDeAudio = CaminhoArquivoDeAudio
            Me.FormatoDeGravacao = FormatoDeGravacao
            Me.Grava24h = Grava24h
            Me.TempoDuracaoMinimaGravacao = TempoDuracaoMinimaGravacao
            Me.TempoDuracaoMaximaGravacao = TempoDuracaoMaximaGravacao
        End Sub

        ''' <summary>
        ''' A path kept as plain text; it is not normalized or validated here.
        ''' </summary>
        Public Property CaminhoArquivoDeAudio As String
        Public Property FormatoDeGravacao As Enumeradores.FormatoArquivoGravacao
        Public Property Grava24h As Boolean
        Public Property TempoDuracaoMinimaGravacao As Integer
        Public Property TempoDuracaoMaximaGravacao As Integer

    End Class

End Namespace
