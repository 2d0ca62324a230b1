Namespace ObjetosDeNegocio

    Public Class UsuarioDoCanal

        ''' <summary>
        ''' Stores the values as given, with no validation. Unlike Contato, which holds a List(Of
        ''' Telefone), this class keeps a single phone string.
        ''' </summary>
        Public Sub New(ByVal CodigoDoUsuario As Integer, ByVal CanalDoUsuario As Integer, ByVal NomeDoUsuario As String, ByVal Ramal As String, ByVal Email As String, ByVal Telefone As String, ByVal Celular As String, ByVal Departamento As String, ByVal Cargo As String, ByVal Login As String, ByVal Observacao As String)
            Me.CodigoDoUsuario = CodigoDoUsuario
            ' A channel number, the same kind of value as NumeroDoCanal elsewhere.
            Me.CanalDoUsuario = CanalDoUsuario
            Me.NomeDoUsuario = NomeDoUsuario
            Me.Ramal = Ramal
            Me.Email = Email
            Me.Telefone = Telefone
            Me.Celular = Celular
            Me.Departamento = Departamento
            Me.Cargo = Cargo
            Me.Login = Login
            Me.Observacao = Observacao
        End Sub

        Public Property CodigoDoUsuario As Integer
        Public Property CanalDoUsuario As Integer
        Public Property NomeDoUsuario As String
        ''' <summary>
        ''' A string, so leading zeros are kept.
        ''' </summary>
        Public Property Ramal As String
        Public Property Email As String
        Public Property Telefone As String
        Public Property Celular As String
        Public Property Departamento As String
        Public Property Cargo As String
        ''' <summary>
        ''' A plain string; nothing here checks it for uniqueness.
        ''' </summary>
        Public Property Login As String
        Public Property Observacao As String

    End Class

End Namespace
