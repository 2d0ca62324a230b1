' Stand-in da placa de gravação multilinhas (um dispositivo que esta máquina não tem): envia por UDP
' à porta do gravador (configuracao_multilinhas, ou a porta dada na linha de comando) os pacotes que
' GerenteDeGravacao.RecebaBuffer, UtilBuffer e UDPServidor leem. Lê comandos da entrada padrão, um
' por linha:
'   placa SERIAL                   anuncia a placa (pacote de presença a cada segundo)
'   perca SERIAL                   para a presença da placa: o gravador a dá por perdida
'   audio CANAL SEGUNDOS           tom de 440 Hz no canal, em tempo real (pacotes de 20 ms)
'   bina CANAL DIGITOS             os dígitos da bina, um pacote por dígito
'   stop CANAL SERIAL [OCORRENCIA] fim da ligação (ocorrência 5: linha desconectada)
'   tensao CANAL SERIAL            tensão baixa na linha do canal
'   espere SEGUNDOS
' Ao fim da entrada a placa para de enviar (e o gravador a dá por perdida).
Imports System.Net.Sockets
Imports System.Threading

Module Placa

    Private ReadOnly _Udp As New UdpClient()
    Private ReadOnly _Seriais As New List(Of String)
    Private _Porta As Integer

    Sub Main(ByVal Argumentos() As String)
        _Porta = If(Argumentos.Length > 0, CInt(Argumentos(0)), New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoMultiLinhas().ObtenhaConfiguracoesMultilinhas().PortaUDP)
        Dim Presenca As New Timer(AddressOf EnviePresenca, Nothing, 0, 1000)
        Dim Linha As String = Console.ReadLine()
        Do While Linha IsNot Nothing
            Dim P() As String = Linha.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            If P.Length > 0 Then Execute(P)
            Linha = Console.ReadLine()
        Loop
        Presenca.Dispose()
    End Sub

    Private Sub Execute(ByVal P() As String)
        Select Case P(0)
            Case "placa"
                SyncLock _Seriais
                    _Seriais.Add(P(1))
                End SyncLock
                EnviePresenca(Nothing)
            Case "perca"
                SyncLock _Seriais
                    _Seriais.Remove(P(1))
                End SyncLock
            Case "audio"
                EnvieAudio(CInt(P(1)), CDbl(P(2)))
            Case "bina"
                For I As Integer = 0 To P(2).Length - 1
                    Envie({10, CByte(CInt(P(1)) - 1), 98, CByte(I + 1), CByte(AscW(P(2)(I)))})
                    Thread.Sleep(50)
                Next
            Case "stop"
                Dim Pacote() As Byte = PacoteComSerial(11, CInt(P(1)), P(2))
                Pacote(21) = If(P.Length > 3, CByte(P(3)), CByte(0))
                Envie(Pacote)
            Case "tensao"
                Envie(PacoteComSerial(14, CInt(P(1)), P(2)))
            Case "espere"
                Thread.Sleep(CInt(CDbl(P(1)) * 1000))
        End Select
    End Sub

    ''' <summary>
    ''' Tipo, canal menos um, serial em ASCII nos bytes 2 a 20 completado com zeros, e o byte 21.
    ''' </summary>
    Private Function PacoteComSerial(ByVal Tipo As Byte, ByVal Canal As Integer, ByVal Serial As String) As Byte()
        Dim Pacote(21) As Byte
        Pacote(0) = Tipo
        Pacote(1) = CByte(Canal - 1)
        Text.Encoding.ASCII.GetBytes(Serial, 0, Math.Min(Serial.Length, 19), Pacote, 2)
        Return Pacote
    End Function

    ''' <summary>
    ''' PCM 8 kHz, 16 bits, mono: 160 amostras (320 bytes) por pacote, depois do tipo 10 e do canal.
    ''' </summary>
    Private Sub EnvieAudio(ByVal Canal As Integer, ByVal Segundos As Double)
        Dim Amostra As Integer = 0
        For Pacote As Integer = 1 To CInt(Segundos * 50)
            Dim Buffer(321) As Byte
            Buffer(0) = 10
            Buffer(1) = CByte(Canal - 1)
            For I As Integer = 0 To 159
                Dim Valor As Short = CShort(8000 * Math.Sin(2 * Math.PI * 440 * Amostra / 8000))
                BitConverter.GetBytes(Valor).CopyTo(Buffer, 2 + I * 2)
                Amostra += 1
            Next
            Envie(Buffer)
            Thread.Sleep(20)
        Next
    End Sub

    Private Sub EnviePresenca(ByVal Estado As Object)
        SyncLock _Seriais
            For Each Serial As String In _Seriais
                Envie(PacoteComSerial(12, 1, Serial))
            Next
        End SyncLock
    End Sub

    Private Sub Envie(ByVal Pacote() As Byte)
        SyncLock _Udp
            _Udp.Send(Pacote, Pacote.Length, "localhost", _Porta)
        End SyncLock
    End Sub

End Module
