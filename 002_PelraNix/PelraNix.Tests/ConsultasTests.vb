Imports System.Globalization
Imports Lansaro_Componentes.Utilidades

''' <summary>
''' As telas de consulta: logs, gravações com ocorrências, gravações deletadas e alarmes E1 (dados de
''' 2018, canais 901-950, seriais "T3-...").
''' </summary>
Public Class ConsultasTests

    ''' <summary>
    ''' This caller ID goes into the inserted rows, the file names and the caller ID filter.
    ''' </summary>
    Private Const Bina As String = "1833330001"

    ''' <summary>
    ''' Os valores das células de cada linha da grade, datas como dd/MM/yyyy HH:mm:ss.
    ''' </summary>
    Private Shared Function Textos(ByVal Janela As Form, ByVal Grade As String) As List(Of String)
        ' Joins each row's cells with "|", so a row reads as one string and column n is
        ' Split("|"c)(n).
        Return Linhas(CType(Campo(Janela, Grade), DataGridView)).Select(Function(L) String.Join("|", L.Cells.Cast(Of DataGridViewCell)().Select(
            Function(C) If(TypeOf C.Value Is Date, CDate(C.Value).ToString("dd/MM/yyyy HH:mm:ss"), Convert.ToString(C.Value))))).ToList()
    End Function

    Private Shared Function Consulte(ByVal Janela As Form, ByVal Botao As String, ByVal Inicio As String, ByVal Fim As String) As String
        Escreva(Janela, "mskDtInicio", Inicio)
        Escreva(Janela, "mskDataFim", Fim)
        ' Messages are joined with " / ", so "" means the screen showed none.
        Return String.Join(" / ", Clique(Janela, Botao))
    End Function

    <Fact>
    Public Sub LogsDoProdutoEscolhidoEntreAsDatas()
        ' A GUID keeps the marker unique, so log lines from earlier runs cannot match.
        Dim Marca As String = "Teste de consulta " & Guid.NewGuid().ToString()
        UtilLogSistema.GereLog(Marca, ProdutosLansaro.GravadorMultiLinhas)
        UtilLogSistema.GereLog(Marca & " E1", ProdutosLansaro.Gravador_E1)
        Dim Hoje As String = Today.ToString("dd/MM/yyyy")
        Dim Logs As frmConsultaLog = AbraPeloMenu(Of frmConsultaLog)("MenuVerificaLogs")
        Assert.Equal("", Consulte(Logs, "btoOk", Hoje, Hoje))
        Dim Achados As List(Of String) = Textos(Logs, "grdlog").Where(Function(L) L.Contains(Marca)).ToList()
        ' Only the multi-line product's line may appear; the E1 line with the same marker must be
        ' left out.
        Assert.Single(Achados)
        ' The row must read today's date, a time, then the marker, as separate cells.
        Assert.Matches("^" & Hoje & "\|\d\d:\d\d:\d\d\|" & Marca & "$", Achados(0))
    End Sub

    ''' <summary>
    ''' As ligações deste teste, também as que uma migração levou para ligacao_total.
    ''' </summary>
    Private Shared Sub ApagueLigacoes()
        ExecuteNoBanco("DELETE FROM ligacao_mes WHERE serial_hardware LIKE 'T3-%'")
        ' Rows a migration moved to ligacao_total are deleted too.
        ExecuteNoBanco("DELETE FROM ligacao_total WHERE serial_hardware LIKE 'T3-%'")
    End Sub

    ''' <summary>
    ''' Ligações do produto com os códigos 0 a 7; com todos os tipos marcados vêm os códigos que a tela
    ''' conhece, e cada tipo sozinho traz só o seu código.
    ''' </summary>
    <Theory>
    <InlineData("GravadorMultilinhasToolStripMenuItem", 2, "Gravador Multilinhas|Perca de Conexão com o Gravador.", "chkPercaConexaoGravador=2,chkFechamentoSoftwareGravacao=4,chkDesconexaoLinhaTelefonica=5,chkErroSistema=6,chkEstouroTempoMaximo=7")>
    <InlineData("GravadorLinerToolStripMenuItem", 5, "Gravador Liner|Fechamento do Software de Gravação.", "chkFechamentoSoftwareGravacao=2,chkEncerramentoSoftwareGravacaoExcessao=3,chkPerdaConexaoRede=4,chkPerdaConexaoCentral=5,chkInterrupcaoRecebimentoPacotes=6,chkEstouroTempoMaximo=7")>
    <InlineData("GravadorMonolinhaToolStripMenuItem", 1, "Gravador Monolinha USB|Perca de Conexão com o Gravador.", "chkPercaConexaoGravador=1,chkEstouroTempoMaximo=4,chkFechamentoSoftwareGravacao=6")>
    Public Sub GravacoesComOcorrenciasDosTiposMarcados(ByVal Menu As String, ByVal Produto As Integer, ByVal ProdutoEOcorrencia As String, ByVal Tipos As String)
        ' Parses "checkbox=code" pairs. A repeated checkbox name would make ToDictionary throw.
        Dim Caixas As Dictionary(Of String, Integer) = Tipos.Split(","c).ToDictionary(Function(T) T.Split("="c)(0), Function(T) CInt(T.Split("="c)(1)))
        ApagueLigacoes()
        For Codigo As Integer = 0 To 7
            ' Inserts eight calls with codes 0 to 7 on channel 940 + code, with serial T3-code and
            ' seconds equal to the code. For example, code 3 with product 2 gives channel 943 at
            ' 10:11:03 and file 2018_03_05/20180305_101103_943_2_T3-3_1833330001.wav.
            ExecuteNoBanco("INSERT INTO ligacao_mes (numero_bina, numero_canal, tipo_ligacao, serial_hardware, software_gerador, data_inicio, data_fim, codigo_ocorrencia, nome_arquivo) " &
                           "VALUES (@p0, @p1, 1, @p2, @p3, @p4, @p4, @p5, @p6)", Bina, 940 + Codigo, "T3-" & Codigo, Produto, New Date(2018, 3, 5, 10, 11, Codigo), Codigo,
                           String.Format("2018_03_05/20180305_10110{0}_94{0}_{1}_T3-{0}_{2}.wav", Codigo, Produto, Bina))
        Next
        Try
            Dim Tela As Form = AbraPeloMenu(Of Form)(Menu)
            For Each Caixa As String In Caixas.Keys
                Marque(Tela, Caixa, True)
            Next
            Assert.Equal("", Consulte(Tela, "btoOk", "01/03/2018", "31/03/2018"))
            Dim Grade As List(Of String) = Textos(Tela, "GrdAudio")
            ' With every box checked, only the listed codes come back, in ascending order. For the
            ' multi-line row that is 942, 944, 945, 946, 947; codes 0, 1 and 3 are left out.
            Assert.Equal(Caixas.Values.OrderBy(Function(C) C).Select(Function(C) (940 + C).ToString()), Grade.Select(Function(L) L.Split("|"c)(0)))
            Dim Primeira() As String = Grade(0).Split("|"c)
            Dim Codigo1 As Integer = Caixas.Values.Min()
            ' The first row must show channel, start, end, caller ID, serial, product text,
            ' occurrence text and file name, in that order.
            Assert.Equal({(940 + Codigo1).ToString(), "05/03/2018 10:11:0" & Codigo1, "05/03/2018 10:11:0" & Codigo1, Bina, "T3-" & Codigo1,
                          ProdutoEOcorrencia.Split("|"c)(0), ProdutoEOcorrencia.Split("|"c)(1),
                          String.Format("2018_03_05/20180305_10110{0}_94{0}_{1}_T3-{0}_{2}.wav", Codigo1, Produto, Bina)}, Primeira)
            ' Each box checked alone must bring back exactly its own code's channel.
            For Each Sozinha As String In Caixas.Keys
                For Each Caixa As String In Caixas.Keys
                    Marque(Tela, Caixa, Caixa = Sozinha)
                Next
                Assert.Equal("", Consulte(Tela, "btoOk", "01/03/2018", "31/03/2018"))
                Assert.Equal({(940 + Caixas(Sozinha)).ToString()}, Textos(Tela, "GrdAudio").Select(Function(L) L.Split("|"c)(0)))
            Next
        Finally
            ' Cleanup runs even when an assertion fails, so the screens never see rows left from a
            ' failed run.
            ApagueLigacoes()
        End Try
    End Sub

    ''' <summary>
    ''' Do banco e das linhas de log do Gerenciador com "Usuário" ("...: Usuário, arquivo: descrição"),
    ''' juntadas pelo nome do arquivo e filtradas pela bina do nome; linhas fora desse formato ficam de fora.
    ''' </summary>
    <Fact>
    Public Sub GravacoesDeletadasDoBancoEDoLog()
        ' Five file names differ only in the index. Index 3 has another caller ID, index 4 adds a
        ' folder prefix, and index 5 lacks the "Usuário, " part.
        Dim Arquivo As String = "2018_03_05/20180305_10111{0}_90{0}_2_T3-{0}_{1}.wav"
        ExecuteNoBanco("INSERT INTO ligacao_deletada (nome_arquivo, numero_bina, data_deletado, descricao_ocorrencia, usuario_logado) VALUES (@p0, @p1, @p2, 'Excluída', 'suporte')",
                       String.Format(Arquivo, 1, Bina), Bina, New Date(2018, 3, 6, 8, 30, 0))
        Try
            UtilLogSistema.GereLog("Gravação deletada: Usuário, " & String.Format(Arquivo, 1, Bina) & ": Excluída", ProdutosLansaro.Gerenciador)
            UtilLogSistema.GereLog("Gravação deletada: Usuário, " & String.Format(Arquivo, 2, Bina) & ": Excluída", ProdutosLansaro.Gerenciador)
            UtilLogSistema.GereLog("Gravação deletada: Usuário, " & String.Format(Arquivo, 3, "1833339999") & ": Excluída", ProdutosLansaro.Gerenciador)
            UtilLogSistema.GereLog("Gravação deletada: Usuário, C:\Gravacoes\" & String.Format(Arquivo, 4, Bina) & ": Excluída", ProdutosLansaro.Gerenciador)
            UtilLogSistema.GereLog("Gravação deletada: " & String.Format(Arquivo, 5, Bina) & ": Excluída", ProdutosLansaro.Gerenciador)
            Dim Deletadas As frmArquivosDeletados = AbraPeloMenu(Of frmArquivosDeletados)("MenuArquivosDeletados")
            Marque(Deletadas, "chkVerificaBanco", True)
            Marque(Deletadas, "chkVerificaLog", True)
            Escreva(Deletadas, "txtBina", Bina)
            ' The range ends today so the log lines just written fall inside it.
            Assert.Equal("", Consulte(Deletadas, "btoOk", "01/01/2018", Today.ToString("dd/MM/yyyy")))
            Dim Grade As List(Of String) = Textos(Deletadas, "grdArquivosDeletados")
            ' Two rows are expected. File 1 appears once although it is in both the database and
            ' the log, and files 3, 4 and 5 are left out.
            Assert.Equal(2, Grade.Count)
            ' The database row gives the user and the stored date and time.
            Assert.Equal(Bina & "|suporte|06/03/2018|08:30:00|" & String.Format(Arquivo, 1, Bina), Grade(0))
            ' The log-only row has an empty user and today's date. Dots in the file name are
            ' escaped for the regex.
            Assert.Matches("^" & Bina & "\|\|" & Today.ToString("dd/MM/yyyy") & "\|\d\d:\d\d:\d\d\|" & String.Format(Arquivo, 2, Bina).Replace(".", "\.") & "$", Grade(1))
        Finally
            ' The backslash escapes MySQL's "_" wildcard, so only names containing "_T3-" are
            ' deleted.
            ExecuteNoBanco("DELETE FROM ligacao_deletada WHERE nome_arquivo LIKE '%\_T3-%'")
        End Try
    End Sub

    ''' <summary>
    ''' "Todos" marca todos os tipos; Erro Geral traz os códigos 255 e 999; a bina filtra.
    ''' </summary>
    <Fact>
    Public Sub AlarmesE1DosTiposMarcados()
        ' Eleven alarm codes, each stored with its index as seconds. The first one gets another
        ' caller ID, so the filter must drop it.
        Dim Codigos() As Integer = {1, 2, 4, 8, 16, 64, 128, 256, 255, 999, 3}
        For I As Integer = 0 To Codigos.Length - 1
            ExecuteNoBanco("INSERT INTO alarme_e1 (codigo_alarme, status_alarme, data_alarme, numero_bina, arquivo_em_gravacao) VALUES (@p0, 'Ativo', @p1, @p2, @p3)",
                           Codigos(I), New Date(2018, 3, 5, 10, 0, I), If(I = 0, "1833339999", Bina), "2018_03_05/20180305_095900_950_3_T3-E1_" & Bina & ".wav")
        Next
        Try
            Dim Alarmes As frmAlarmesE1 = AbraPeloMenu(Of frmAlarmesE1)("MenuOcorrenciasE1")
            Marque(Alarmes, "chkTodos", True)
            Escreva(Alarmes, "txtBina", Bina)
            Assert.Equal("", Consulte(Alarmes, "btoObter", "01/03/2018", "31/03/2018"))
            Dim Grade As List(Of String) = Textos(Alarmes, "grdAlarmes")
            Assert.Equal({"2", "4", "8", "16", "64", "128", "256", "255", "999"}, Grade.Select(Function(L) L.Split("|"c)(0)))
            ' A row reads code, status, date, time, description and file.
            Assert.Equal("2|Ativo|05/03/2018|10:00:01|Alarme remoto|2018_03_05/20180305_095900_950_3_T3-E1_" & Bina & ".wav", Grade(0))
            Marque(Alarmes, "chkTodos", False)
            Marque(Alarmes, "chkErroGeral", True)
            Assert.Equal("", Consulte(Alarmes, "btoObter", "01/03/2018", "31/03/2018"))
            ' Column 4 holds the description: both 255 and 999 must read as the general error.
            Assert.Equal({"255|Erro geral", "999|Erro geral"}, Textos(Alarmes, "grdAlarmes").Select(Function(L) String.Join("|", L.Split("|"c)(0), L.Split("|"c)(4))))
        Finally
            ExecuteNoBanco("DELETE FROM alarme_e1 WHERE arquivo_em_gravacao LIKE '%\_T3-E1\_%'")
        End Try
    End Sub

    ''' <summary>
    ''' Em cada tela: nenhum tipo marcado, data de início faltando, data de fim inválida, início depois
    ''' do fim (a tela E1 não confere a ordem e nada acha) e nada encontrado.
    ''' </summary>
    <Theory>
    <InlineData("MenuVerificaLogs", "btoOk", "")>
    <InlineData("GravadorMultilinhasToolStripMenuItem", "btoOk", "chkPercaConexaoGravador")>
    <InlineData("GravadorLinerToolStripMenuItem", "btoOk", "chkPerdaConexaoRede")>
    <InlineData("GravadorMonolinhaToolStripMenuItem", "btoOk", "chkPercaConexaoGravador")>
    <InlineData("MenuArquivosDeletados", "btoOk", "chkVerificaBanco")>
    <InlineData("MenuOcorrenciasE1", "btoObter", "chkTodos")>
    Public Sub ErrosDasDatasEDosTipos(ByVal Menu As String, ByVal Botao As String, ByVal Tipo As String)
        Dim Tela As Form = AbraPeloMenu(Of Form)(Menu)
        If Tipo <> "" Then
            Marque(Tela, Tipo, False)
            ' With no type checked, the screen must refuse before checking dates. The box is
            ' checked again so the date checks can run.
            Assert.Contains("Pelo menos um", Consulte(Tela, Botao, "01/01/2018", "02/01/2018"))
            Marque(Tela, Tipo, True)
        End If
        Assert.Contains("A data de inicio não foi informada ou é inválida.", Consulte(Tela, Botao, "", "02/01/2018"))
        ' 31/02/2018 is not a real date, so the end date counts as invalid.
        Assert.Contains("A data de fim não foi informada ou é inválida.", Consulte(Tela, Botao, "01/01/2018", "31/02/2018"))
        ' Start after end: the E1 screen runs the query anyway and finds nothing.
        Assert.Contains(If(Menu = "MenuOcorrenciasE1", "Nenhum registro", "A data de Inicio deve ser menor que a data de fim."), Consulte(Tela, Botao, "02/01/2018", "01/01/2018"))
        ' A valid range must return "Nothing found", which relies on no test data in early January
        ' 2018.
        Assert.Contains("Nenhum registro", Consulte(Tela, Botao, "01/01/2018", "02/01/2018"))
    End Sub

End Class
