Namespace Servicos

    Public Class ServicoDeConexaoDeHardware

        Public Sub GraveConexaoHardware(ByVal Hardware As ObjetosDeNegocio.ConexaoDeHardware)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
