Public Class TimerBinaIntegracao

    Public Sub New(ByVal Ligacao As ObjetosDeNegocio.Ligacao, ByVal Servico As ServicoDeIntegracao)
        Throw New NotImplementedException()
    End Sub

    Public Sub ReinicieTimer()
        Throw New NotImplementedException()
    End Sub

    Public ReadOnly Property Ligacao As ObjetosDeNegocio.Ligacao
        Get
            Throw New NotImplementedException()
        End Get
    End Property

End Class
