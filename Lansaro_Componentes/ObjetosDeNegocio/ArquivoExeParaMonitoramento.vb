Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Holds only the executable's file name given to the constructor; the property can still be
    ''' changed afterwards.
    ''' </summary>
    Public Class ArquivoExeParaMonitoramento

        Public Sub New(ByVal NomeDoArquivo As String)
            Me.NomeDoArquivo = NomeDoArquivo
        End Sub

        Public Property NomeDoArquivo As String

    End Class

End Namespace
