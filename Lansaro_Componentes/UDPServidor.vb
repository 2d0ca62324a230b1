Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class UDPServidor

    Public Event RecebaBuffer(ByVal Buffer() As Byte, ByVal Qtde As Integer, ByVal EndIp As String)
    Public Event VerifiqueConexaoHardware(ByVal Hardware As ConexaoDeHardware)

    Public Sub InicieUdp(ByVal Porta As Integer, ByVal Grava24h As Boolean)
        Throw New NotImplementedException()
    End Sub

    Public Sub ObtenhaBuffersUDP()
        Throw New NotImplementedException()
    End Sub

    Public Sub FinalizeConexoesUDP()
        Throw New NotImplementedException()
    End Sub

End Class
