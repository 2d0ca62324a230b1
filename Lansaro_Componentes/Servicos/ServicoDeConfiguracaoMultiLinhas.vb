Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Servicos

    ''' <summary>
    ''' Reads the multiline recorder's UDP port from the single settings row with codigo 1.
    ''' </summary>
    Public Class ServicoDeConfiguracaoMultiLinhas

        ''' <summary>
        ''' Nothing quando o gravador multilinhas ainda não foi configurado.
        ''' </summary>
        Public Function ObtenhaConfiguracoesMultilinhas() As ConfiguracaoMultilinhas
            Using Conexao As New ConexaoGenerica("")
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql("SELECT porta_udp FROM configuracao_multilinhas WHERE codigo = 1")
                ' No row means the recorder was never configured; the Using block still closes the
                ' connection on this early Return.
                If Not Cursor.TemRegistro() Then Return Nothing
                Return New ConfiguracaoMultilinhas(Cursor.ObtenhaInteiro("porta_udp"))
            End Using
        End Function

    End Class

End Namespace
