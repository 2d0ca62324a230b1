Namespace ObjetosDeNegocio

    Public Class EscutaTempoReal

        ''' <summary>
        ''' Stores channel, requester address and port as given. The IP stays a string and is never
        ''' parsed or checked here.
        ''' </summary>
        Public Sub New(ByVal Canal As Integer, ByVal IPSolicitante As String, ByVal Porta As Integer)
            Me.Canal = Canal
            Me.IPSolicitante = IPSolicitante
            Me.Porta = Porta
        End Sub

        Public Property Canal As Integer
        Public Property IPSolicitante As String
        Public Property Porta As Integer

    End Class

End Namespace
