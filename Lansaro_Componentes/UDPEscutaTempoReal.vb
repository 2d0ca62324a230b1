Imports System.Net.Sockets

''' <summary>
''' Envia por UDP o áudio PCM de um canal a quem pediu a escuta em tempo real.
''' </summary>
Public Class UDPEscutaTempoReal

    Private ReadOnly _Udp As New UdpClient()

    Public Sub EnvieBufferPCM(ByVal IP As String, ByVal Porta As Integer, ByVal Buffer() As Byte, ByVal Quantidade As Integer)
        _Udp.Send(Buffer, Quantidade, IP, Porta)
    End Sub

End Class
