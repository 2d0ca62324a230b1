Namespace Servicos

    Public Class ServicoDeContato

        Public Function ObtenhaNovoCodigoDeContato() As Integer
            Throw New NotImplementedException()
        End Function

        Public Function ObtenhaListaDeContatos() As List(Of ObjetosDeNegocio.Contato)
            Throw New NotImplementedException()
        End Function

        Public Sub CadastreContato(ByVal CodigoDoUsuario As Integer, ByVal Contato As ObjetosDeNegocio.Contato)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
