Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Servicos

    ''' <summary>
    ''' Configurações de gravação, gravadas pelo configurador no banco padrão.
    ''' </summary>
    Public Class ServicoDeConfiguracaoGeral

        ''' <summary>
        ''' Nothing quando as configurações de gravação ainda não foram feitas.
        ''' </summary>
        Public Function ObtenhaConfiguracaoDeGravacao() As ConfiguracaoGravacao
            ' Each method opens its own connection with an empty string (the default database),
            ' and the Using block closes it even when a Return leaves from inside.
            Using Conexao As New ConexaoGenerica("")
                ' Only the row with codigo 1 is read, so any other row in the table is ignored.
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM configuracao_gravacao WHERE codigo = 1")
                If Not Cursor.TemRegistro() Then Return Nothing
                ' formato_gravacao is cast to the enum without a range check, so an integer the
                ' enum does not name passes through unchanged.
                Return New ConfiguracaoGravacao(Cursor.ObtenhaString("caminho_arquivo_audio"), CType(Cursor.ObtenhaInteiro("formato_gravacao"), FormatoArquivoGravacao),
                                                Cursor.ObtenhaBooleano("grava_24h"), Cursor.ObtenhaInteiro("duracao_minima"), Cursor.ObtenhaInteiro("duracao_maxima"))
            End Using
        End Function

        ''' <summary>
        ''' Returns the channel labels for one language, sorted by channel number; a language with
        ''' no rows gives an empty list, not Nothing.
        ''' </summary>
        Public Function ObtenhaConfiguracaoCanalGravacao(ByVal Idioma As IdiomasLansaro) As List(Of ConfiguracaoCanalGravacao)
            Dim Lista As New List(Of ConfiguracaoCanalGravacao)
            Using Conexao As New ConexaoGenerica("")
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT numero_canal, descricao FROM configuracao_canal_gravacao WHERE idioma = @p0 ORDER BY numero_canal", CInt(Idioma))
                ' TemRegistro moves to the next row and tells whether there was one, so the loop
                ' reads each row once.
                Do While Cursor.TemRegistro()
                    Lista.Add(New ConfiguracaoCanalGravacao(Cursor.ObtenhaInteiro("numero_canal"), Cursor.ObtenhaString("descricao")))
                Loop
            End Using
            Return Lista
        End Function

    End Class

End Namespace
