Imports System.Reflection
Imports Lansaro_Componentes
Imports Lansaro_Componentes.Servicos

''' <summary>
''' Migrador Banco de Dados (gravações) e Migrador Tabela de contatos. Dados do teste: ligações de
''' 2016 nos canais 701 a 750, serial T6-, contatos com nome "T6 ...", pastas temporárias.
''' </summary>
Public Class MigracoesTests
    Implements IDisposable

    ''' <summary>
    ''' Every folder made by NovaPasta is kept here so that Dispose can delete it recursively once
    ''' the test ends.
    ''' </summary>
    Private ReadOnly _Pastas As New List(Of String)
    ''' <summary>
    ''' The leading space lets the clause be appended straight after a table name. Every query and
    ''' delete here goes through it, so the tests only see and remove 2016 rows on channels 701 to
    ''' 750.
    ''' </summary>
    Private Const MinhasLigacoes As String = " WHERE YEAR(data_inicio) = 2016 AND numero_canal BETWEEN 701 AND 750"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this clears rows left by an earlier run before
    ''' the test starts, and Dispose clears them again afterwards.
    ''' </summary>
    Public Sub New()
        Limpe()
    End Sub

    <Fact>
    Public Sub MigraGravacoesAntigasUmaVezSoParaMySqlESqlServer()
        ' The same scenario runs once per destination database, with fresh folders each round so
        ' files from the first round cannot satisfy the second.
        For Each Tipo As Integer In {TipoDeBancoDeDados.MySql, TipoDeBancoDeDados.SqlServer}
            Dim Origem As String = NovaPasta(), Destino As String = NovaPasta()
            Dim Dia As String = Directory.CreateDirectory(Path.Combine(Origem, "2016_01_05")).FullName
            ' Each file's content is its own name, so the copies in the destination can be matched
            ' to their sources by content. leiame.txt is not a recording and must be left out.
            For Each Nome As String In {"20160105143012_701_1133334444.wav", "20160105150000_702.mp3", "20160105150000_702.wav", "leiame.txt"}
                File.WriteAllText(Path.Combine(Dia, Nome), Nome)
            Next
            ' ToolStripMenuItem2 opens the recordings migrator, as mapped in InicioTests.
            Dim Tela As frmMigradorBancoDeDadosLansaro = AbraPeloMenu(Of frmMigradorBancoDeDadosLansaro)("ToolStripMenuItem2")
            Escreva(Tela, "txtDiretorioDestino", Destino)
            Escreva(Tela, "txtDiretorioOrigem", Origem)
            ' Only one database option is chosen per round, and it matches the database queried
            ' below.
            Marque(Tela, If(Tipo = TipoDeBancoDeDados.MySql, "rdMySql", "RdSqlServer"), True)
            ' Running twice checks that a second migration over the same folder adds nothing. For
            ' example, 20160105143012_701_1133334444.wav is stored as
            ' 20160105_143012_701_2__1133334444.wav: the date and time are split by an underscore,
            ' then come the channel, a 2, an empty field and the number. The 702 files have no
            ' number, so their names end in "__".
            For Vez As Integer = 1 To 2
                ' Clique returns the messages the screen showed, joined here into one string for
                ' the search.
                Assert.Contains("Processo de Migração finalizado com Sucesso.", String.Join("", Clique(Tela, "btoMigrar")))
                ' Cada arquivo (o .mp3 e o .wav do par também) é cadastrado com o nome atual e o
                ' código 150, já na tabela total; a segunda vez não acrescenta nada.
                Assert.Equal({"2016_01_05/20160105_143012_701_2__1133334444.wav 150", "2016_01_05/20160105_150000_702_2__.mp3 150", "2016_01_05/20160105_150000_702_2__.wav 150"},
                             Consulte(Tipo, "SELECT CONCAT(nome_arquivo, ' ', codigo_ocorrencia) FROM ligacao_total" & MinhasLigacoes & " ORDER BY nome_arquivo"))
                ' Asserted in both rounds, so neither run writes to ligacao_mes.
                Assert.Empty(Consulte(Tipo, "SELECT nome_arquivo FROM ligacao_mes" & MinhasLigacoes))
            Next
            ' The day folder is recreated under the destination, so no file may sit at its root.
            Assert.Empty(Directory.GetFiles(Destino))
            ' Sorting by path and reading the contents shows that the three recordings were copied
            ' with their data intact, and nothing else was.
            Assert.Equal({"20160105143012_701_1133334444.wav", "20160105150000_702.mp3", "20160105150000_702.wav"},
                         Directory.GetFiles(Path.Combine(Destino, "2016_01_05")).OrderBy(Function(F) F).Select(Function(F) File.ReadAllText(F)).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub MigraGravacoesComONomeAtualUmaVezSo()
        Dim Origem As String = NovaPasta(), Destino As String = NovaPasta()
        Dim Dia As String = Directory.CreateDirectory(Path.Combine(Origem, "2016_02_03")).FullName
        ' This name already follows the current layout, with serial T6-A in its own field. The row
        ' expected below takes its serial_hardware from that part of the name.
        File.WriteAllText(Path.Combine(Dia, "20160203_090000_703_2_T6-A_1144445555.wav"), "")
        ' outro_nome.wav does not follow the layout and the .rec is not a finished recording. As
        ' the final assertion shows, neither one is registered or copied.
        File.WriteAllText(Path.Combine(Dia, "outro_nome.wav"), "")
        File.WriteAllText(Path.Combine(Dia, "20160203_091500_704_2_T6-A_.rec"), "")
        Dim Tela As frmMigradorBancoDeDadosLansaro = AbraPeloMenu(Of frmMigradorBancoDeDadosLansaro)("ToolStripMenuItem2")
        ' With rdNovo checked, the file name is stored unchanged apart from the day folder prefix,
        ' as the expected row shows.
        Marque(Tela, "rdNovo", True)
        Escreva(Tela, "txtDiretorioDestino", Destino)
        Escreva(Tela, "txtDiretorioOrigem", Origem)
        Marque(Tela, "RdSqlServer", True)
        For Vez As Integer = 1 To 2
            Assert.Contains("Processo de Migração finalizado com Sucesso.", String.Join("", Clique(Tela, "btoMigrar")))
            ' Cadastrada com o código 150, a ligação conta como já cadastrada na segunda vez.
            Assert.Equal({"2016_02_03/20160203_090000_703_2_T6-A_1144445555.wav 150 T6-A"},
                         Consulte(TipoDeBancoDeDados.SqlServer, "SELECT CONCAT(nome_arquivo, ' ', codigo_ocorrencia, ' ', serial_hardware) FROM ligacao_total" & MinhasLigacoes))
        Next
        ' Only the .wav that follows the layout reaches the destination day folder.
        Assert.Equal({"20160203_090000_703_2_T6-A_1144445555.wav"}, Directory.GetFiles(Path.Combine(Destino, "2016_02_03")).Select(Function(F) Path.GetFileName(F)).ToArray())
    End Sub

    <Fact>
    Public Sub MigradorDeGravacoesRecusaCaminhosVaziosIguaisInvalidosESemBancoDeDestino()
        ' Invalida is a path inside Pasta that is never created, so it fails the existence check
        ' on either side.
        Dim Pasta As String = NovaPasta(), Outra As String = NovaPasta(), Invalida As String = Path.Combine(Pasta, "nao_existe")
        Dim Tela As frmMigradorBancoDeDadosLansaro = AbraPeloMenu(Of frmMigradorBancoDeDadosLansaro)("ToolStripMenuItem2")
        ' The destination is written before the origin on each try, so both boxes hold this try's
        ' values when the button is clicked.
        Dim Tente As Func(Of String, String, String) = Function(Origem As String, Destino As String)
                                                           Escreva(Tela, "txtDiretorioDestino", Destino)
                                                           Escreva(Tela, "txtDiretorioOrigem", Origem)
                                                           Return String.Join("", Clique(Tela, "btoMigrar"))
                                                       End Function
        ' The cases follow the order in which the screen checks its rules: both paths filled,
        ' paths different, origin exists, destination exists, and finally a database chosen. Each
        ' input fails only the rule named in its message.
        Assert.Contains("O caminho de origem deve ser informado.", Tente("", Pasta))
        Assert.Contains("O caminho de destino deve ser informado.", Tente(Pasta, ""))
        Assert.Contains("O caminho de origem é o mesmo caminho de destino.", Tente(Pasta, Pasta))
        Assert.Contains("O caminho do banco de origem não foi informado ou é inválido.", Tente(Invalida, Outra))
        Assert.Contains("O caminho do banco de destino não foi informado ou é inválido.", Tente(Pasta, Invalida))
        ' Both folders exist and differ here, so the only rule left to fail is the missing
        ' database choice.
        Assert.Contains("Pelo menos um banco de dados de destino deve ser selecionado.", Tente(Pasta, Outra))
        ' Access (OLE DB) só existe no Windows: o teste de conexão da escolha falha e a desfaz.
        Assert.Contains("O Banco de dados Access ainda não foi configurado para este ambiente", MarqueComMensagens(Tela, "rdAccess"))
        Assert.False(CType(Campo(Tela, "rdAccess"), RadioButton).Checked)
        ' O destino escolhido pelo botão depois da origem abre a escolha do banco; outro destino a desfaz.
        Escreva(Tela, "txtDiretorioDestino", "")
        ' Clearing the destination first makes the CaminhoDeDestino assignment below a destination
        ' chosen after the origin.
        Escreva(Tela, "txtDiretorioOrigem", Outra)
        Tela.CaminhoDeDestino = Pasta
        Assert.True(CType(Campo(Tela, "grpBanco"), GroupBox).Enabled)
        Marque(Tela, "rdMySql", True)
        Tela.CaminhoDeDestino = NovaPasta()
        Assert.False(CType(Campo(Tela, "rdMySql"), RadioButton).Checked)
    End Sub

    <Fact>
    Public Sub MigraContatosNovosComCodigosSeguidosESeusTelefones()
        ' An empty file is enough here: it only has to exist and carry an accepted extension. The
        ' contacts themselves come from the SQL Server contatos table filled below, and they are
        ' checked in MySql.
        Dim Origem As String = Path.Combine(NovaPasta(), "contatos.mdf")
        File.WriteAllText(Origem, "")
        ' Ana has two usable phones plus a NULL one and an empty one; Bia has a single phone and
        ' no email. The expected rows show that NULL and empty phones are not migrated and that
        ' every migrated phone gets type 3.
        Execute(TipoDeBancoDeDados.SqlServer, "INSERT INTO contatos VALUES ('T6 Ana', '1130001111', '11999990000', NULL, '', 'ana@t6.com', 'Rua A, 1', 'cliente'), " &
                "('T6 Bia', NULL, NULL, NULL, '1130002222', NULL, NULL, NULL)")
        ' The code is read before migrating, so the two new contacts must receive this code and
        ' the next one: Ana first, then Bia.
        Dim Codigo As Integer = New ServicoDeContato().ObtenhaNovoCodigoDeContato()
        Dim Tela As frmMigraContato = AbraPeloMenu(Of frmMigraContato)("MigradorTabelaDeContatosToolStripMenuItem")
        Escreva(Tela, "txtOrigem", Origem)
        For Vez As Integer = 1 To 2
            Assert.Contains("Migração efetuada com sucesso..", String.Join("", Clique(Tela, "btoMigrar")))
            ' Na segunda vez os contatos já existem: nada é acrescentado.
            Assert.Equal({Codigo & " T6 Ana ana@t6.com 1130001111/3 11999990000/3", Codigo + 1 & " T6 Bia  1130002222/3"},
                         Consulte(TipoDeBancoDeDados.MySql, "SELECT CONCAT(c.codigo, ' ', c.nome, ' ', c.email, ' ', GROUP_CONCAT(t.numero, '/', t.tipo ORDER BY t.codigo SEPARATOR ' ')) " &
                                  "FROM contato c JOIN telefone t ON t.codigo_contato = c.codigo WHERE c.nome LIKE 'T6 %' GROUP BY c.codigo ORDER BY c.codigo"))
        Next
    End Sub

    <Fact>
    Public Sub MigradorDeContatosRecusaArquivoVazioInexistenteOuQueNaoEhMdbNemMdfEMdbSoNoWindows()
        Dim Pasta As String = NovaPasta()
        File.WriteAllText(Path.Combine(Pasta, "contatos.txt"), "")
        Dim Tela As frmMigraContato = AbraPeloMenu(Of frmMigraContato)("MigradorTabelaDeContatosToolStripMenuItem")
        Dim Tente As Func(Of String, String) = Function(Arquivo As String)
                                                   Escreva(Tela, "txtOrigem", Arquivo)
                                                   Return String.Join("", Clique(Tela, "btoMigrar"))
                                               End Function
        ' Each try hits a different check: an empty path, a missing file, then an existing file
        ' whose extension is neither .mdb nor .mdf.
        Assert.Contains("O arquivo de banco de dados de origem deve ser informado.", Tente(""))
        Assert.Contains("O arquivo de banco de dados de origem informado não é válido.", Tente(Path.Combine(Pasta, "nao_existe.mdf")))
        Assert.Contains("Arquivo de banco de dados informado deve ser access ou Sql Server.", Tente(Path.Combine(Pasta, "contatos.txt")))
        ' Uma origem .mdb (Access, OLE DB) só abre no Windows: a exceção da conexão vira a mensagem.
        File.WriteAllText(Path.Combine(Pasta, "contatos.mdb"), "")
        Assert.Contains("OLE DB (Access) só existe no Windows.", Tente(Path.Combine(Pasta, "contatos.mdb")))
    End Sub

    ''' <summary>
    ''' Rows are cleared before the folders go; Directory.Delete with True removes each folder with
    ''' everything in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Limpe()
        For Each Pasta As String In _Pastas
            Directory.Delete(Pasta, True)
        Next
    End Sub

    Private Function NovaPasta() As String
        ' The "N" format writes the GUID as 32 hex digits without hyphens, so each call gets a new
        ' folder under the system temp path.
        Dim Pasta As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "t6-" & Guid.NewGuid().ToString("N"))).FullName
        _Pastas.Add(Pasta)
        Return Pasta
    End Function

    ''' <summary>
    ''' Apaga, nos dois bancos, só as linhas destes testes.
    ''' </summary>
    Private Sub Limpe()
        ' Both databases are cleaned, since the recordings migration writes to either one and the
        ' contacts migration reads from one and writes to the other.
        For Each Tipo As Integer In {TipoDeBancoDeDados.MySql, TipoDeBancoDeDados.SqlServer}
            Execute(Tipo, "DELETE FROM ligacao_mes" & MinhasLigacoes)
            Execute(Tipo, "DELETE FROM ligacao_total" & MinhasLigacoes)
            ' contatos is the source table the contacts test fills; contato and telefone hold the
            ' migrated result.
            Execute(Tipo, "DELETE FROM contatos WHERE nome LIKE 'T6 %'")
            ' Phones go before their contacts because the subquery finds them through contato
            ' names; deleting from contato first would leave these phones behind.
            Execute(Tipo, "DELETE FROM telefone WHERE codigo_contato IN (SELECT codigo FROM contato WHERE nome LIKE 'T6 %')")
            Execute(Tipo, "DELETE FROM contato WHERE nome LIKE 'T6 %'")
        Next
    End Sub

    Private Sub Execute(ByVal Tipo As Integer, ByVal Sql As String)
        ' A new connection is opened for each statement and disposed by Using once the statement
        ' has run.
        Using Conexao As New ConexaoGenerica(ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(Tipo))
            Conexao.ExecuteSql(Sql)
        End Using
    End Sub

    ''' <summary>
    ''' A primeira coluna de cada linha, como texto.
    ''' </summary>
    Private Function Consulte(ByVal Tipo As Integer, ByVal Sql As String) As String()
        Dim Valores As New List(Of String)
        Using Conexao As New ConexaoGenerica(ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(Tipo))
            Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql(Sql)
            ' The loop runs while TemRegistro reports a row, and the values are copied out before
            ' Using closes the connection.
            Do While Cursor.TemRegistro()
                ' ToString turns every value into text, so numbers and strings compare alike with
                ' the expected arrays.
                Valores.Add(Cursor.Reader.GetValue(0).ToString())
            Loop
        End Using
        Return Valores.ToArray()
    End Function

    ''' <summary>
    ''' Marca o botão de opção com o relógio do Tela fechando as mensagens (a escolha de um banco
    ''' mostra a sua quando a conexão falha).
    ''' </summary>
    Private Function MarqueComMensagens(ByVal Janela As Form, ByVal Nome As String) As String
        ' The timer is a non-public static property of the Tela class, reached by reflection;
        ' GetValue takes Nothing because the property is static.
        Dim Relogio As Timer = CType(GetType(Tela).GetProperty("_Relogio", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Timer)
        ' Emptied first so that only the messages shown by this choice are returned.
        Mensagens.Clear()
        ' Started before the option is checked, so it is already running when the connection test
        ' shows its message.
        Relogio.Start()
        Marque(Janela, Nome, True)
        Application.DoEvents()
        ' Stopped afterwards so it does not keep closing messages in later steps.
        Relogio.Stop()
        Return String.Join("", Mensagens)
    End Function

End Class
