Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Pairs a channel number with its description; any values are accepted, with no validation.
    ''' </summary>
    Public Class ConfiguracaoCanalGravacao

        Public Sub New(ByVal NumeroDoCanal As Integer, ByVal DescricaoDoCanal As String)
            Me.NumeroDoCanal = NumeroDoCanal
            Me.DescricaoDoCanal = DescricaoDoCanal
        End Sub

        Public Property NumeroDoCanal As Integer
        Public Property DescricaoDoCanal As String

    End Class

End Namespace
