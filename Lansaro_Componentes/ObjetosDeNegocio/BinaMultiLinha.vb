Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Um dígito de bina recebido num canal: sua posição, o dígito e quando chegou.
    ''' </summary>
    Public Class BinaMultiLinha

        Public Sub New(ByVal Posicao As String, ByVal Digito As Byte, ByVal DataDaBina As Date)
            Me.Posicao = Posicao
            Me.Digito = Digito
            Me.DataDaBina = DataDaBina
        End Sub

        Public Property Posicao As String
        Public Property Digito As Byte
        Public Property DataDaBina As Date

    End Class

End Namespace
