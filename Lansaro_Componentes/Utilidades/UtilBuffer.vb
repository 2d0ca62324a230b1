Namespace Utilidades

    Public Class UtilBuffer

        Public Shared Function ObtenhaSerialBufferDeStop(ByVal Buffer() As Byte) As String
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaSerialBufferTensaoBaixa(ByVal Buffer() As Byte) As String
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
