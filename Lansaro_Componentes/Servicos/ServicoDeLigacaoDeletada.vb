Imports Lansaro_Componentes.BancoDeDados

Namespace Servicos

    ''' <summary>
    ''' As gravações deletadas registradas no banco (tabela ligacao_deletada).
    ''' </summary>
    Public Class ServicoDeLigacaoDeletada

        ''' <summary>
        ''' As deletadas entre DataInicio e DataFim (dias inteiros) cuja bina contém Bina, em ordem de
        ''' deleção.
        ''' </summary>
        Public Function ObtenhaListaDeLigacoesDeletadas(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Bina As String) As List(Of ObjetosDeNegocio.LigacaoDeletada)
            ' An empty list is returned when nothing matches.
            Dim Lista As New List(Of ObjetosDeNegocio.LigacaoDeletada)
            Using Conexao As New ConexaoGenerica("")
                ' The range is half-open on whole days: DataInicio loses its time, and DataFim
                ' moves to midnight of the next day, so a DataFim on a given day includes up to
                ' 23:59:59 of it. With an empty Bina the pattern becomes '%%', which matches any
                ' bina.
                Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM ligacao_deletada WHERE data_deletado >= @p0 AND data_deletado < @p1" &
                                                                   " AND numero_bina LIKE CONCAT('%', @p2, '%') ORDER BY data_deletado",
                                                                   DataInicio.Date, DataFim.Date.AddDays(1), Bina)
                Do While Cursor.TemRegistro()
                    ' The deletion moment is read once and passed both as its day alone and as the
                    ' full date-time.
                    Dim Deletado As Date = Cursor.ObtenhaData("data_deletado")
                    Lista.Add(New ObjetosDeNegocio.LigacaoDeletada(Cursor.ObtenhaString("nome_arquivo"), Cursor.ObtenhaString("numero_bina"), Deletado.Date, Deletado,
                                                                   Cursor.ObtenhaString("descricao_ocorrencia")) With {.UsuarioLogado = Cursor.ObtenhaString("usuario_logado")})
                Loop
            End Using
            Return Lista
        End Function

    End Class

End Namespace
