Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Lansaro_Componentes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports NAudio.Wave

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Os trabalhos do gravador multilinhas pelo GerenteDeGravacao, na ordem em que o início do serviço
''' o usa (InicieGravacaoMultiLinhas ... GereOcorrenciaFinalizacaoSoftwareGravacao), com os pacotes
''' da placa enviados pelo loopback. Dados dos testes: canais 241 a 256 (o pacote leva o canal num
''' byte), seriais T7-..., hoje.
''' </summary>
Public Class GerenteDeGravacaoTests
    Implements IDisposable

    ''' <summary>
    ''' Lower bound used by Ocorrencias and Limpe. It is set one second before the fixture is built,
    ''' so occurrences stamped in that second still count. xUnit builds a new instance for each
    ''' test, so every test gets its own window.
    ''' </summary>
    Private ReadOnly _Inicio As Date = Now.AddSeconds(-1)
    ''' <summary>
    ''' A fresh folder for each test instance. Configure stores it as the audio path, Arquivo
    ''' searches under it, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly _Pasta As String = Path.Combine(Path.GetTempPath(), "t7_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly _Porta As Integer = PortaLivre()
    Private ReadOnly _Placa As New UdpClient()
    ''' <summary>
    ''' Bound to the port named in the integration configuration, so the messages the manager sends
    ''' there reach Recebeu. Construction throws if that port is already taken.
    ''' </summary>
    Private ReadOnly _Integracao As New UdpClient(CInt(ConfiguracaoDaIntegracao().Attribute("Porta").Value))
    ''' <summary>
    ''' Every datagram Recebeu has drained so far. It is kept across calls, so a message that
    ''' arrived before an earlier check still counts.
    ''' </summary>
    Private ReadOnly _Mensagens As New List(Of String)
    Private _Gerente As GerenteDeGravacao

    Public Sub New()
        Limpe()
        ' Limpe first drops rows left by an earlier run. Then the multi-line configuration row is
        ' pointed at the free port, which is where Envie sends and where the manager or the
        ' started service must listen.
        Banco("UPDATE configuracao_multilinhas SET porta_udp = @p0 WHERE codigo = 1", _Porta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' Pare runs only if a test left a manager running. If Pare throws, the Finally part
            ' still closes both sockets, cleans the rows and restores the configuration.
            If _Gerente IsNot Nothing Then Pare()
        Finally
            _Placa.Close()
            _Integracao.Close()
            Limpe()
            ' Both configuration rows are set back to fixed values, not to whatever they held
            ' before the test.
            Banco("UPDATE configuracao_multilinhas SET porta_udp = 7010 WHERE codigo = 1")
            Banco("UPDATE configuracao_gravacao SET caminho_arquivo_audio = '/var/lib/lansaro/gravacoes', formato_gravacao = 2, grava_24h = 0, duracao_minima = 0, duracao_maxima = 60 WHERE codigo = 1")
            If Directory.Exists(_Pasta) Then Directory.Delete(_Pasta, True)
        End Try
    End Sub

    <Fact>
    Public Sub InicioEFimDoServico()
        Configure(False, 0, 60)
        ' Runs the built executable from the folder of the manager's assembly under mono. Standard
        ' input is redirected so that closing it later ends the stdin read in Main.
        Dim Servico As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Path.GetDirectoryName(GetType(GerenteDeGravacao).Assembly.Location), "TalreNo.exe") & """") With {
                                                   .UseShellExecute = False, .RedirectStandardInput = True})
        ' Presence is resent on every poll because packets sent before the process binds its port
        ' are lost. Start-up gets up to 15 s.
        Espere(Function()
                   Envie(Presenca("T7-I"))
                   Return Valor("SELECT esta_conectado FROM conexao_hardware WHERE serial_hardware = @p0", "T7-I") = "1"
               End Function, 15000)
        ' Once the service is connected, exactly one code-3 occurrence with empty serial and
        ' channel 0 must exist, and one code-4 occurrence after it exits.
        Assert.Equal(1, Ocorrencias(3, "", 0))
        Servico.StandardInput.Close()
        ' Closing standard input is the only stop signal sent, and the process must end within 10
        ' s.
        Assert.True(Servico.WaitForExit(10000))
        Assert.Equal(1, Ocorrencias(4, "", 0))
    End Sub

    <Fact>
    Public Sub AudioAbreLigacaoQueOStopFinaliza()
        Inicie()
        ' Packets 1 to 39 are kept so the WAV data can be compared with them later.
        Dim Audio As New List(Of Byte)(EnvieAudio(241, 1, 39))
        ' 39 packets of 1000 bytes stay buffered (39000), and the .rec file holds only its 44-byte
        ' header. Nothing reaches the file before 40 packets.
        Espere(Function() Pendentes(241) = 39000)
        Dim Rec As String = Arquivo(241, ".rec")
        Assert.Equal(44, New FileInfo(Rec).Length)
        ' MySQL CONCAT yields NULL if any part is NULL, and Valor would then return "". So while
        ' the call is open, data_fim and bina must be empty strings and data_inicio must read as
        ' today's date.
        Assert.Equal(Now.ToString("dd/MM/yyyy") & "||", Valor("SELECT CONCAT(data_inicio, '|', data_fim, '|', bina) FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 241"))
        Audio.AddRange(EnvieAudio(241, 40, 41))
        ' Two more packets make 41000 bytes. Of these, 40000 go to the file (44 + 40000 = 40044)
        ' and 1000 stay pending.
        Espere(Function() New FileInfo(Rec).Length = 40044 AndAlso Pendentes(241) = 1000)

        Envie(Parada(241, "T7-A", 0))
        Espere(Function() Valor("SELECT nome_arquivo FROM ligacao_mes WHERE numero_canal = 241") IsNot Nothing)
        Dim Nome As String = Valor("SELECT nome_arquivo FROM ligacao_mes WHERE numero_canal = 241")
        ' CONCAT_WS skips NULLs, so the double bar means numero_bina is an empty string. A call
        ' with no caller ID is expected to have tipo_ligacao 1 and occurrence 0.
        Assert.Equal("T7-A||1|0|2", Valor("SELECT CONCAT_WS('|', serial_hardware, numero_bina, tipo_ligacao, codigo_ocorrencia, duracao) FROM ligacao_mes WHERE numero_canal = 241"))
        Using Wav As New WaveFileReader(Path.Combine(_Pasta, Nome))
            ' The file named in ligacao_mes must be a WAV at 8000 Hz, 16-bit, mono. Its data must
            ' equal all 41 packets in order, including the 1000 bytes still pending at the stop.
            Assert.Equal("8000 16 1", Wav.WaveFormat.SampleRate & " " & Wav.WaveFormat.BitsPerSample & " " & Wav.WaveFormat.Channels)
            Dim Lido(CInt(Wav.Length) - 1) As Byte
            Wav.Read(Lido, 0, Lido.Length)
            Assert.Equal(Audio.ToArray(), Lido)
        End Using
        Assert.False(File.Exists(Rec))
        ' The .rec file is gone, and the in-progress row is kept with today's end date rather than
        ' deleted.
        Assert.Equal(Now.ToString("dd/MM/yyyy"), Valor("SELECT data_fim FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 241"))
        ' Recebeu compares whole messages. So the caller ID message must end with an empty field,
        ' and the finish message must carry the full path of the WAV.
        Espere(Function() Recebeu("2;GRAVACAO_INICIADA;241") AndAlso Recebeu("2;BINA_RECEBIDA;241;") AndAlso Recebeu("2;CHAMADA_FINALIZADA;241;" & Path.Combine(_Pasta, Nome)))
    End Sub

    <Fact>
    Public Sub BinaAntesEDuranteALigacao()
        Inicie()
        Envie(Bina(242, "1133"))
        ' Caller ID digits sent before any audio must show up in the in-progress row of channel
        ' 242.
        Espere(Function() Valor("SELECT bina FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 242") = "1133")
        EnvieAudio(242, 1, 1)
        EnvieAudio(243, 1, 1)
        ' Channel 243 must already have an open call when its caller ID arrives.
        Espere(Function() Valor("SELECT data_inicio FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 243") IsNot Nothing)
        Envie(Bina(243, "5544"))
        Espere(Function() Recebeu("2;BINA_RECEBIDA;243;5544"))
        Assert.Equal("5544", Valor("SELECT bina FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 243"))

        Envie(Parada(242, "T7-B", 0), Parada(243, "T7-B", 0))
        Espere(Function() Valor("SELECT COUNT(*) FROM ligacao_mes WHERE numero_canal IN (242, 243)") = "2")
        ' Caller ID received before the audio gives tipo_ligacao 2. Caller ID received during the
        ' call (channel 243) gives 1.
        Assert.Equal("1133|2", Valor("SELECT CONCAT_WS('|', numero_bina, tipo_ligacao) FROM ligacao_mes WHERE numero_canal = 242"))
        Assert.Equal("5544|1", Valor("SELECT CONCAT_WS('|', numero_bina, tipo_ligacao) FROM ligacao_mes WHERE numero_canal = 243"))
        ' The file name ends with the channel, the product value 2 used in the queries, the serial
        ' and the caller ID.
        Assert.EndsWith("_242_2_T7-B_1133.wav", Valor("SELECT nome_arquivo FROM ligacao_mes WHERE numero_canal = 242"))
    End Sub

    <Fact>
    Public Sub StopDeLinhaDesconectadaETensaoBaixa()
        Inicie()
        EnvieAudio(244, 1, 1)
        ' A stop with occurrence byte 5 is followed by a low-voltage packet from the same serial
        ' and channel.
        Envie(Parada(244, "T7-L", 5), TensaoBaixa(244, "T7-L"))
        Espere(Function() Valor("SELECT numero_canal FROM notificacao WHERE serial_hardware = @p0", "T7-L") = "244")
        ' The call keeps the stop's occurrence code 5, and one code-5 occurrence is logged for
        ' that serial and channel.
        Assert.Equal("5", Valor("SELECT codigo_ocorrencia FROM ligacao_mes WHERE numero_canal = 244"))
        Assert.Equal(1, Ocorrencias(5, "T7-L", 244))
    End Sub

    <Fact>
    Public Sub PlacaConectadaEPerdida()
        Inicie()
        ' Presence marks T7-P as connected, and its stop packet precedes the audio. The call on
        ' 245 is then expected to carry serial T7-P.
        Envie(Presenca("T7-P"), Parada(245, "T7-P", 0))
        EnvieAudio(245, 1, 2)
        Espere(Function() Arquivo(245, ".rec") IsNot Nothing AndAlso Valor("SELECT esta_conectado FROM conexao_hardware WHERE serial_hardware = @p0", "T7-P") = "1")
        ' One code-1 occurrence for the serial, with channel 0.
        Assert.Equal(1, Ocorrencias(1, "T7-P", 0))

        'Sem presença a placa é dada por perdida: a ligação do seu canal é finalizada
        Espere(Function() Valor("SELECT esta_conectado FROM conexao_hardware WHERE serial_hardware = @p0", "T7-P") = "0", 8000)
        ' The closed call keeps serial T7-P and gets occurrence code 2. The notification and the
        ' code-2 occurrence are recorded for the board, with channel 0.
        Assert.Equal("T7-P|2", Valor("SELECT CONCAT_WS('|', serial_hardware, codigo_ocorrencia) FROM ligacao_mes WHERE numero_canal = 245"))
        Assert.Equal("0", Valor("SELECT numero_canal FROM notificacao WHERE serial_hardware = @p0", "T7-P"))
        Assert.Equal(1, Ocorrencias(2, "T7-P", 0))
        ' The integration message must be exactly "2;ERRO".
        Espere(Function() Recebeu("2;ERRO"))
    End Sub

    <Fact>
    Public Sub EscutaEmTempoRealRecebeOAudioDoCanal()
        ' The listener is bound to an OS-chosen loopback port, and its row is inserted before
        ' Inicie.
        Using Ouvinte As New UdpClient(New IPEndPoint(IPAddress.Loopback, 0))
            Banco("INSERT INTO escuta_tempo_real VALUES (@p0, @p1, @p2)", 246, "127.0.0.1", CType(Ouvinte.Client.LocalEndPoint, IPEndPoint).Port)
            Inicie()
            Dim Audio() As Byte = EnvieAudio(246, 1, 40)
            Dim Origem As IPEndPoint = Nothing
            Ouvinte.Client.ReceiveTimeout = 5000
            ' One datagram must carry all 40 packets (40000 bytes), matching the 40-packet file
            ' writes seen in the other tests. Receive throws if nothing arrives within 5 s.
            Assert.Equal(Audio, Ouvinte.Receive(Origem))
        End Using
    End Sub

    <Fact>
    Public Sub FalhaNaEscutaEmTempoRealNaoRepeteOAudioNoArquivo()
        Inicie()
        ' With the table renamed, every real-time listener lookup fails while audio flows.
        Banco("RENAME TABLE escuta_tempo_real TO escuta_tempo_real_t7")
        Try
            EnvieAudio(255, 1, 80)
            ' 80 packets must end as exactly 80044 bytes with nothing pending, so each 40000-byte
            ' block reaches the file once despite the failing lookups.
            Espere(Function() Pendentes(255) = 0 AndAlso Arquivo(255, ".rec") IsNot Nothing AndAlso New FileInfo(Arquivo(255, ".rec")).Length = 80044)
        Finally
            ' The table is restored even if the wait fails, so later tests still find it.
            Banco("RENAME TABLE escuta_tempo_real_t7 TO escuta_tempo_real")
        End Try
    End Sub

    <Fact>
    Public Sub DuracaoMinimaDescartaEMaximaEncerra()
        ' Minimum 60 and maximum 0: the three-packet call falls under the minimum.
        Inicie(Minima:=60, Maxima:=0)
        EnvieAudio(247, 1, 3)
        Espere(Function() Pendentes(247) = 3000)
        Envie(Parada(247, "T7-M", 0))
        ' Valor returns Nothing when there is no row and "" for NULL, and VB treats Nothing as
        ' equal to "". So the wait ends only when data_fim holds a value.
        Espere(Function() Valor("SELECT data_fim FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal = 247") <> "")
        ' The ".*" pattern matches any extension, so neither a .rec nor a .wav may remain, and no
        ' ligacao_mes row may be written.
        Assert.Null(Arquivo(247, ".*"))
        Assert.Null(Valor("SELECT codigo FROM ligacao_mes WHERE numero_canal = 247"))

        ' Pare closes the UDP server, so the second manager can bind the same port, this time with
        ' maximum 1.
        Pare()
        Inicie(Maxima:=1)
        EnvieAudio(248, 1, 1)
        Espere(Function() Ligacoes().ContainsKey(248))
        ' The call's start is moved two minutes back in the manager's own dictionary. The next
        ' packet then finds it past the maximum, and the call ends with occurrence 7.
        Ligacoes()(248).DataDeInicioLigacao = Now.AddMinutes(-2)
        EnvieAudio(248, 2, 2)
        Espere(Function() Valor("SELECT codigo_ocorrencia FROM ligacao_mes WHERE numero_canal = 248") = "7")
    End Sub

    <Fact>
    Public Sub Grava24hSoEncerraNaViradaDoDia()
        ' In 24-hour mode a stop packet does not end the call. The packet after it lands in the
        ' same buffer (2000 bytes pending).
        Inicie(Grava24h:=True)
        EnvieAudio(250, 1, 1)
        Envie(Parada(250, "T7-D", 0))
        EnvieAudio(250, 2, 2)
        Espere(Function() Pendentes(250) = 2000)
        ' Moving the start to yesterday makes the next packet end the call with occurrence 0 and
        ' duration 0 and remove it from the dictionary.
        Ligacoes()(250).DataDeInicioLigacao = Now.AddDays(-1)
        EnvieAudio(250, 3, 3)
        Espere(Function() Valor("SELECT CONCAT_WS('|', serial_hardware, codigo_ocorrencia, duracao) FROM ligacao_mes WHERE numero_canal = 250") = "T7-D|0|0")
        Assert.False(Ligacoes().ContainsKey(250))
    End Sub

    <Fact>
    Public Sub CanalEmConflitoOuDesabilitadoNaoGrava()
        Banco("INSERT INTO canal (numero_canal, esta_ativo) VALUES (@p0, 0)", 252)
        Inicie()
        ' Two serials claim channel 251, which puts it in conflict. Channel 253 is ordinary, so
        ' its file shows audio was processed before channels 251 and 252 are checked.
        Envie(Parada(251, "T7-C1", 0), Parada(251, "T7-C2", 0))
        EnvieAudio(251, 1, 1)
        EnvieAudio(252, 1, 1)
        EnvieAudio(253, 1, 1)
        Espere(Function() Arquivo(253, ".rec") IsNot Nothing)
        Assert.Null(Arquivo(251, ".rec"))
        Assert.Null(Arquivo(252, ".rec"))
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal IN (251, 252)"))
        Dim Log As String = Path.Combine(Utilidades.UtilLogSistema.ObtenhaDiretorioDeLogs(Enumeradores.ProdutosLansaro.GravadorMultiLinhas), Now.ToString("yyyyMMdd") & ".log")
        ' The conflict line lists the later serial first.
        Assert.Contains("Conflito canal 251 - seriais: T7-C2,T7-C1", File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub SemConfiguracaoMultilinhasOInicioNaoCai()
        ' With no row at codigo 1, the manager starts without multi-line configuration. Inicie
        ' must not throw, and code 3 must still be logged once.
        Banco("UPDATE configuracao_multilinhas SET codigo = 99 WHERE codigo = 1")
        Try
            Inicie()
            Assert.Equal(1, Ocorrencias(3, "", 0))
        Finally
            Banco("UPDATE configuracao_multilinhas SET codigo = 1 WHERE codigo = 99")
        End Try
    End Sub

    <Fact>
    Public Sub FalhaAoGravarALigacaoNoBancoVaiParaOLog()
        Dim Log As String = Path.Combine(Utilidades.UtilLogSistema.ObtenhaDiretorioDeLogs(Enumeradores.ProdutosLansaro.Indefinido), Now.ToString("yyyyMMdd") & ".log")
        ' Counts today's log lines carrying the database's missing-table error for ligacao_mes, or
        ' 0 while no log exists.
        Dim Erros As Func(Of Integer) = Function() If(File.Exists(Log), File.ReadAllLines(Log).Count(Function(L) L.Contains("lansaro.ligacao_mes' doesn't exist")), 0)
        ' The baseline is taken first, so errors from earlier runs on the same day are ignored.
        Dim Antes As Integer = Erros()
        Inicie()
        EnvieAudio(254, 1, 1)
        Espere(Function() Arquivo(254, ".rec") IsNot Nothing)
        ' The table is renamed only after the call is open, so only the write made at the stop
        ' fails.
        Banco("RENAME TABLE ligacao_mes TO ligacao_mes_t7")
        Try
            Envie(Parada(254, "T7-F", 0))
            ' The failure must surface as a new log line, not as an exception in the test.
            Espere(Function() Erros() > Antes)
        Finally
            Banco("RENAME TABLE ligacao_mes_t7 TO ligacao_mes")
        End Try
    End Sub

    '--- O serviço e a placa ---

    Private Sub Configure(ByVal Grava24h As Boolean, ByVal Minima As Integer, ByVal Maxima As Integer)
        ' Sets the audio folder, 24-hour mode and the duration limits on configuration row 1.
        Banco("UPDATE configuracao_gravacao SET caminho_arquivo_audio = @p0, grava_24h = @p1, duracao_minima = @p2, duracao_maxima = @p3 WHERE codigo = 1",
              _Pasta, Grava24h, Minima, Maxima)
    End Sub

    Private Sub Inicie(Optional ByVal Grava24h As Boolean = False, Optional ByVal Minima As Integer = 0, Optional ByVal Maxima As Integer = 60)
        Configure(Grava24h, Minima, Maxima)
        ' Each call builds a new manager. A second Inicie in the same test needs Pare first, so
        ' the port is free.
        _Gerente = New GerenteDeGravacao()
        _Gerente.InicieGravacaoMultiLinhas()
    End Sub

    Private Sub Pare()
        ' Finalization runs first. Then the manager's private UDP server, read by reflection, is
        ' closed to free the port, and _Gerente is cleared so Dispose skips it.
        _Gerente.GereOcorrenciaFinalizacaoSoftwareGravacao()
        CType(Campo("_UDP"), UDPServidor).FinalizeConexoesUDP()
        _Gerente = Nothing
    End Sub

    Private Sub Envie(ByVal ParamArray Pacotes()() As Byte)
        For Each Pacote As Byte() In Pacotes
            _Placa.Send(Pacote, Pacote.Length, "127.0.0.1", _Porta)
        Next
    End Sub

    ''' <summary>
    ''' Pacotes de áudio (tipo 10, canal menos um, 1000 bytes de PCM) de números De a Ate, cada um com
    ''' todas as amostras iguais a 100 vezes o número; devolve o áudio enviado.
    ''' </summary>
    Private Function EnvieAudio(ByVal Canal As Integer, ByVal De As Integer, ByVal Ate As Integer) As Byte()
        Dim Audio As New List(Of Byte)
        For Numero As Integer = De To Ate
            ' A packet is 1002 bytes: a type byte, a channel byte and 500 16-bit samples. For
            ' example, packet 3 on channel 241 starts with 10 and 240 and then repeats the sample
            ' value 300.
            Dim Pacote(1001) As Byte
            Pacote(0) = 10
            ' The channel byte is the channel minus one, so channels 1 to 256 fit; 257 would
            ' overflow CByte.
            Pacote(1) = CByte(Canal - 1)
            For I As Integer = 2 To 1001 Step 2
                BitConverter.GetBytes(CShort(Numero * 100)).CopyTo(Pacote, I)
            Next
            Envie(Pacote)
            ' Only the 1000 PCM bytes are kept, in send order.
            Audio.AddRange(Pacote.Skip(2))
        Next
        Return Audio.ToArray()
    End Function

    Private Function Bina(ByVal Canal As Integer, ByVal Digitos As String) As Byte()()
        ' Builds one 5-byte packet per digit, in order: 10, the channel minus one, 98, the 1-based
        ' position and the digit's character code. "1133" gives four packets.
        Return Digitos.Select(Function(D, I) New Byte() {10, CByte(Canal - 1), 98, CByte(I + 1), CByte(AscW(D))}).ToArray()
    End Function

    Private Function ComSerial(ByVal Tipo As Byte, ByVal Canal As Integer, ByVal Serial As String) As Byte()
        ' A zero-filled 22-byte packet with the serial from offset 2. A serial longer than 20
        ' ASCII characters makes CopyTo throw.
        Dim Pacote(21) As Byte
        Pacote(0) = Tipo
        Pacote(1) = CByte(Canal - 1)
        Text.Encoding.ASCII.GetBytes(Serial).CopyTo(Pacote, 2)
        Return Pacote
    End Function

    Private Function Parada(ByVal Canal As Integer, ByVal Serial As String, ByVal Ocorrencia As Byte) As Byte()
        Dim Pacote() As Byte = ComSerial(11, Canal, Serial)
        ' The occurrence code goes in the last byte.
        Pacote(21) = Ocorrencia
        Return Pacote
    End Function

    Private Function TensaoBaixa(ByVal Canal As Integer, ByVal Serial As String) As Byte()
        Return ComSerial(14, Canal, Serial)
    End Function

    Private Function Presenca(ByVal Serial As String) As Byte()
        ' Presence is sent on channel 1, so its channel byte is 0.
        Return ComSerial(12, 1, Serial)
    End Function

    '--- O que se observa ---

    Private Function Campo(ByVal Nome As String) As Object
        ' Reads a non-public instance field or property by name. First throws
        ' InvalidOperationException when no such member exists.
        Dim Membro As MemberInfo = GetType(GerenteDeGravacao).GetMember(Nome, BindingFlags.Instance Or BindingFlags.NonPublic).First()
        If TypeOf Membro Is FieldInfo Then Return CType(Membro, FieldInfo).GetValue(_Gerente)
        Return CType(Membro, PropertyInfo).GetValue(_Gerente)
    End Function

    Private Function Ligacoes() As Dictionary(Of Integer, Ligacao)
        ' This is the manager's live dictionary, so changing an entry (for example
        ' DataDeInicioLigacao) changes the running call.
        Return CType(Campo("_DicDeLigacoesEmAndamento"), Dictionary(Of Integer, Ligacao))
    End Function

    ''' <summary>
    ''' Os bytes de áudio do canal ainda não escritos no arquivo.
    ''' </summary>
    Private Function Pendentes(ByVal Canal As Integer) As Integer
        Dim Buffers = CType(Campo("_DicDeBuffersNaoEnviados"), Dictionary(Of Integer, Byte()))
        ' A channel with no buffer entry counts as 0.
        Return If(Buffers.ContainsKey(Canal), Buffers(Canal).Length, 0)
    End Function

    Private Function Arquivo(ByVal Canal As Integer, ByVal Extensao As String) As String
        Dim Dia As String = Path.Combine(_Pasta, Now.ToString("yyyy_MM_dd"))
        If Not Directory.Exists(Dia) Then Return Nothing
        ' Files are looked up in today's yyyy_MM_dd folder, matching _channel_2_ and the
        ' extension. The result is the first match, or Nothing.
        Return Directory.GetFiles(Dia, "*_" & Canal & "_2_*" & Extensao).FirstOrDefault()
    End Function

    Private Function Recebeu(ByVal Mensagem As String) As Boolean
        Dim Origem As IPEndPoint = Nothing
        ' Reads only the datagrams already queued, so it never blocks.
        Do While _Integracao.Available > 0
            _Mensagens.Add(Text.Encoding.ASCII.GetString(_Integracao.Receive(Origem)))
        Loop
        Return _Mensagens.Contains(Mensagem)
    End Function

    ''' <summary>
    ''' Quantas ocorrências do gravador multilinhas com esse código, serial e canal desde o início do teste.
    ''' </summary>
    Private Function Ocorrencias(ByVal Codigo As Integer, ByVal Serial As String, ByVal Canal As Integer) As Integer
        ' Counts rows for product 2 with exactly this code, serial and channel, dated from _Inicio
        ' on.
        Return CInt(Valor("SELECT COUNT(*) FROM ocorrencia WHERE produto = 2 AND codigo_ocorrencia = @p0 AND serial_hardware = @p1 AND numero_canal = @p2 AND data_ocorrencia >= @p3",
                          Codigo, Serial, Canal, _Inicio))
    End Function

    ''' <summary>
    ''' Espera (no máximo Limite ms) a condição ficar verdadeira.
    ''' </summary>
    Private Sub Espere(ByVal Condicao As Func(Of Boolean), Optional ByVal Limite As Integer = 5000)
        ' Polls every 50 ms until Limite. An InvalidOperationException from the condition counts
        ' as not yet true; other exceptions fail the test.
        Dim Fim As Date = Now.AddMilliseconds(Limite)
        Do
            Try
                If Condicao() Then Exit Sub
            Catch ex As InvalidOperationException
            End Try
            Thread.Sleep(50)
        Loop While Now < Fim
        ' After the deadline the condition is evaluated once more, so the message appears only if
        ' it still fails.
        Assert.True(Condicao(), "Condição não satisfeita em " & Limite & " ms")
    End Sub

    Private Shared Function PortaLivre() As Integer
        ' Port 0 lets the OS pick a free port. The port is released when Using ends and is then
        ' given to the manager.
        Using Udp As New UdpClient(0)
            Return CType(Udp.Client.LocalEndPoint, IPEndPoint).Port
        End Using
    End Function

    Private Shared Function ConfiguracaoDaIntegracao() As Xml.Linq.XElement
        Return Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaConfiguracoes().Element("Integracao")
    End Function

    '--- Banco ---

    Private Shared Sub Banco(ByVal Sql As String, ByVal ParamArray Valores() As Object)
        ' Opens a new connection per statement, and the values bind in order to @p0, @p1 and so
        ' on.
        Using Conexao As New ConexaoGenerica("")
            Conexao.ExecuteSql(Sql, Valores)
        End Using
    End Sub

    ''' <summary>
    ''' A primeira coluna do primeiro registro, como texto; Nothing sem registro.
    ''' </summary>
    Private Shared Function Valor(ByVal Sql As String, ByVal ParamArray Valores() As Object) As String
        Using Conexao As New ConexaoGenerica("")
            Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql(Sql, Valores)
            If Not Cursor.TemRegistro() Then Return Nothing
            ' A NULL column becomes "".
            Return Cursor.Reader.GetValue(0).ToString()
        End Using
    End Function

    Private Sub Limpe()
        ' Removes only what these tests create: channels 241 to 256, serials starting with T7-,
        ' and the code-3 and code-4 occurrences with empty serial dated from _Inicio on.
        Banco("DELETE FROM ligacao_mes WHERE numero_canal BETWEEN 241 AND 256")
        Banco("DELETE FROM ligacao_em_andamento WHERE produto = 2 AND numero_canal BETWEEN 241 AND 256")
        Banco("DELETE FROM escuta_tempo_real WHERE numero_canal BETWEEN 241 AND 256")
        Banco("DELETE FROM canal WHERE numero_canal BETWEEN 241 AND 256")
        Banco("DELETE FROM conexao_hardware WHERE serial_hardware LIKE 'T7-%'")
        Banco("DELETE FROM notificacao WHERE serial_hardware LIKE 'T7-%'")
        Banco("DELETE FROM ocorrencia WHERE produto = 2 AND (serial_hardware LIKE 'T7-%' OR (serial_hardware = '' AND codigo_ocorrencia IN (3, 4) AND data_ocorrencia >= @p0))", _Inicio)
    End Sub

End Class
