Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Uma linha do log do sistema: Data dd/MM/yyyy, Hora HH:mm:ss e a mensagem.
    ''' </summary>
    Public Class LogDeSistema

        Public Sub New(ByVal Data As String, ByVal Hora As String, ByVal Msg As String)
            Me.Data = Data
            Me.Hora = Hora
            Me.Msg = Msg
        End Sub

        Public Property Data As String
        Public Property Hora As String
        Public Property Msg As String

    End Class

End Namespace
