Namespace Servicos

    ''' <summary>
    ''' Produtos do configurador (tabela produto_lansaro), instalados ou não.
    ''' </summary>
    Public Class ServicoDeProdutoLansaro

        ''' <summary>
        ''' Returns every product, installed or not, as one object per row ordered by product code.
        ''' </summary>
        Public Function ObtenhaTodosProdutosLansaro() As List(Of ObjetosDeNegocio.ProdutoLansaro)
            Dim Produtos As New List(Of ObjetosDeNegocio.ProdutoLansaro)
            Using Conexao As New ConexaoGenerica("")
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT produto, descricao, esta_instalado FROM produto_lansaro ORDER BY produto")
                ' The While loop relies on TemRegistro to advance and stop, so an empty table
                ' gives an empty list.
                While Cursor.TemRegistro()
                    Produtos.Add(New ObjetosDeNegocio.ProdutoLansaro(Cursor.ObtenhaInteiro("produto"), Cursor.ObtenhaString("descricao"), Cursor.ObtenhaBooleano("esta_instalado")))
                End While
            End Using
            Return Produtos
        End Function

    End Class

End Namespace
