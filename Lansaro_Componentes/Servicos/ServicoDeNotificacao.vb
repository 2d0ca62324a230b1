Namespace Servicos

    ''' <summary>
    ''' Notificações aos responsáveis pelo produto, gravadas na tabela notificacao.
    ''' </summary>
    Public Class ServicoDeNotificacao

        ''' <summary>
        ''' Channel 0 is written because this notice concerns the whole hardware, not one line.
        ''' </summary>
        Public Sub NotifiquePercaConexaoHardware(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal SerialHardware As String)
            GraveNotificacao(Produto, 0, SerialHardware, "Perca de conexão com o hardware " & SerialHardware)
        End Sub

        Public Sub NotifiqueLinhaDesconectada(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal Canal As Integer, ByVal SerialHardware As String)
            ' With channel 3 the text reads "Linha desconectada no canal 3 do hardware " followed
            ' by the serial.
            GraveNotificacao(Produto, Canal, SerialHardware, "Linha desconectada no canal " & Canal & " do hardware " & SerialHardware)
        End Sub

        ''' <summary>
        ''' All notices go through this single insert, stamped with Now from the local clock, and
        ''' each call opens and closes its own connection.
        ''' </summary>
        Private Sub GraveNotificacao(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal Canal As Integer, ByVal SerialHardware As String, ByVal Mensagem As String)
            Using Conexao As New ConexaoGenerica("")
                Conexao.ExecuteSql("INSERT INTO notificacao (produto, numero_canal, serial_hardware, mensagem, data) VALUES (@p0, @p1, @p2, @p3, @p4)",
                                   CInt(Produto), Canal, SerialHardware, Mensagem, Now)
            End Using
        End Sub

    End Class

End Namespace
