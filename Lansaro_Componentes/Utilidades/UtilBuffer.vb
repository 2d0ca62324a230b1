Namespace Utilidades

    ''' <summary>
    ''' Leitura dos pacotes da placa multilinhas: byte 0 o tipo, byte 1 o canal menos um; nos pacotes
    ''' de stop (11), presença (12) e tensão baixa (14) o serial da placa vem em ASCII nos bytes 2 a 20,
    ''' completado com zeros; no stop o byte 21 é a ocorrência.
    ''' </summary>
    Public Class UtilBuffer

        Private Const INICIO_DO_SERIAL As Integer = 2
        Private Const FIM_DO_SERIAL As Integer = 20

        Public Shared Function ObtenhaSerialBufferDeStop(ByVal Buffer() As Byte) As String
            Return ObtenhaSerial(Buffer)
        End Function

        Public Shared Function ObtenhaSerialBufferTensaoBaixa(ByVal Buffer() As Byte) As String
            Return ObtenhaSerial(Buffer)
        End Function

        ''' <summary>
        ''' Os bytes 2 a 20 (ou até o fim do pacote) até o primeiro zero, em ASCII.
        ''' </summary>
        Friend Shared Function ObtenhaSerial(ByVal Buffer() As Byte) As String
            Dim Fim As Integer = Math.Min(FIM_DO_SERIAL, Buffer.Length - 1)
            Dim Tamanho As Integer = 0
            Do While INICIO_DO_SERIAL + Tamanho <= Fim AndAlso Buffer(INICIO_DO_SERIAL + Tamanho) <> 0
                Tamanho += 1
            Loop
            Return Text.Encoding.ASCII.GetString(Buffer, INICIO_DO_SERIAL, Tamanho)
        End Function

    End Class

End Namespace
