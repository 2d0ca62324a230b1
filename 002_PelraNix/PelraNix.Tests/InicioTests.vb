Public Class InicioTests

    <Fact>
    Public Sub AbreJanelaPrincipalComMenus()
        Dim Janela As MDIParent1 = Principal()
        Assert.Equal("Lansaro - Gerenciador de Suporte", Janela.Text)
        Dim Sql As frmConsultasSQL = AbraPeloMenu(Of frmConsultasSQL)("ConsultasSQLToolStripMenuItem")
        Assert.Same(Janela, Sql.MdiParent)
        Dim Mensagens As List(Of String) = Clique(Sql, "Button1")
        Assert.Contains(Mensagens, Function(M) M.Contains("A consulta SQL deve ser informada."))
    End Sub

End Class
