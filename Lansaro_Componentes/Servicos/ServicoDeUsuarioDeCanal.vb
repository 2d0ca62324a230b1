Namespace Servicos

    Public Class ServicoDeUsuarioDeCanal

        Public Function ObtenhaTodosUsuariosDeCanal() As List(Of ObjetosDeNegocio.UsuarioDoCanal)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
