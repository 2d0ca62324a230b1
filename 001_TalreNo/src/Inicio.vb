Imports System.Threading

''' <summary>
''' Início do serviço de gravação multilinhas: grava até receber Ctrl+C (SIGINT) ou até a entrada
''' padrão ser fechada, e registra a finalização ao sair.
''' </summary>
Module Inicio

    Sub Main()
        Dim Parada As New ManualResetEvent(False)
        AddHandler Console.CancelKeyPress, Sub(Origem, Evento)
                                               Evento.Cancel = True
                                               Parada.Set()
                                           End Sub
        Dim Leitura As New Thread(Sub()
                                      Console.In.ReadToEnd()
                                      Parada.Set()
                                  End Sub)
        Leitura.IsBackground = True
        Leitura.Start()

        Dim Gerente As New GerenteDeGravacao
        Gerente.InicieGravacaoMultiLinhas()
        Parada.WaitOne()
        Gerente.GereOcorrenciaFinalizacaoSoftwareGravacao()
    End Sub

End Module
