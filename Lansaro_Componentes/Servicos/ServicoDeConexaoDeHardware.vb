Namespace Servicos

    Public Class ServicoDeConexaoDeHardware

        ''' <summary>
        ''' Grava (ou substitui) o estado da conexão da placa com aquele serial, com a data e hora.
        ''' </summary>
        Public Sub GraveConexaoHardware(ByVal Hardware As ObjetosDeNegocio.ConexaoDeHardware)
            Using Conexao As New ConexaoGenerica("")
                Conexao.ExecuteSql("REPLACE INTO conexao_hardware (serial_hardware, esta_conectado, data) VALUES (@p0, @p1, @p2)",
                                   Hardware.SerialHardware, Hardware.EstaConectado, Now)
            End Using
        End Sub

    End Class

End Namespace
