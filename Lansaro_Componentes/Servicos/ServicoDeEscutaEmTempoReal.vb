Namespace Servicos

    Public Class ServicoDeEscutaEmTempoReal

        ''' <summary>
        ''' Os pedidos de escuta em tempo real: o canal e o IP e a porta UDP de quem quer ouvi-lo.
        ''' </summary>
        Public Function ObtenhaSolicitacoesDeEscutaEmTempoReal() As List(Of ObjetosDeNegocio.EscutaTempoReal)
            Dim Lista As New List(Of ObjetosDeNegocio.EscutaTempoReal)
            Using Conexao As New ConexaoGenerica("")
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM escuta_tempo_real")
                Do While Cursor.TemRegistro()
                    Lista.Add(New ObjetosDeNegocio.EscutaTempoReal(Cursor.ObtenhaInteiro("numero_canal"), Cursor.ObtenhaString("ip_solicitante"), Cursor.ObtenhaInteiro("porta")))
                Loop
            End Using
            Return Lista
        End Function

    End Class

End Namespace
