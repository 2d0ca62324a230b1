Namespace Servicos

    ''' <summary>
    ''' Executáveis da gravação que o gerenciador de serviços monitora (tabela
    ''' arquivo_exe_monitoramento).
    ''' </summary>
    Public Class ServicoDeGerenciadorDeServicos

        ''' <summary>
        ''' Returns one object per row of arquivo_exe_monitoramento, reading only nome_arquivo.
        ''' </summary>
        Public Function ObtenhaArquivosExeParaMonitoramento() As List(Of ObjetosDeNegocio.ArquivoExeParaMonitoramento)
            Dim Arquivos As New List(Of ObjetosDeNegocio.ArquivoExeParaMonitoramento)
            Using Conexao As New ConexaoGenerica("")
                ' There is no filter or ordering, so rows come in the database's order and
                ' duplicate names stay.
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT nome_arquivo FROM arquivo_exe_monitoramento")
                While Cursor.TemRegistro()
                    Arquivos.Add(New ObjetosDeNegocio.ArquivoExeParaMonitoramento(Cursor.ObtenhaString("nome_arquivo")))
                End While
            End Using
            ' An empty table gives an empty list, never Nothing.
            Return Arquivos
        End Function

    End Class

End Namespace
