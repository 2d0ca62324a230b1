Namespace Servicos

    ''' <summary>
    ''' Usuários dos canais de gravação (tabela usuario_canal).
    ''' </summary>
    Public Class ServicoDeUsuarioDeCanal

        ''' <summary>
        ''' Returns every channel user, one object per row.
        ''' </summary>
        Public Function ObtenhaTodosUsuariosDeCanal() As List(Of ObjetosDeNegocio.UsuarioDoCanal)
            Dim Usuarios As New List(Of ObjetosDeNegocio.UsuarioDoCanal)
            Using Conexao As New ConexaoGenerica("")
                ' There is no ORDER BY, so the order is whatever the database returns.
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM usuario_canal")
                While Cursor.TemRegistro()
                    ' Columns are read by name, so the order of the SELECT * columns does not
                    ' matter, but each constructor argument must keep its position.
                    Usuarios.Add(New ObjetosDeNegocio.UsuarioDoCanal(Cursor.ObtenhaInteiro("codigo"), Cursor.ObtenhaInteiro("numero_canal"), Cursor.ObtenhaString("nome"), Cursor.ObtenhaString("ramal"), Cursor.ObtenhaString("email"), Cursor.ObtenhaString("telefone"), Cursor.ObtenhaString("celular"), Cursor.ObtenhaString("departamento"), Cursor.ObtenhaString("cargo"), Cursor.ObtenhaString("login"), Cursor.ObtenhaString("observacao")))
                End While
            End Using
            Return Usuarios
        End Function

    End Class

End Namespace
