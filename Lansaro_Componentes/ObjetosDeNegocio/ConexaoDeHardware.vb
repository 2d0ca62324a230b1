Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Pairs a hardware serial with its connection flag; both stay writable after construction.
    ''' </summary>
    Public Class ConexaoDeHardware

        Public Sub New(ByVal SerialHardware As String, ByVal EstaConectado As Boolean)
            Me.SerialHardware = SerialHardware
            Me.EstaConectado = EstaConectado
        End Sub

        Public Property SerialHardware As String
        Public Property EstaConectado As Boolean

    End Class

End Namespace
