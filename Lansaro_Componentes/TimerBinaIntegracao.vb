Imports System.Threading

''' <summary>
''' Espera os dígitos de bina de uma ligação pararem de chegar (TEMPO_DE_ESPERA ms sem um novo) e
''' então envia a bina ao parceiro de integração.
''' </summary>
Public Class TimerBinaIntegracao

    Private Const TEMPO_DE_ESPERA As Integer = 1000

    Private ReadOnly _Ligacao As ObjetosDeNegocio.Ligacao
    Private ReadOnly _Servico As ServicoDeIntegracao
    Private ReadOnly _Timer As Timer

    Public Sub New(ByVal Ligacao As ObjetosDeNegocio.Ligacao, ByVal Servico As ServicoDeIntegracao)
        _Ligacao = Ligacao
        _Servico = Servico
        _Timer = New Timer(AddressOf EnvieBina, Nothing, TEMPO_DE_ESPERA, Timeout.Infinite)
    End Sub

    Public Sub ReinicieTimer()
        _Timer.Change(TEMPO_DE_ESPERA, Timeout.Infinite)
    End Sub

    Public ReadOnly Property Ligacao As ObjetosDeNegocio.Ligacao
        Get
            Return _Ligacao
        End Get
    End Property

    Private Sub EnvieBina(ByVal Estado As Object)
        _Servico.EnvieMsgBinaRecebida(_Ligacao.NumeroDoCanal, _Ligacao.NumeroDaBina)
    End Sub

End Class
