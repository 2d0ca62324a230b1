Imports Lansaro_Componentes.BancoDeDados

''' <summary>
''' Os alarmes da placa E1 registrados no banco (tabela alarme_e1).
''' </summary>
Public Class ServicoDeAlarmeE1

    ''' <summary>
    ''' Os alarmes entre DataInicio e DataFim (dias inteiros) com código em CodigosDeAlarme e bina
    ''' contendo Bina, em ordem de ocorrência.
    ''' </summary>
    Public Function ObtenhaAlarmeE1(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Bina As String, ByVal CodigosDeAlarme As List(Of Integer)) As List(Of AlarmeE1)
        Dim Parametros As New List(Of Object) From {DataInicio.Date, DataFim.Date.AddDays(1), Bina}
        Dim Codigos As New List(Of String)
        For Each Codigo As Integer In CodigosDeAlarme
            Codigos.Add("@p" & Parametros.Count)
            Parametros.Add(Codigo)
        Next
        Dim Lista As New List(Of AlarmeE1)
        Using Conexao As New ConexaoGenerica("")
            Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM alarme_e1 WHERE data_alarme >= @p0 AND data_alarme < @p1 AND numero_bina LIKE CONCAT('%', @p2, '%')" &
                                                               " AND codigo_alarme IN (" & String.Join(", ", Codigos) & ") ORDER BY data_alarme", Parametros.ToArray())
            Do While Cursor.TemRegistro()
                Lista.Add(New AlarmeE1(Cursor.ObtenhaInteiro("codigo_alarme"), Cursor.ObtenhaString("status_alarme"), Cursor.ObtenhaData("data_alarme"), Cursor.ObtenhaString("arquivo_em_gravacao")))
            Loop
        End Using
        Return Lista
    End Function

End Class
