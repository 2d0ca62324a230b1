Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Servicos

    ''' <summary>
    ''' Writes calls to ligacao_mes, marks their MP3 conversion in ligacao_mes and ligacao_total,
    ''' and keeps the calls in progress per product and channel in ligacao_em_andamento.
    ''' </summary>
    Public Class ServicoDeLigacao

        ''' <summary>
        ''' As colunas de ligacao_mes e ligacao_total que uma ligação preenche (todas menos o código).
        ''' </summary>
        Friend Const COLUNAS_DA_LIGACAO As String = "codigo_usuario, numero_bina, numero_canal, tipo_ligacao, ramal, observacao, serial_hardware, software_gerador, " &
                                                    "data_inicio, data_fim, codigo_ocorrencia, converteu_mp3, nome_arquivo, duracao, usuario_logado"

        ''' <summary>
        ''' Grava a ligação na tabela do mês (ligacao_mes) do banco da string de conexão (vazia: o
        ''' banco padrão).
        ''' </summary>
        Public Sub CadastreLigacao(ByVal CodigoDoUsuario As Integer, ByVal Ligacao As Ligacao, ByVal StringDeConexao As String)
            ' The connection string is passed through, unlike the other methods here, which always
            ' use the default database.
            Using Conexao As New ConexaoGenerica(StringDeConexao)
                ' COLUNAS_DA_LIGACAO is also used by the migration's INSERT ... SELECT, so adding
                ' a column means changing the constant and this value list in the same order.
                ' Start and end each combine the day of the Data field with the time of the Hora
                ' field: a day at 00:00 plus a Hora of 14:05:30 gives that day at 14:05:30. Enums
                ' are sent as integers.
                Conexao.ExecuteSql("INSERT INTO ligacao_mes (" & COLUNAS_DA_LIGACAO & ") " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                                   CodigoDoUsuario, Ligacao.NumeroDaBina, Ligacao.NumeroDoCanal, CInt(Ligacao.TipoLigacao), Ligacao.Ramal, Ligacao.Observacao,
                                   Ligacao.SerialDoHardware, CInt(Ligacao.SoftwareGerador), Ligacao.DataDeInicioLigacao.Date.Add(Ligacao.HoraInicioLigacao.TimeOfDay),
                                   Ligacao.DataDeFimDaLigacao.Date.Add(Ligacao.HoraDeFimDaLigacao.TimeOfDay), Ligacao.CodigoOcorrenciaDuranteGravacao,
                                   Ligacao.ConverteuMp3, Ligacao.NomeDoArquivo, Ligacao.DuracaoEmSegundos, Ligacao.UsuarioLogado)
            End Using
        End Sub

        ''' <summary>
        ''' Marca como convertida para MP3 a ligação gravada com o mesmo NomeDoArquivo.
        ''' </summary>
        Public Sub AtualizeTabelaDeLigacoesConversorMp3(ByVal Ligacao As Ligacao)
            Using Conexao As New ConexaoGenerica("")
                ' Both tables are updated because the migration may already have moved the row
                ' from ligacao_mes to ligacao_total. Every row with that file name is marked, and
                ' a name that matches nothing changes nothing.
                Conexao.ExecuteSql("UPDATE ligacao_mes SET converteu_mp3 = 1 WHERE nome_arquivo = @p0", Ligacao.NomeDoArquivo)
                Conexao.ExecuteSql("UPDATE ligacao_total SET converteu_mp3 = 1 WHERE nome_arquivo = @p0", Ligacao.NomeDoArquivo)
            End Using
        End Sub

        Public Function ObtenhaListaDeLigacoesEmAndamento() As List(Of LigacaoEmAndamento)
            Dim Lista As New List(Of LigacaoEmAndamento)
            Using Conexao As New ConexaoGenerica("")
                ' Rows come ordered by product, then by channel; dates and hours are read as text,
                ' as they were stored.
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM ligacao_em_andamento ORDER BY produto, numero_canal")
                Do While Cursor.TemRegistro()
                    Lista.Add(New LigacaoEmAndamento(Cursor.ObtenhaInteiro("numero_canal"), Cursor.ObtenhaString("data_inicio"), Cursor.ObtenhaString("data_fim"),
                                                     Cursor.ObtenhaString("hora_inicio"), Cursor.ObtenhaString("hora_fim"), CType(Cursor.ObtenhaInteiro("produto"), Enumeradores.ProdutosLansaro),
                                                     Cursor.ObtenhaString("bina"), Cursor.ObtenhaString("nome_arquivo")))
                Loop
            End Using
            Return Lista
        End Function

        ''' <summary>
        ''' Grava (ou substitui) a ligação em curso do canal daquele produto.
        ''' </summary>
        Public Sub RegistreLigacaoEmAndamento(ByVal LigacaoEmAndamento As LigacaoEmAndamento)
            Using Conexao As New ConexaoGenerica("")
                ' REPLACE INTO deletes any row that clashes on a unique key and inserts the new
                ' one, so repeated calls for the same call overwrite it instead of failing.
                Conexao.ExecuteSql("REPLACE INTO ligacao_em_andamento (produto, numero_canal, data_inicio, data_fim, hora_inicio, hora_fim, bina, nome_arquivo) " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7)",
                                   CInt(LigacaoEmAndamento.Produto), LigacaoEmAndamento.NumeroDoCanal, LigacaoEmAndamento.DataInicioLigacao, LigacaoEmAndamento.DataFimLigacao,
                                   LigacaoEmAndamento.HoraInicioLigacao, LigacaoEmAndamento.HoraFimLigacao, LigacaoEmAndamento.Bina, LigacaoEmAndamento.NomeDoArquivo)
            End Using
        End Sub

    End Class

End Namespace
