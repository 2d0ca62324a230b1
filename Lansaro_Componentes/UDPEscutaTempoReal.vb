Public Class UDPEscutaTempoReal

    Public Sub EnvieBufferPCM(ByVal IP As String, ByVal Porta As Integer, ByVal Buffer() As Byte, ByVal Quantidade As Integer)
        Throw New NotImplementedException()
    End Sub

End Class
