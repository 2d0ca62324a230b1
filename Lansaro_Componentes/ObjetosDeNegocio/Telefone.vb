Namespace ObjetosDeNegocio

    Public Class Telefone

        ''' <summary>
        ''' Stores the values as given, with no validation.
        ''' </summary>
        Public Sub New(ByVal CodigoDoTelefone As Integer, ByVal CodigoDoUsuario As Integer, ByVal NumeroDoTelefone As String, ByVal TipoDoTelefone As Integer, ByVal Ramal As String)
            Me.CodigoDoTelefone = CodigoDoTelefone
            Me.CodigoDoUsuario = CodigoDoUsuario
            Me.NumeroDoTelefone = NumeroDoTelefone
            Me.TipoDoTelefone = TipoDoTelefone
            Me.Ramal = Ramal
        End Sub

        Public Property CodigoDoTelefone As Integer
        Public Property CodigoDoUsuario As Integer
        ''' <summary>
        ''' Strings keep leading zeros and any formatting characters.
        ''' </summary>
        Public Property NumeroDoTelefone As String
        ''' <summary>
        ''' An integer type code; nothing here limits its range.
        ''' </summary>
        Public Property TipoDoTelefone As Integer
        ''' <summary>
        ''' Kept as a string, like Ligacao.Ramal.
        ''' </summary>
        Public Property Ramal As String

    End Class

End Namespace
