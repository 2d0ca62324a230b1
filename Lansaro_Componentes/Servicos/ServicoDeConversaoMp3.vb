Namespace Servicos

    Public Class ServicoDeConversaoMp3

        Public Shared Sub ExecuteConversaoMp3(ByVal ArquivoWav As String)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
