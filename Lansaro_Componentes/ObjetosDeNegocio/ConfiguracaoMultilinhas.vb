Namespace ObjetosDeNegocio

    Public Class ConfiguracaoMultilinhas

        ''' <summary>
        ''' Keeps only the UDP port number, stored without any range check.
        ''' </summary>
        Public Sub New(ByVal PortaUDP As Integer)
            Me.PortaUDP = PortaUDP
        End Sub

        Public Property PortaUDP As Integer

    End Class

End Namespace
