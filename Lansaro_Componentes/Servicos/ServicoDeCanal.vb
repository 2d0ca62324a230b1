Namespace Servicos

    ''' <summary>
    ''' Canais de gravação (tabela canal), cada um ativo ou inativo.
    ''' </summary>
    Public Class ServicoDeCanal

        Public Function ObtenhaTodosOsCanais() As List(Of ObjetosDeNegocio.Canal)
            Dim Canais As New List(Of ObjetosDeNegocio.Canal)
            Using Conexao As New ConexaoGenerica("")
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT numero_canal, codigo_usuario, descricao, esta_ativo, observacao FROM canal")
                While Cursor.TemRegistro()
                    Canais.Add(New ObjetosDeNegocio.Canal(Cursor.ObtenhaInteiro("numero_canal"), Cursor.ObtenhaInteiro("codigo_usuario"), Cursor.ObtenhaString("descricao"), Cursor.ObtenhaBooleano("esta_ativo"), Cursor.ObtenhaString("observacao")))
                End While
            End Using
            Return Canais
        End Function

        ''' <summary>
        ''' Grava o canal, substituindo o de mesmo número. CodigoDoUsuario é quem faz o cadastro e
        ''' não é guardado; o canal guarda o seu próprio CodigoDoUsuario.
        ''' </summary>
        Public Sub CadastreCanal(ByVal CodigoDoUsuario As Integer, ByVal Canal As ObjetosDeNegocio.Canal)
            Using Conexao As New ConexaoGenerica("")
                Conexao.ExecuteSql("REPLACE INTO canal (numero_canal, codigo_usuario, descricao, esta_ativo, observacao) VALUES (@p0, @p1, @p2, @p3, @p4)", Canal.NumeroDoCanal, Canal.CodigoDoUsuario, Canal.DescricaoDoCanal, Canal.EstaAtivo, Canal.Observacao)
            End Using
        End Sub

    End Class

End Namespace
