Namespace ObjetosDeNegocio

    Public Class Contato

        ''' <summary>
        ''' Stores every argument as given, with no validation. The Telefone argument is a reference
        ''' type, so the same list object is kept; later changes to the caller's list show through
        ''' this contact.
        ''' </summary>
        Public Sub New(ByVal CodigoDoContato As Integer, ByVal NomeDoContato As String, ByVal Empresa As String, ByVal Telefone As List(Of Telefone),
                       ByVal EnderecoDoUsuario As String, ByVal Bairro As String, ByVal Cidade As String, ByVal Estado As String, ByVal Cep As String,
                       ByVal Complemento As String, ByVal EmailDoUsuario As String, ByVal Site As String, ByVal Cargo As String,
                       ByVal CodigoDoGrupo As Integer, ByVal Observacao As String)
            Me.CodigoDoContato = CodigoDoContato
            Me.NomeDoContato = NomeDoContato
            Me.Empresa = Empresa
            Me.Telefone = Telefone
            Me.EnderecoDoUsuario = EnderecoDoUsuario
            Me.Bairro = Bairro
            Me.Cidade = Cidade
            Me.Estado = Estado
            Me.Cep = Cep
            Me.Complemento = Complemento
            Me.EmailDoUsuario = EmailDoUsuario
            Me.Site = Site
            Me.Cargo = Cargo
            Me.CodigoDoGrupo = CodigoDoGrupo
            Me.Observacao = Observacao
        End Sub

        Public Property CodigoDoContato As Integer
        Public Property NomeDoContato As String
        Public Property Empresa As String
        ''' <summary>
        ''' Several phone entries per contact. ServicoDePesquisaDeLigacao builds its Ligacao objects
        ''' with a new, empty List(Of Contato), so contacts read by that path carry no phones from
        ''' there.
        ''' </summary>
        Public Property Telefone As List(Of Telefone)
        Public Property EnderecoDoUsuario As String
        Public Property Bairro As String
        Public Property Cidade As String
        Public Property Estado As String
        ''' <summary>
        ''' Kept as a string, so leading zeros and punctuation survive.
        ''' </summary>
        Public Property Cep As String
        Public Property Complemento As String
        Public Property EmailDoUsuario As String
        Public Property Site As String
        Public Property Cargo As String
        ''' <summary>
        ''' An integer code for the contact's group; this class does not check it against any group
        ''' list.
        ''' </summary>
        Public Property CodigoDoGrupo As Integer
        Public Property Observacao As String

    End Class

End Namespace
