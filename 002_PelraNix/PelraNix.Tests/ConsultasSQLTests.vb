Imports Lansaro_Componentes.Servicos

Public Class ConsultasSQLTests

    <Fact>
    Public Sub ConsultaMostraColunasELinhasDoBancoPadrao()
        ' Opens the query screen from its menu item and runs a two-row UNION ALL. Clique must
        ' return no messages.
        Dim Sql As frmConsultasSQL = AbraPeloMenu(Of frmConsultasSQL)("ConsultasSQLToolStripMenuItem")
        Escreva(Sql, "txtSql", "SELECT 1 AS um, 'a' AS letra UNION ALL SELECT 2, 'b'")
        Assert.Empty(Clique(Sql, "Button1"))
        Dim Grade As DataGridView = CType(Campo(Sql, "grdSQL"), DataGridView)
        ' Grid columns take the aliases as names. Cells are read row by row, so "1", "a", "2", "b"
        ' means the rows keep the query's order.
        Assert.Equal({"um", "letra"}, Grade.Columns.Cast(Of DataGridViewColumn)().Select(Function(C) C.Name).ToArray())
        Assert.Equal({"1", "a", "2", "b"}, Linhas(Grade).SelectMany(Function(L) L.Cells.Cast(Of DataGridViewCell)().Select(Function(C) CStr(C.Value))).ToArray())
    End Sub

    <Fact>
    Public Sub ConsultaErradaMostraAMensagemDoBancoERegistraNoLog()
        Dim Sql As frmConsultasSQL = AbraPeloMenu(Of frmConsultasSQL)("ConsultasSQLToolStripMenuItem")
        Escreva(Sql, "txtSql", "SELECT * FROM tabela_que_nao_existe")
        Dim Mensagens As List(Of String) = Clique(Sql, "Button1")
        ' A failing query must show a message naming the missing table and write the SQL text to
        ' today's log of the undefined product.
        Assert.Contains(Mensagens, Function(M) M.Contains("tabela_que_nao_existe"))
        Dim Log As String = Path.Combine(Lansaro_Componentes.Utilidades.UtilLogSistema.ObtenhaDiretorioDeLogs(ProdutosLansaro.Indefinido), Now.ToString("yyyyMMdd") & ".log")
        Assert.Contains("SELECT * FROM tabela_que_nao_existe", File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub TesteDeConexaoDasConfiguracoes()
        ' Both configured connection strings must connect. The third check must fail to connect,
        ' which relies on the MySQL string containing exactly the password pair being replaced.
        Assert.True(ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoDeBancoDeDados.MySql)))
        Assert.True(ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoDeBancoDeDados.SqlServer)))
        Assert.False(ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoDeBancoDeDados.MySql).Replace("Password=lansaro", "Password=errada")))
    End Sub

End Class
