Namespace ObjetosDeNegocio

    Public Class Canal

        ''' <summary>
        ''' NumeroDoCanal and CodigoDoUsuario are both Integer, so swapping them compiles without
        ''' error. The values are stored as given, without checks.
        ''' </summary>
        Public Sub New(ByVal NumeroDoCanal As Integer, ByVal CodigoDoUsuario As Integer, ByVal DescricaoDoCanal As String, ByVal EstaAtivo As Boolean, ByVal Observacao As String)
            Me.NumeroDoCanal = NumeroDoCanal
            Me.CodigoDoUsuario = CodigoDoUsuario
            Me.DescricaoDoCanal = DescricaoDoCanal
            Me.EstaAtivo = EstaAtivo
            Me.Observacao = Observacao
        End Sub

        Public Property NumeroDoCanal As Integer
        Public Property CodigoDoUsuario As Integer
        Public Property DescricaoDoCanal As String
        Public Property EstaAtivo As Boolean
        Public Property Observacao As String

    End Class

End Namespace
