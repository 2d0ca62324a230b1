Imports Lansaro_Componentes.BancoDeDados
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

''' <summary>
''' Pesquisa as ligações gravadas (tabela do mês e tabela total).
''' </summary>
Public Class ServicoDePesquisaDeLigacao

    ''' <summary>
    ''' As ligações que começaram entre DataInicio e DataFim (dias inteiros), em ordem de início;
    ''' ExibirRegistrosComAudio deixa só as que têm arquivo, RealizarFiltroPeloNumeroDeTelefone só
    ''' as que têm NumeroDeFone na bina, SomenteDoUsuario só as do usuário. StringDeConexao vazia: o
    ''' banco padrão.
    ''' </summary>
    Public Function ObtenhaListaLigacoes(ByVal CodigoDoUsuario As Integer, ByVal Dados As DadosPesquisaDeLigacao, ByVal SomenteDoUsuario As Boolean, ByVal StringDeConexao As String) As List(Of Ligacao)
        Dim Filtro As String = " WHERE data_inicio >= @p0 AND data_inicio < @p1" &
            If(Dados.ExibirRegistrosComAudio, " AND nome_arquivo <> ''", "") &
            If(Dados.RealizarFiltroPeloNumeroDeTelefone, " AND numero_bina LIKE CONCAT('%', @p2, '%')", "") &
            If(SomenteDoUsuario, " AND codigo_usuario = @p3", "")
        Dim Lista As New List(Of Ligacao)
        Using Conexao As New ConexaoGenerica(StringDeConexao)
            Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM ligacao_mes" & Filtro & " UNION ALL SELECT * FROM ligacao_total" & Filtro & " ORDER BY data_inicio",
                                                               Dados.DataInicio.Date, Dados.DataFim.Date.AddDays(1), Dados.NumeroDeFone, CodigoDoUsuario)
            Do While Cursor.TemRegistro()
                Dim Inicio As Date = Cursor.ObtenhaData("data_inicio")
                Dim Fim As Date = Cursor.ObtenhaData("data_fim")
                Lista.Add(New Ligacao(Cursor.ObtenhaString("codigo"), Cursor.ObtenhaString("numero_bina"), Cursor.ObtenhaInteiro("numero_canal"),
                                      CType(Cursor.ObtenhaInteiro("tipo_ligacao"), TipoDeLigacao), Cursor.ObtenhaString("ramal"), New List(Of Contato),
                                      Cursor.ObtenhaString("observacao"), Cursor.ObtenhaString("serial_hardware"), CType(Cursor.ObtenhaInteiro("software_gerador"), ProdutosLansaro),
                                      Inicio, Fim, Inicio, Fim, Cursor.ObtenhaInteiro("codigo_ocorrencia"), True, Cursor.ObtenhaBooleano("converteu_mp3"),
                                      Cursor.ObtenhaString("nome_arquivo"), Cursor.ObtenhaInteiro("duracao"), "", Cursor.ObtenhaString("usuario_logado")))
            Loop
        End Using
        Return Lista
    End Function

End Class
