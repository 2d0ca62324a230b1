Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Lansaro_Componentes.ObjetosDeNegocio

''' <summary>
''' Recebe por UDP os pacotes da placa de gravação multilinhas e os entrega pelo evento RecebaBuffer,
''' um de cada vez. A placa se anuncia com o pacote de presença (tipo 12, serial ASCII nos bytes 2 a
''' 20), que repete enquanto está ligada: o primeiro de um serial dá VerifiqueConexaoHardware
''' conectado; um serial sem presença por TEMPO_LIMITE_SEM_PRESENCA ms dá desconectado.
''' </summary>
Public Class UDPServidor

    Public Event RecebaBuffer(ByVal Buffer() As Byte, ByVal Qtde As Integer, ByVal EndIp As String)
    Public Event VerifiqueConexaoHardware(ByVal Hardware As ConexaoDeHardware)

    Private Const PACOTE_DE_PRESENCA As Byte = 12
    Private Const TEMPO_LIMITE_SEM_PRESENCA As Integer = 3000

    Private ReadOnly _Trava As New Object
    Private _Udp As UdpClient
    Private _Verificacao As Timer
    Private _DicUltimaPresencaPorSerial As New Dictionary(Of String, Date)

    ''' <summary>
    ''' Abre a porta UDP. Grava24h vem da configuração de gravação; a recepção não muda com ela.
    ''' </summary>
    Public Sub InicieUdp(ByVal Porta As Integer, ByVal Grava24h As Boolean)
        _Udp = New UdpClient(Porta)
    End Sub

    ''' <summary>
    ''' Começa a receber os pacotes numa thread própria e a verificar a presença das placas.
    ''' </summary>
    Public Sub ObtenhaBuffersUDP()
        Dim Udp As UdpClient = _Udp
        Dim Recepcao As New Thread(Sub() RecebaPacotes(Udp))
        Recepcao.IsBackground = True
        Recepcao.Start()
        _Verificacao = New Timer(AddressOf VerifiquePresencaDasPlacas, Nothing, 500, 500)
    End Sub

    Public Sub FinalizeConexoesUDP()
        If _Verificacao IsNot Nothing Then _Verificacao.Dispose()
        If _Udp IsNot Nothing Then _Udp.Close()
        _Verificacao = Nothing
        _Udp = Nothing
    End Sub

    Private Sub RecebaPacotes(ByVal Udp As UdpClient)
        Dim Origem As New IPEndPoint(IPAddress.Any, 0)
        Do
            Dim Buffer() As Byte
            Try
                Buffer = Udp.Receive(Origem)
            Catch ex As Exception
                If Udp.Client Is Nothing Then Exit Do
                Continue Do
            End Try
            SyncLock _Trava
                If Buffer(0) = PACOTE_DE_PRESENCA Then RegistrePresenca(Utilidades.UtilBuffer.ObtenhaSerial(Buffer))
                RaiseEvent RecebaBuffer(Buffer, Buffer.Length, Origem.Address.ToString())
            End SyncLock
        Loop
    End Sub

    Private Sub RegistrePresenca(ByVal Serial As String)
        Dim JaConectado As Boolean = _DicUltimaPresencaPorSerial.ContainsKey(Serial)
        _DicUltimaPresencaPorSerial(Serial) = Now
        If Not JaConectado Then RaiseEvent VerifiqueConexaoHardware(New ConexaoDeHardware(Serial, True))
    End Sub

    Private Sub VerifiquePresencaDasPlacas(ByVal Estado As Object)
        SyncLock _Trava
            For Each Serial As String In _DicUltimaPresencaPorSerial.Keys.ToList()
                If Now.Subtract(_DicUltimaPresencaPorSerial(Serial)).TotalMilliseconds > TEMPO_LIMITE_SEM_PRESENCA Then
                    _DicUltimaPresencaPorSerial.Remove(Serial)
                    RaiseEvent VerifiqueConexaoHardware(New ConexaoDeHardware(Serial, False))
                End If
            Next
        End SyncLock
    End Sub

End Class
