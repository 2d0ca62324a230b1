Imports Lansaro_Componentes.BancoDeDados
Imports Lansaro_Componentes.Enumeradores

Namespace Servicos

    ''' <summary>
    ''' As ocorrências dos gravadores, na tabela ocorrencia do banco padrão.
    ''' </summary>
    Public Class ServicoDeOcorrencia

        ''' <summary>
        ''' As ocorrências do produto (1 Monolinha USB, 2 Multilinhas, 5 Liner) do dia DataInicio ao
        ''' dia DataFim inteiro, em ordem de data.
        ''' </summary>
        Public Function ObtenhaOcorrencias(ByVal CodigoDoProduto As Integer, ByVal DataInicio As Date, ByVal DataFim As Date) As List(Of ObjetosDeNegocio.Ocorrencia)
            ' Same-day bounds work: DataInicio and DataFim on one day give a one-day window, and a
            ' DataInicio later than DataFim gives an empty list.
            Dim Lista As New List(Of ObjetosDeNegocio.Ocorrencia)
            Using Conexao As New ConexaoGenerica("")
                ' The time of DataInicio is dropped and the upper bound is midnight after DataFim,
                ' so both days are whole. Sorting by codigo after the date keeps a fixed order
                ' among occurrences of the same day.
                Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT codigo_ocorrencia, produto, serial_hardware, data_ocorrencia, hora_ocorrencia, numero_canal FROM ocorrencia " &
                                                                   "WHERE produto = @p0 AND data_ocorrencia >= @p1 AND data_ocorrencia < @p2 ORDER BY data_ocorrencia, codigo",
                                                                   CodigoDoProduto, DataInicio.Date, DataFim.Date.AddDays(1))
                While Cursor.TemRegistro()
                    ' The date and the hour are read from separate columns and passed separately.
                    Lista.Add(New ObjetosDeNegocio.Ocorrencia(Cursor.ObtenhaInteiro("codigo_ocorrencia"), CType(Cursor.ObtenhaInteiro("produto"), ProdutosLansaro), Cursor.ObtenhaString("serial_hardware"),
                                                              Cursor.ObtenhaData("data_ocorrencia"), Cursor.ObtenhaData("hora_ocorrencia"), Cursor.ObtenhaInteiro("numero_canal")))
                End While
            End Using
            Return Lista
        End Function

        ''' <summary>
        ''' The enum Produto is stored as its integer, matching the CodigoDoProduto filter used by
        ''' ObtenhaOcorrencias.
        ''' </summary>
        Public Sub RegistreOcorrencia(ByVal Ocorrencia As ObjetosDeNegocio.Ocorrencia)
            Using Conexao As New ConexaoGenerica("")
                ' The values bind positionally to @p0 to @p5 in the column order listed.
                Conexao.ExecuteSql("INSERT INTO ocorrencia (codigo_ocorrencia, produto, serial_hardware, data_ocorrencia, hora_ocorrencia, numero_canal) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                                   Ocorrencia.CodigoOcorrencia, CInt(Ocorrencia.Produto), Ocorrencia.SerialHardware, Ocorrencia.DataInicioOcorrencia, Ocorrencia.HoraOcorrencia, Ocorrencia.NumeroDoCanal)
            End Using
        End Sub

    End Class

End Namespace
