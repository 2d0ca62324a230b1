Imports Lansaro_Componentes.BancoDeDados

Namespace Servicos

    ''' <summary>
    ''' Passa as ligações da tabela do mês (ligacao_mes) para a tabela total (ligacao_total).
    ''' </summary>
    Public Class ServicoDeMigracaoDeLigacao

        ''' <summary>
        ''' Move para ligacao_total as linhas que estão em ligacao_mes (até o maior código presente no
        ''' início, assim as gravadas durante a passagem ficam para a próxima), no banco da string de
        ''' conexão (vazia: o banco padrão). Em ligacao_total as linhas recebem novos códigos.
        ''' </summary>
        Public Sub EnvieDaTabelaMesParaTabelaTotalPreencheBanco(ByVal StringDeConexao As String)
            Using Conexao As New ConexaoGenerica(True, StringDeConexao, "", "")
                Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT MAX(codigo) AS codigo FROM ligacao_mes")
                Cursor.TemRegistro()
                Dim UltimoCodigo As Integer = Cursor.ObtenhaInteiro("codigo")
                Conexao.ExecuteSql("INSERT INTO ligacao_total (" & ServicoDeLigacao.COLUNAS_DA_LIGACAO & ") SELECT " & ServicoDeLigacao.COLUNAS_DA_LIGACAO & " FROM ligacao_mes WHERE codigo <= @p0", UltimoCodigo)
                Conexao.ExecuteSql("DELETE FROM ligacao_mes WHERE codigo <= @p0", UltimoCodigo)
            End Using
        End Sub

    End Class

End Namespace
