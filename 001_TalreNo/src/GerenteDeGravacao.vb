Imports Lansaro_Componentes
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.Utilidades

''' <summary>
''' Coordinates multi-line call recording driven by UDP packets from the audio hardware. All
''' per-channel state lives in dictionaries keyed by the 1-based channel number. Audio packets open
''' or extend a call and feed its WAV file. Caller-ID packets create or enrich calls. Stop packets,
''' connection loss and time limits all end in FinalizeGravacao. Stop packets also teach the class
''' which hardware serial reports which channel, which drives the conflict blocking.
''' </summary>
Public Class GerenteDeGravacao
    Private _ConfiguracaoGravacao As ConfiguracaoGravacao
    Private _ConfiguracaoMultiLinhas As ConfiguracaoMultilinhas
    Private _ConfigCanalGravacao As List(Of ConfiguracaoCanalGravacao)
    Private WithEvents _UDP As New UDPServidor
    ''' <summary>
    ''' Calls currently being recorded, one per channel. An entry is added by the first audio or
    ''' caller-ID packet and removed by FinalizeGravacao, so a channel never holds two calls at
    ''' once.
    ''' </summary>
    Private _DicDeLigacoesEmAndamento As New Dictionary(Of Integer, Ligacao)
    ''' <summary>
    ''' Hardware serial to the channels it has reported in stop packets. Channels are added without
    ''' duplicates, and a serial's whole entry is dropped when that hardware disconnects.
    ''' </summary>
    Private _DicDeCanalPorSerial As New Dictionary(Of String, List(Of Integer))
    ''' <summary>
    ''' Channel to every serial seen reporting it. A channel counts as in conflict only while its
    ''' list holds more than one serial, and audio on it is then dropped.
    ''' </summary>
    Private _DicDeCanaisEmConflito As New Dictionary(Of Integer, List(Of String))
    ''' <summary>
    ''' Audio bytes per channel, with the two header bytes already stripped, waiting to be written
    ''' to the WAV file. The entry is removed after every flush, so the next packet starts a new
    ''' array.
    ''' </summary>
    Private _DicDeBuffersNaoEnviados As New Dictionary(Of Integer, Byte())
    ''' <summary>
    ''' Filled once at start-up from the stored channel list. Channels missing from it count as
    ''' enabled.
    ''' </summary>
    Private _DicCanaisHabilitados As New Dictionary(Of Integer, Boolean)
    ''' <summary>
    ''' In-progress call entries sent to the call service. They are created at call start, updated
    ''' when caller ID arrives, and sent one last time and removed at stop.
    ''' </summary>
    Private _DicLigacoesEmCursoXml As New Dictionary(Of Integer, LigacaoEmAndamento)
    ''' <summary>
    ''' At most one integration timer per channel. It is created on the second caller-ID packet of a
    ''' call and removed when the call is finalized.
    ''' </summary>
    Private _DicTimerBinaIntegracao As New Dictionary(Of Integer, TimerBinaIntegracao)
    ''' <summary>
    ''' Flush threshold for the per-channel audio accumulator. If each packet carried 1024 audio
    ''' bytes, 39 packets give 39936 bytes and nothing is written. The 40th packet reaches 40960 and
    ''' triggers the write.
    ''' </summary>
    Private Const QUANTIDADE_BYTES_ACUMULADOS As Integer = 40000
    ''' <summary>
    ''' Set only after a successful start in the Try block. The Catch block uses it to decide
    ''' whether listening still has to be started.
    ''' </summary>
    Private _IniciouUDP As Boolean = False

    Private _SrvEscutaTempoReal As ServicoDeEscutaEmTempoReal = Nothing
    Private _SrvDeOcorrencia As Servicos.ServicoDeOcorrencia
    Private _ServicoConHardware As ServicoDeConexaoDeHardware
    Private _SrvDeLigacao As ServicoDeLigacao = Nothing
    Private _SrvIntegracao As ServicoDeIntegracao = Nothing
    Private _UDPTempoReal As UDPEscutaTempoReal = Nothing
    Private _ServicoDeNotificacao As ServicoDeNotificacao = Nothing

    ''' <summary>
    ''' Método de inicialização dos componentes necessários para gravação de chamadas em automático
    ''' </summary>
    Public Sub InicieGravacaoMultiLinhas()
        ' Configuration is read before anything else because both the UDP start and later
        ' decisions, such as 24h mode and minimum and maximum durations, read these fields.
        ' Channels and the start-up occurrence come next. Listening begins last, so the first
        ' packet already finds the configuration in place.
        Try
            'Log do sistema
            UtilLogSistema.GereLog("Iniciando Software de Gravação Lansaro Multilinhas.", ProdutosLansaro.GravadorMultiLinhas)

            _ConfiguracaoGravacao = ObtenhaConfiguracoesGravacao()
            _ConfiguracaoMultiLinhas = ObtenhaConfiguracaoMultiLinhas()
            _ConfigCanalGravacao = ObtenhaConfiguracaoCanalGravacao()
            CarregueDicionarioDeCanaisHabilitados()
            GereOcorrenciaInicializacaoSoftwareGravacao()
            UtilLogSistema.GereLog("Configurações Carregadas", ProdutosLansaro.GravadorMultiLinhas)
            ' Without recording configuration no packets are received at all, and the class stays
            ' idle after logging.
            If Not _ConfiguracaoGravacao Is Nothing Then
                InicializeUDP()
                _IniciouUDP = True
            Else
                UtilLogSistema.GereLog("As configurações de gravação não foram efetuadas", ProdutosLansaro.GravadorMultiLinhas)
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            ' A failure after the configurations loaded, for example while registering the
            ' start-up occurrence, still brings up listening here. Both configurations must exist
            ' because InicializeUDP reads the port from one and the 24h flag from the other.
            If Not _IniciouUDP AndAlso _ConfiguracaoGravacao IsNot Nothing AndAlso _ConfiguracaoMultiLinhas IsNot Nothing Then
                InicializeUDP()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Método de inicialização dos buffers UDP
    ''' </summary>
    Private Sub InicializeUDP()
        'Limpeza de conexões UDP de gravação, caso existam
        _UDP.FinalizeConexoesUDP()
        ' Earlier connections are closed first, so a second call, as the Catch block may make,
        ' does not leave the old listener running. The 24h flag is handed to the UDP component
        ' along with the port.
        _UDP.InicieUdp(_ConfiguracaoMultiLinhas.PortaUDP, _ConfiguracaoGravacao.Grava24h)
        _UDP.ObtenhaBuffersUDP()
    End Sub

    ''' <summary>
    ''' Método responsável por gerenciar perca de conexões e reconexões com hardware
    ''' </summary>
    Public Sub VerifiqueConexaoHardware(ByVal Hardware As ConexaoDeHardware) Handles _UDP.VerifiqueConexaoHardware
        ' Raised by the UDP component whenever a hardware unit connects or drops. Both cases
        ' persist the connection state and register an occurrence: hardware on for a connection,
        ' unexpected shutdown for a drop.
        Try
            If Hardware Is Nothing Then Exit Sub

            ' Open calls are closed before FinalizeDicionariosDeLinhasEmConflito runs. That
            ' removes the serial-to-channel mapping, which both this step and the serial lookup in
            ' AtualizeLigacaoStop depend on.
            If Not Hardware.EstaConectado Then
                'trata linhas que poderiam estar em andamento no momento da perca de conexão
                FinalizeLigacoesPercaDeConexao(Hardware)
                ObtenhaServicoDeIntegracao.EnvieMsgErro()
                ObtenhaServicoDeNotificacao.NotifiquePercaConexaoHardware(ProdutosLansaro.GravadorMultiLinhas, Hardware.SerialHardware)
            End If
            'trata chaves no dicionário de linhas em conflito, caso o hardware que está reconectando seja da mesma placa de outro que estava reportando canais
            FinalizeDicionariosDeLinhasEmConflito(Hardware)
            ObtenhaServicoConexaoHardware().GraveConexaoHardware(Hardware)
            ObtenhaServicoOcorrencia().RegistreOcorrencia(New Ocorrencia(ObtenhaTipoOcorrencia(Hardware), ProdutosLansaro.GravadorMultiLinhas, Hardware.SerialHardware, Now, Now, 0))
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Finds the dropped unit's channels through the serial map and stops each channel that has a
    ''' call. A serial never seen in a stop packet has no entry, and nothing is finalized.
    ''' </summary>
    Private Sub FinalizeLigacoesPercaDeConexao(ByVal Hardware As ConexaoDeHardware)
        Dim buff(0) As Byte
        Dim ListaDeCanais As New List(Of Integer)

        If _DicDeCanalPorSerial.ContainsKey(Hardware.SerialHardware) Then
            ListaDeCanais = _DicDeCanalPorSerial.Item(Hardware.SerialHardware)
            For Each Canal As Integer In ListaDeCanais
                If _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
                    ' The one-byte buffer makes TrateStop skip serial learning. The
                    ' connection-loss flag makes FinalizaChamadaRecebida accept the stop even in
                    ' 24h mode, and it makes the call carry the connection-loss occurrence code.
                    TrateStop(buff, _DicDeLigacoesEmAndamento.Item(Canal).NumeroDoCanal, True)
                End If
            Next
        End If
    End Sub

    Private Sub FinalizeDicionariosDeLinhasEmConflito(ByVal Hardware As ConexaoDeHardware)
        If Hardware.EstaConectado = False Then
            ' Only a disconnect changes these maps. The serial's channels are forgotten and the
            ' serial is taken out of every conflict list. A channel that conflicted only with this
            ' unit drops to one serial and stops being blocked.
            _DicDeCanalPorSerial.Remove(Hardware.SerialHardware)
            For Each Key In _DicDeCanaisEmConflito.Keys
                For i As Integer = _DicDeCanaisEmConflito.Item(Key).Count - 1 To 0 Step -1
                    If _DicDeCanaisEmConflito.Item(Key).Contains(Hardware.SerialHardware) Then
                        _DicDeCanaisEmConflito.Item(Key).Remove(Hardware.SerialHardware)
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Método responsável por receber os buffers enviados pela placa de áudio e tratá-los de acordo com o tipo (protocolos)
    ''' </summary>
    Public Sub RecebaBuffer(ByVal Buffer() As Byte, ByVal Qtde As Integer, ByVal EndIp As String) Handles _UDP.RecebaBuffer
        Try

            ' Byte 1 carries the zero-based channel, so a packet with byte 1 equal to 3 belongs to
            ' channel 4. Byte 0 selects the handling below.
            Dim Canal As Integer = Buffer(1) + 1
            Select Case Buffer(0)

                Case 10 'Audio ou Bina
                    ' Packets of this kind are told apart by byte 2. Caller-ID data is accepted
                    ' only when byte 3 lies between 1 and 16 and the packet is shorter than 50
                    ' bytes; otherwise it is discarded. Every other value of byte 2 is treated as
                    ' audio.
                    If Buffer(2) = 98 Then
                        'Trata bina
                        If Buffer(3) > 0 And Buffer(3) <= 16 And Qtde < 50 Then
                            TrateBina(Buffer, Canal)
                        End If
                    Else
                        'Trata Audio
                        TrateAudio(Canal, Buffer, Qtde, EndIp)
                    End If

                Case 11 'Stop
                    ' Byte 21 is compared with the wire-disconnected occurrence code to set the
                    ' cable flag. A real stop packet is passed, so its serial is learned and
                    ' conflicts are recomputed.
                    TrateStop(Buffer, Canal, False, CInt(Buffer(21)).Equals(OcorrenciasLansaroMultilinhas.FioTelefoneDesconectado), False)

                ' These two packet kinds are received and deliberately ignored.
                Case 12, 13

                Case 14 ' trata fio de telefone desconectado
                    TrateCanalComTensaoBaixa(Canal, Buffer)

            End Select
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' The serial is read from the packet itself, not from the serial map. The occurrence and the
    ''' notification therefore name the reporting unit even if it has never sent a stop.
    ''' </summary>
    Private Sub TrateCanalComTensaoBaixa(ByVal Canal As Integer, ByVal Buffer() As Byte)
        Try
            Dim servicoDeOcorrencia As Servicos.ServicoDeOcorrencia = New Servicos.ServicoDeOcorrencia()
            Dim SerialHardware As String = UtilBuffer.ObtenhaSerialBufferTensaoBaixa(Buffer)
            servicoDeOcorrencia.RegistreOcorrencia(New Ocorrencia(OcorrenciasLansaroMultilinhas.FioTelefoneDesconectado, ProdutosLansaro.GravadorMultiLinhas, SerialHardware, Now, Now, Canal))
            ObtenhaServicoDeNotificacao.NotifiqueLinhaDesconectada(ProdutosLansaro.GravadorMultiLinhas, Canal, SerialHardware)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Audio on a blocked channel is dropped entirely, with no call created and nothing buffered.
    ''' The first packet of a call only opens the file and accumulates, with nothing written yet.
    ''' Later packets accumulate and may flush or end the call.
    ''' </summary>
    Private Sub TrateAudio(ByVal Canal As Integer, ByVal Buffer() As Byte, ByVal Quantidade As Integer, ByVal EndIp As String)
        Dim Lig As Ligacao = Nothing
        Dim serial As String = String.Empty

        'Verifica se o canal está em conflito ou se foi descabilitado
        If Not CanalEstaEmConflito(Canal) AndAlso CanalEstaHabilitado(Canal) Then

            'Verifica se já existe uma ligação em andamento no canal
            If Not _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then

                'Cria a nova ligação e adiciona ao dicionário de ligações em andamento
                serial = ObtenhaSerialHardwareDicDeCanaisPorSerial(Canal)
                ' Order matters here. The call must be in the dictionary before every helper
                ' below, because each one looks it up by channel. The WAV file must be open before
                ' any flush can write to it.
                CrieNovaLigacao(Canal, serial)
                AtualizeLigacaoIniciada(Canal)
                InicieArquivoWav(Canal)
                AtualizeBuffersNaoEnviados(Canal, Buffer, Quantidade)
                AtualizeChamadaEmCursoXmlSupervisor(Canal)
                AtualizeChamadaEmCursoUDPIntegracao(Canal)
            Else
                ' This must run before AtualizeLigacaoIniciada. Once the recording flag is set,
                ' the reclassification check never applies again.
                ValideBinaRecebida(Canal)
                Lig = _DicDeLigacoesEmAndamento.Item(Canal)
                AtualizeLigacaoIniciada(Lig.NumeroDoCanal)
                AtualizeDataInicioFimChamadaRecebida(Lig.NumeroDoCanal)
                AtualizeBuffersNaoEnviados(Canal, Buffer, Quantidade)
                EscreveuBufferOuFinalizeLigacaoTempoMaximoOu24H(Canal)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A call opened by caller ID whose first audio arrives within 500 ms of the last caller-ID
    ''' packet is reclassified. For example, caller ID at 0.2 s and audio at 0.6 s gives 400 ms, and
    ''' the call type changes. At 0.8 s the gap is 600 ms and the type is kept.
    ''' </summary>
    Private Sub ValideBinaRecebida(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = _DicDeLigacoesEmAndamento.Item(Canal)
            If Lig.TipoLigacao = TipoDeLigacao.Receptora AndAlso Not Lig.IniciouGravacao AndAlso Lig.ListaDeBinas.Count > 0 Then
                Dim UltimaBina As BinaMultiLinha = Lig.ListaDeBinas.Item(Lig.ListaDeBinas.Count - 1)
                Dim TempoDecorrido As Integer = CInt(Now.Subtract(UltimaBina.DataDaBina).TotalMilliseconds)
                If TempoDecorrido <= 500 Then
                    Lig.TipoLigacao = TipoDeLigacao.Realizada
                    _DicDeLigacoesEmAndamento.Item(Canal) = Lig
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Outside 24h mode the limit is the configured maximum duration. In 24h mode it is the change
    ''' of calendar day. When the limit is reached the call is stopped and the packet already
    ''' accumulated is written by the finalization, not here.
    ''' </summary>
    Private Sub EscreveuBufferOuFinalizeLigacaoTempoMaximoOu24H(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = Me._DicDeLigacoesEmAndamento.Item(Canal)
            If Not _ConfiguracaoGravacao.Grava24h Then
                If LigacaoEstourouTempoMaximoDeLigacao(Lig.DataDeInicioLigacao) Then
                    FinalizeLigacaoPorEstouroTempoMaximoOu24Horas(True, Lig.NumeroDoCanal)
                Else
                    EscrevaBufferArquivoWav(Canal)
                End If
            Else
                If Estourou24Horas(Lig.DataDeInicioLigacao) Then
                    FinalizeLigacaoPorEstouroTempoMaximoOu24Horas(False, Lig.NumeroDoCanal)
                Else
                    EscrevaBufferArquivoWav(Lig.NumeroDoCanal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The one-byte buffer makes TrateStop skip serial learning. Only the max-duration flag is
    ''' passed on, so a day change in 24h mode is recorded with no occurrence code.
    ''' </summary>
    Private Sub FinalizeLigacaoPorEstouroTempoMaximoOu24Horas(ByVal ehEstouroTempoMaximo As Boolean, ByVal Canal As Integer)
        Dim buff(0) As Byte
        TrateStop(buff, Canal, , , ehEstouroTempoMaximo)
    End Sub

    Private Sub EscrevaBufferArquivoWav(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = Me._DicDeLigacoesEmAndamento.Item(Canal)
            ' Assumes AtualizeBuffersNaoEnviados has just run for this channel, so the entry
            ' exists. Below the threshold the bytes simply keep accumulating.
            If Me._DicDeBuffersNaoEnviados.Item(Canal).Length >= QUANTIDADE_BYTES_ACUMULADOS Then
                Lig.EscrevaBufferArquivoWav(Me._DicDeBuffersNaoEnviados.Item(Canal), Me._DicDeBuffersNaoEnviados.Item(Canal).Length)
                VerifiqueEscutaEmTempoReal(Canal, Me._DicDeBuffersNaoEnviados.Item(Canal), Me._DicDeBuffersNaoEnviados.Item(Canal).Length)
                ' The accumulated bytes are removed after being written to the file and sent to
                ' listeners. The next packet therefore starts a new accumulation instead of
                ' resending old audio.
                Me._DicDeBuffersNaoEnviados.Remove(Canal)
                Me._DicDeLigacoesEmAndamento.Item(Canal) = Lig
            End If
        End If
    End Sub

    Private Sub VerifiqueEscutaEmTempoReal(ByVal Canal As Integer, ByVal BufferSujo As Byte(), ByVal Qtde As Integer)
        ' A failure here is logged and the recording goes on: the buffer, already in the file, is
        ' dropped by the caller all the same.
        Try
            ' The request list is fetched again on every flush. A new or cancelled listening
            ' request takes effect at the next flush, and every requester registered for this
            ' channel gets the same PCM block.
            Dim ListaDeSolicitacoesDeEscutaEmTempoReal As List(Of EscutaTempoReal) = ObtenhaServicoEscutaTempoReal().ObtenhaSolicitacoesDeEscutaEmTempoReal()

            For Each Pessoa As EscutaTempoReal In ListaDeSolicitacoesDeEscutaEmTempoReal
                If Pessoa.Canal = Canal Then
                    ObtenhaUDPEscutaEmTempoReal.EnvieBufferPCM(Pessoa.IPSolicitante, Pessoa.Porta, BufferSujo, Qtde)
                End If
            Next
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Services in this class are created on first use and the same instance is reused afterwards.
    ''' ObtenhaServicoOcorrencia, ObtenhaServicoDeLigacao, ObtenhaServicoDeIntegracao and the others
    ''' follow the same pattern.
    ''' </summary>
    Private Function ObtenhaServicoEscutaTempoReal() As ServicoDeEscutaEmTempoReal
        If Me._SrvEscutaTempoReal Is Nothing Then
            Me._SrvEscutaTempoReal = New ServicoDeEscutaEmTempoReal
        End If

        Return Me._SrvEscutaTempoReal
    End Function

    ''' <summary>
    ''' For calls opened by caller ID, the start and end times are reset once, on the first audio
    ''' packet. The measured duration then excludes the wait between caller ID and audio. A call
    ''' reclassified by ValideBinaRecebida no longer matches and keeps its original time.
    ''' </summary>
    Private Sub AtualizeDataInicioFimChamadaRecebida(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = Me._DicDeLigacoesEmAndamento.Item(Canal)
            If Not Lig.AtualizouDataInicioChamadaRecebida Then
                If Lig.TipoLigacao = TipoDeLigacao.Receptora OrElse Lig.TipoLigacao = TipoDeLigacao.Identificada Then
                    Lig.DataDeInicioLigacao = Now()
                    Lig.DataDeFimDaLigacao = Now()
                    Lig.AtualizouDataInicioChamadaRecebida = True
                    Me._DicDeLigacoesEmAndamento.Item(Canal) = Lig
                End If
            End If
        End If
    End Sub

    Private Sub AtualizeChamadaEmCursoUDPIntegracao(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Me.ObtenhaServicoDeIntegracao.EnvieMsgGravacaoIniciada(Canal)
        End If
    End Sub

    Private Sub AtualizeChamadaEmCursoXmlSupervisor(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            AtualizeLigacaoEmAndamento(Me._DicDeLigacoesEmAndamento.Item(Canal), False, False)
        End If
    End Sub

    Private Sub InicieArquivoWav(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = Me._DicDeLigacoesEmAndamento.Item(Canal)
            Lig.InicieArquivoWav(UtilDiretorio.ObtenhaDiretorioDoDia(Me._ConfiguracaoGravacao.CaminhoArquivoDeAudio), ProdutosLansaro.GravadorMultiLinhas)
            Me._DicDeLigacoesEmAndamento.Item(Canal) = Lig
        End If
    End Sub

    Private Sub CrieNovaLigacao(ByVal Canal As Integer, ByVal Serial As String)
        Me._DicDeLigacoesEmAndamento.Add(Canal, New Ligacao("", "", Canal, TipoDeLigacao.Recebida, "", New List(Of Contato), "", Serial, ProdutosLansaro.GravadorMultiLinhas, Now, Nothing, Now, Nothing, Nothing, False, False, "", 0, "", ""))
    End Sub

    Private Sub AtualizeLigacaoIniciada(ByVal Canal As Integer)
        If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Lig As Ligacao = Me._DicDeLigacoesEmAndamento.Item(Canal)
            Lig.IniciouGravacao = True
            Me._DicDeLigacoesEmAndamento.Item(Canal) = Lig
        End If
    End Sub

    ''' <summary>
    ''' Compares calendar days as yyyyMMdd numbers, not 24 elapsed hours. A recording started at
    ''' 23:59 and checked at 00:01 counts as expired after two minutes. It always returns False
    ''' outside 24h mode.
    ''' </summary>
    Private Function Estourou24Horas(ByVal DataInicio As DateTime) As Boolean
        If Not Me._ConfiguracaoGravacao.Grava24h Then Return False

        'verifica se estourou 24 hrs desde o início da gravação da ligação
        Return (CInt(DataInicio.ToString("yyyyMMdd")) < CInt(DateTime.Now.ToString("yyyyMMdd")))
    End Function

    ''' <summary>
    ''' The two flags choose the mode. With neither set, the entry is created and registered once
    ''' per channel. With the stop flag, end date, end time and caller ID are filled in, sent one
    ''' last time and the entry removed. With the caller-ID flag, an existing entry gets the current
    ''' caller ID and is sent again.
    ''' </summary>
    Private Sub AtualizeLigacaoEmAndamento(ByVal Ligacao As Ligacao, ByVal ehStop As Boolean, ByVal ehBina As Boolean)
        Dim LigacaoEmAndamento As LigacaoEmAndamento

        ' The ContainsKey guard keeps a second start on the same channel from adding a duplicate
        ' key. That can happen after TrateBina has already created the entry.
        If Not ehBina AndAlso Not ehStop AndAlso Not _DicLigacoesEmCursoXml.ContainsKey(Ligacao.NumeroDoCanal) Then
            Me._DicLigacoesEmCursoXml.Add(Ligacao.NumeroDoCanal, New LigacaoEmAndamento(Ligacao.NumeroDoCanal, Ligacao.DataDeInicioLigacao.ToString("dd/MM/yyyy"), "", Ligacao.HoraInicioLigacao.ToString("HH:mm:ss"), "", ProdutosLansaro.GravadorMultiLinhas, "", ""))
            ObtenhaServicoDeLigacao().RegistreLigacaoEmAndamento(Me._DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal))
        End If

        If ehStop AndAlso _DicLigacoesEmCursoXml.ContainsKey(Ligacao.NumeroDoCanal) Then
            LigacaoEmAndamento = _DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal)
            LigacaoEmAndamento.DataFimLigacao = Ligacao.DataDeFimDaLigacao.ToString("dd/MM/yyyy")
            LigacaoEmAndamento.HoraFimLigacao = Ligacao.HoraDeFimDaLigacao.ToString("HH:mm:ss")
            LigacaoEmAndamento.Bina = UtilBina.ObtenhaBinaMultiLinhas(Ligacao.ListaDeBinas, Ligacao.TipoLigacao)

            _DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal) = LigacaoEmAndamento
            ObtenhaServicoDeLigacao().RegistreLigacaoEmAndamento(_DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal))
            _DicLigacoesEmCursoXml.Remove(Ligacao.NumeroDoCanal)
        End If

        ' For a call opened by caller ID, TrateBina creates the entry without sending it. The
        ' first send happens here, with the caller ID already filled in.
        If ehBina AndAlso _DicLigacoesEmCursoXml.ContainsKey(Ligacao.NumeroDoCanal) Then
            LigacaoEmAndamento = _DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal)
            LigacaoEmAndamento.Bina = UtilBina.ObtenhaBinaMultiLinhas(Ligacao.ListaDeBinas, Ligacao.TipoLigacao)
            _DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal) = LigacaoEmAndamento
            ObtenhaServicoDeLigacao().RegistreLigacaoEmAndamento(_DicLigacoesEmCursoXml.Item(Ligacao.NumeroDoCanal))
        End If
    End Sub

    ''' <summary>
    ''' The first packet of an accumulation stores its stripped bytes directly. Later packets grow
    ''' the array and append. With 1024 stored bytes and a 1026-byte packet, Qtd is 1024, the array
    ''' grows to 2048, and the new audio is copied starting at offset 1024.
    ''' </summary>
    Private Sub AtualizeBuffersNaoEnviados(ByVal Canal As Integer, ByVal BufferAtual() As Byte, ByVal Qtde As Integer)
        If Not Me._DicDeBuffersNaoEnviados.ContainsKey(Canal) Then
            Me._DicDeBuffersNaoEnviados.Add(Canal, ObtenhaBufferSemOverHead(BufferAtual, Qtde))
        Else
            Dim ListaDeBuffers As Byte() = Me._DicDeBuffersNaoEnviados.Item(Canal)
            Dim BuffAtualSemOverHead As Byte() = ObtenhaBufferSemOverHead(BufferAtual, Qtde)
            Dim Qtd As Integer = Qtde - 2

            'Preserva o conteúdo do ByteArray e inclui a nova quantidade de bytes no array
            ReDim Preserve ListaDeBuffers(ListaDeBuffers.Length + (Qtd - 1))

            ' The copy target offset equals the old length, because the array was just grown by
            ' exactly Qtd bytes.
            System.Buffer.BlockCopy(BuffAtualSemOverHead, 0, ListaDeBuffers, ListaDeBuffers.Length - Qtd, Qtd)
            Me._DicDeBuffersNaoEnviados.Item(Canal) = ListaDeBuffers
        End If
    End Sub

    ''' <summary>
    ''' Returns Quantidade minus 2 bytes, copied from index 2 onwards. For a 1026-byte packet
    ''' Quantidade becomes 1023, the array gets indexes 0 to 1023, and 1024 bytes are copied from
    ''' positions 2 to 1025.
    ''' </summary>
    Private Function ObtenhaBufferSemOverHead(ByVal Buff As Byte(), ByVal Quantidade As Integer) As Byte()
        Dim bffAudio As Byte()

        'Remove OverHead do Buffer
        Quantidade -= 2

        'Remove os dois primeiros bytes referentes ao canal e (0-7) e tipo de protocolo
        Quantidade = Quantidade - 1
        ReDim Preserve bffAudio(Quantidade)
        System.Buffer.BlockCopy(Buff, 2, bffAudio, 0, (Quantidade + 1))
        Return bffAudio
    End Function

    ''' <summary>
    ''' A channel with a conflict entry holding a single serial is not blocked. The entry alone is
    ''' not enough; it must hold two or more serials.
    ''' </summary>
    Private Function CanalEstaEmConflito(ByVal Canal As Integer) As Boolean
        If _DicDeCanaisEmConflito.ContainsKey(Canal) AndAlso _DicDeCanaisEmConflito.Item(Canal).Count > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the first serial whose list holds the channel, or an empty string when no stop
    ''' packet has yet mapped it. New calls on an unmapped channel therefore start with an empty
    ''' serial.
    ''' </summary>
    Private Function ObtenhaSerialHardwareDicDeCanaisPorSerial(ByVal Canal As Integer) As String
        Dim LC As List(Of Integer)
        For Each Serial As String In _DicDeCanalPorSerial.Keys
            LC = _DicDeCanalPorSerial.Item(Serial)
            For Each chave As Integer In LC
                If chave = Canal Then
                    Return Serial
                End If
            Next
        Next
        Return String.Empty
    End Function

    Private Sub TrateStop(ByVal Buffer() As Byte, ByVal Canal As Integer, Optional ByVal ehPercaDeConexao As Boolean = False, Optional ByVal ehDesconexaoCaboTelefone As Boolean = False,
                          Optional ByVal ehEstouroTempoMaximo As Boolean = False)
        Dim chamada As Ligacao = Nothing
        Try
            ' Real stop packets are longer than one byte, and only they update the serial map and
            ' the conflict lists. Internally generated stops pass a one-byte array to skip this
            ' step.
            If Buffer.Length > 1 Then
                Dim SerialHardware As String = UtilBuffer.ObtenhaSerialBufferDeStop(Buffer)
                AdicioneCanalDoSerial(SerialHardware, Canal)
                VerifiqueChoqueDeCanais(SerialHardware, Canal)
            End If
            ' A stop on a channel with no call still updates the serial maps above, but finalizes
            ' nothing.
            If Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
                chamada = Me._DicDeLigacoesEmAndamento.Item(Canal)

                'Verifica se o Stop recebido se trata de uma gravação válida ou lixo enviado pela placa de áudio
                If Not FinalizaChamadaRecebida(chamada, ehPercaDeConexao) Then Exit Sub

                ' The call, the buffer and the three flags travel in an object array.
                ' FinalizeGravacao reads slots 0 to 4 in this order.
                Dim Param(5) As Object
                Param(0) = chamada
                Param(1) = Buffer
                Param(2) = ehPercaDeConexao
                Param(3) = ehDesconexaoCaboTelefone
                Param(4) = ehEstouroTempoMaximo
                FinalizeGravacao(Param)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When this returns False the call stays in the dictionary and keeps recording. In 24h mode
    ''' with audio started, an ordinary stop is ignored unless the day has changed, while connection
    ''' loss always ends the call. A caller-ID-only call without audio ends only once it is at least
    ''' 30 seconds old.
    ''' </summary>
    Private Function FinalizaChamadaRecebida(ByVal Chamada As Ligacao, ByVal ehPercaCon As Boolean) As Boolean
        If Chamada.IniciouGravacao() Then
            If _ConfiguracaoGravacao.Grava24h Then
                'Caso o hardware tenha caído, e o cliente tenha marcado para sempre break, vamos gravar a ligação de qualquer jeito
                If ehPercaCon Then
                    Return True
                Else
                    Return Estourou24Horas(Chamada.DataDeInicioLigacao)
                End If
            Else
                Return True
            End If
        Else
            'Se o Stop for recebido dentro de 30 segundos após o Inico do WAV, o áudio será descartado, pois provavelmente não tem informação útil.
            Return DateDiff(DateInterval.Second, Chamada.DataDeInicioLigacao, Now()) >= 30
        End If
    End Function

    ''' <summary>
    ''' The order of steps carries meaning. The occurrence code is set before anything is persisted.
    ''' The call leaves the dictionary first, so new audio on the channel opens a new call. Pending
    ''' audio is written before the WAV is closed, and the end time is set before the call is
    ''' reported and stored.
    ''' </summary>
    Private Sub FinalizeGravacao(ByVal Param)
        Try
            Dim Canal As Integer
            Dim Buffer() As Byte
            Dim ligacao As Ligacao
            Dim ehPercaCon As Boolean
            Dim ehDesconCabTel As Boolean
            Dim ehEstouroTempoMax As Boolean

            ligacao = Param(0)
            Canal = ligacao.NumeroDoCanal
            Buffer = Param(1)
            ehPercaCon = CType(Param(2), Boolean)
            ehDesconCabTel = CType(Param(3), Boolean)
            ehEstouroTempoMax = CType(Param(4), Boolean)

            ' Each step catches and logs its own failures, so one failing step does not prevent
            ' the later ones from running.
            If Not ligacao Is Nothing Then
                ColoqueOcorrenciaGravacao(ligacao, ehPercaCon, ehDesconCabTel, ehEstouroTempoMax)
                RemovaLigacaoDoDicionarioDeLigacoes(Canal)
                RemovaTimerBinaIntegracao(Canal)
                EnvieBuffersQueNaoForamEnviadosFinalizacao(ligacao)
                AtualizeDataEHoraFimLigacao(ligacao, Buffer, Canal)
                FinalizaArquivoWav(ligacao)
                AtualizaSupervisoresIntegracao(ligacao)
                AtualizeXmlLigacaoEmAndamento(ligacao)
                GraveNoBancoDeDados(ligacao)
                GereLogPercaConexao(ehPercaCon, ligacao)
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub RemovaTimerBinaIntegracao(ByVal Canal As Integer)
        If _DicTimerBinaIntegracao.ContainsKey(Canal) Then
            _DicTimerBinaIntegracao.Remove(Canal)
        End If
    End Sub

    ''' <summary>
    ''' When several flags are set, only one code is kept, in this priority: connection loss, then
    ''' wire disconnection, then maximum duration. A call with both connection loss and wire
    ''' disconnection is recorded as connection loss.
    ''' </summary>
    Private Sub ColoqueOcorrenciaGravacao(ByRef LigacaoEmCurso As Ligacao, ByVal ehPercaDeConexao As Boolean,
                                          ByVal ehDesconexaoCaboTelefone As Boolean, ByVal ehEstouroTempoMaximo As Boolean)
        Try
            If ehPercaDeConexao Then
                LigacaoEmCurso.CodigoOcorrenciaDuranteGravacao = OcorrenciasLansaroMultilinhas.PercaDeConexao
            ElseIf ehDesconexaoCaboTelefone Then
                LigacaoEmCurso.CodigoOcorrenciaDuranteGravacao = OcorrenciasLansaroMultilinhas.FioTelefoneDesconectado
            ElseIf ehEstouroTempoMaximo Then
                LigacaoEmCurso.CodigoOcorrenciaDuranteGravacao = OcorrenciasLansaroMultilinhas.EstouroTempoMaximo
            Else
                LigacaoEmCurso.CodigoOcorrenciaDuranteGravacao = OcorrenciasLansaroMultilinhas.SemOcorrencia
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub RemovaLigacaoDoDicionarioDeLigacoes(ByVal Canal As Integer)
        Try
            If Not _DicDeLigacoesEmAndamento Is Nothing Then
                If _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
                    _DicDeLigacoesEmAndamento.Remove(Canal)
                End If
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub EnvieBuffersQueNaoForamEnviadosFinalizacao(ByVal LigacaoEmCurso As Ligacao)
        Try
            If LigacaoEmCurso Is Nothing Then Exit Sub
            VerifiqueBuffersQueAindaNaoForamEnviados(LigacaoEmCurso)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub AtualizeDataEHoraFimLigacao(ByRef Ligacao As Ligacao, ByVal Buffer() As Byte, ByVal Canal As Integer)
        Try
            AtualizeLigacaoStop(Ligacao, Canal, Buffer)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub FinalizaArquivoWav(ByVal Ligacao As Ligacao)
        Try
            ' The minimum-duration result is decided here from the start time. The same rule gates
            ' the database insert in GraveNoBancoDeDados.
            Ligacao.FinalizeArquivoWav(False, LigacaoRespeitouTempoMinimoDeLigacao(Ligacao.DataDeInicioLigacao), _ConfiguracaoMultiLinhas)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub AtualizaSupervisoresIntegracao(ByVal LigacaoEmCurso As Ligacao)
        Try
            'Só envia msg UDP Integração com Bina se o Tipo de Ligação for válida(Entrante ou Identificada)
            If DateDiff(DateInterval.Second, LigacaoEmCurso.DataDeInicioLigacao, Now()) < 20 Then
                ' Only calls shorter than 20 seconds reach this branch, and only when their type
                ' is not the caller-ID-opened one. The caller-ID message is always sent before the
                ' call-finished message, which carries the file name joined to the configured
                ' audio path.
                If LigacaoEmCurso.TipoLigacao <> TipoDeLigacao.Receptora Then
                    Dim Bina As String = UtilBina.ObtenhaBinaMultiLinhas(LigacaoEmCurso.ListaDeBinas, LigacaoEmCurso.TipoLigacao)
                    ObtenhaServicoDeIntegracao.EnvieMsgBinaRecebida(LigacaoEmCurso.NumeroDoCanal, Bina)
                End If
            End If

            ObtenhaServicoDeIntegracao.EnvieMsgChamadaFinalizada(LigacaoEmCurso.NumeroDoCanal, System.IO.Path.Combine(_ConfiguracaoGravacao.CaminhoArquivoDeAudio, LigacaoEmCurso.NomeDoArquivo))
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub AtualizeXmlLigacaoEmAndamento(ByVal Lig As Ligacao)
        Try
            AtualizeLigacaoEmAndamento(Lig, True, False)
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub GraveNoBancoDeDados(ByVal LigacaoEmCurso As Ligacao)
        'Grava dados no banco
        Try
            ' The insert runs after FinalizaArquivoWav, so the name checked is the one the call
            ' holds once its file is closed. Names containing .rec and calls at or below the
            ' minimum duration are not stored.
            If Not LigacaoEmCurso.NomeDoArquivo.Contains(".rec") AndAlso LigacaoRespeitouTempoMinimoDeLigacao(LigacaoEmCurso.DataDeInicioLigacao) Then
                ObtenhaServicoDeLigacao().CadastreLigacao(0, LigacaoEmCurso, "")
            End If
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Sub GereLogPercaConexao(ByVal ehPercaDeConexao As Boolean, ByVal Ligacao As Ligacao)
        If ehPercaDeConexao Then
            'Gera log do arquivo que estava sendo gravado antes do hardware ser desconectado
            UtilLogSistema.GereLog("Perca de Conexão com o Hardware, Arquivo que estava sendo gravado: " & Ligacao.NomeDoArquivo, ProdutosLansaro.GravadorMultiLinhas)
        End If
    End Sub

    ''' <summary>
    ''' The end date and time are set right before the call is reported and stored. A stop packet
    ''' supplies its own serial. Otherwise the serial comes from the map.
    ''' </summary>
    Private Sub AtualizeLigacaoStop(ByRef LigacaoEmCurso As Lansaro_Componentes.ObjetosDeNegocio.Ligacao, ByVal Canal As Integer,
                                    ByVal Buffer() As Byte)
        'Altera Data e Hora Fim da Ligação
        LigacaoEmCurso.DataDeFimDaLigacao = Now()
        LigacaoEmCurso.HoraDeFimDaLigacao = Now()

        'Recupera e atualiza o serial da ligação com relação ao Canal do Stop
        If Buffer.Length > 1 Then
            LigacaoEmCurso.SerialDoHardware = UtilBuffer.ObtenhaSerialBufferDeStop(Buffer)
            'Registra serial 0 como lixo para depois excluir registros inválidos no banco.
            If LigacaoEmCurso.SerialDoHardware.Length > 10 Then LigacaoEmCurso.SerialDoHardware = "0"
        Else
            ' Exit For leaves only the inner loop. When several serials list this channel, the
            ' last one enumerated is kept. A channel absent from the map keeps the serial set when
            ' the call was created.
            For Each Serial As String In _DicDeCanalPorSerial.Keys
                For Each Chave As Integer In _DicDeCanalPorSerial.Item(Serial)
                    If Chave = Canal Then
                        LigacaoEmCurso.SerialDoHardware = Serial
                        Exit For
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes whatever has accumulated below the flush threshold, so the tail of the audio reaches
    ''' the file before it is closed. The entry is removed afterwards.
    ''' </summary>
    Private Sub VerifiqueBuffersQueAindaNaoForamEnviados(ByVal LigacaoEmCurso As Ligacao)
        If LigacaoEmCurso Is Nothing Then Exit Sub

        If Me._DicDeBuffersNaoEnviados IsNot Nothing AndAlso _DicDeBuffersNaoEnviados.ContainsKey(LigacaoEmCurso.NumeroDoCanal) Then
            LigacaoEmCurso.EscrevaBufferArquivoWav(_DicDeBuffersNaoEnviados.Item(LigacaoEmCurso.NumeroDoCanal),
                                                   _DicDeBuffersNaoEnviados.Item(LigacaoEmCurso.NumeroDoCanal).Length)
            _DicDeBuffersNaoEnviados.Remove(LigacaoEmCurso.NumeroDoCanal)
        End If
    End Sub

    ''' <summary>
    ''' Measured in seconds, and the comparison is strict. With a minimum of 5, a call of exactly 5
    ''' seconds fails. A minimum of 0 or less, or no configuration at all, accepts every call.
    ''' </summary>
    Private Function LigacaoRespeitouTempoMinimoDeLigacao(ByVal InicioDaLigacao As DateTime) As Boolean
        Dim TempoDecorrido As Integer = 0
        If _ConfiguracaoGravacao IsNot Nothing AndAlso _ConfiguracaoGravacao.TempoDuracaoMinimaGravacao > 0 Then
            'Obtém tempo em Segundos da ligação 
            TempoDecorrido = DateDiff(DateInterval.Second, InicioDaLigacao, Now())
            Return TempoDecorrido > _ConfiguracaoGravacao.TempoDuracaoMinimaGravacao
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Measured in minutes, and the comparison is inclusive. With a maximum of 60, a call started
    ''' at 10:00 is ended on the first audio packet at or after 11:00. A maximum of 0 or less
    ''' disables the limit.
    ''' </summary>
    Private Function LigacaoEstourouTempoMaximoDeLigacao(ByVal InicioDaLigacao As DateTime) As Boolean
        Dim TempoDecorrido As Integer = 0
        If _ConfiguracaoGravacao IsNot Nothing AndAlso _ConfiguracaoGravacao.TempoDuracaoMaximaGravacao > 0 Then
            'Obtém quantidade de minutos da ligação 
            TempoDecorrido = DateDiff(DateInterval.Minute, InicioDaLigacao, Now())
            Return TempoDecorrido >= _ConfiguracaoGravacao.TempoDuracaoMaximaGravacao
        Else
            Return False
        End If
    End Function

    Private Sub TrateBina(ByVal Buffer() As Byte, ByVal Canal As Integer)
        Dim Posicao As String = ""

        ' A stale caller-ID-only call is closed first, so the new caller ID opens a new call
        ' instead of joining it. For example, one 12 seconds old without audio is finalized and
        ' removed, and the new-call branch below runs.
        VerifiqueSeEhBinaDeOutraLigacao(Canal)
        If RejeitaBina(Canal) Then Exit Sub

        Dim Lig As Ligacao
        If Not _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            ' A call opened by caller ID gets its WAV file immediately, before any audio arrives.
            ' The in-progress entry is created here but only sent through
            ' AtualizeDicionarioDeLigacoes, with the caller ID already attached.
            _DicDeLigacoesEmAndamento.Add(Canal, New Ligacao(0, "", Canal, TipoDeLigacao.Receptora, "", New List(Of Contato), "", "", ProdutosLansaro.GravadorMultiLinhas, Now, Nothing, Now, Date.Now, 0, False, False, "", 0, "", ""))
            _DicDeLigacoesEmAndamento.Item(Canal).InicieArquivoWav(UtilDiretorio.ObtenhaDiretorioDoDia(_ConfiguracaoGravacao.CaminhoArquivoDeAudio), ProdutosLansaro.GravadorMultiLinhas)
            Lig = _DicDeLigacoesEmAndamento.Item(Canal)
            ' Byte 3 is the position, stored as text (a value of 2 becomes "2"). Byte 4 is the
            ' value kept with it.
            Posicao = Buffer(3)
            Lig.AdicioneBina(New BinaMultiLinha(Posicao, Buffer(4), Now))

            If Not _DicLigacoesEmCursoXml.ContainsKey(Lig.NumeroDoCanal) Then
                Me._DicLigacoesEmCursoXml.Add(Lig.NumeroDoCanal, New LigacaoEmAndamento(Lig.NumeroDoCanal, Lig.DataDeInicioLigacao.ToString("dd/MM/yyyy"), "", Lig.HoraInicioLigacao.ToString("HH:mm:ss"), "", ProdutosLansaro.GravadorMultiLinhas, "", ""))
            End If

            AtualizeDicionarioDeLigacoes(Canal, Lig)
        Else
            Lig = _DicDeLigacoesEmAndamento.Item(Canal)
            Posicao = Buffer(3)
            Lig.AdicioneBina(New BinaMultiLinha(Posicao, Buffer(4), Now))
            AtualizeDicionarioDeLigacoes(Canal, Lig)
            ' Starting from the second caller-ID packet of a call, the channel's integration timer
            ' is created or restarted.
            AtualizeDicionarioTimerBinaIntegracao(Canal)
        End If
    End Sub

    Private Function RejeitaBina(ByVal Canal As Integer) As Boolean
        If Not _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then Return False

        Dim Ligacao As Ligacao = _DicDeLigacoesEmAndamento.Item(Canal)
        If Ligacao Is Nothing Then Return False

        ' Caller ID is accepted while no audio has started, or during the first 20 seconds of a
        ' recording call. A call that has been recording for 25 seconds rejects it.
        If Not Ligacao.IniciouGravacao OrElse (DateDiff(DateInterval.Second, Ligacao.DataDeInicioLigacao, Now) < 20) Then Return False

        Return True
    End Function

    Private Sub VerifiqueSeEhBinaDeOutraLigacao(ByVal Canal As Integer)
        If Not _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then Exit Sub

        Dim Ligacao As Ligacao = _DicDeLigacoesEmAndamento.Item(Canal)
        If Ligacao Is Nothing Then Exit Sub
        If Ligacao.IniciouGravacao() Then Exit Sub

        ' Only calls without audio that are at least 10 seconds old are finalized here. The call
        ' passes straight to FinalizeGravacao, skipping the acceptance rules in
        ' FinalizaChamadaRecebida.
        If DateDiff(DateInterval.Second, Ligacao.DataDeInicioLigacao, Now) >= 10 Then
            Dim Param(5) As Object
            Dim buff(0) As Byte
            Param(0) = Ligacao
            Param(1) = buff
            Param(2) = False
            Param(3) = False
            Param(4) = False
            FinalizeGravacao(Param)
        End If
    End Sub

    ''' <summary>
    ''' The timer is created with the current call and the integration service. Each later caller ID
    ''' restarts the same timer rather than adding another.
    ''' </summary>
    Private Sub AtualizeDicionarioTimerBinaIntegracao(ByVal Canal As Integer)
        If Not _DicTimerBinaIntegracao.ContainsKey(Canal) Then
            If _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
                Dim Ligacao As Ligacao = _DicDeLigacoesEmAndamento.Item(Canal)
                _DicTimerBinaIntegracao.Add(Canal, New TimerBinaIntegracao(Ligacao, ObtenhaServicoDeIntegracao))
            End If
        Else
            Dim Temporizador As TimerBinaIntegracao = _DicTimerBinaIntegracao.Item(Canal)
            Temporizador.ReinicieTimer()
            _DicTimerBinaIntegracao.Item(Canal) = Temporizador
        End If
    End Sub

    Private Sub VerificaSeRemovaLigDicBinaIntegracao(ByVal Canal As Integer)
        If _DicTimerBinaIntegracao.ContainsKey(Canal) AndAlso _DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Dim Ligacao1 = _DicDeLigacoesEmAndamento.Item(Canal)
            Dim Ligacao2 = _DicTimerBinaIntegracao.Item(Canal).Ligacao
            If Ligacao1 IsNot Nothing AndAlso Ligacao2 IsNot Nothing Then
                If Not String.Equals(Ligacao1.NomeDoArquivo, Ligacao2.NomeDoArquivo, StringComparison.CurrentCultureIgnoreCase) Then
                    _DicTimerBinaIntegracao.Remove(Canal)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every serial and channel pair in the map is rechecked on each real stop packet. Conflicts
    ''' anywhere are therefore refreshed, not only for the channel that just stopped.
    ''' </summary>
    Private Sub VerifiqueChoqueDeCanais(ByVal Serial As String, ByVal Canal As Integer)
        For Each SerialHardware As String In _DicDeCanalPorSerial.Keys
            For Each CanalDicCanal As Integer In _DicDeCanalPorSerial.Item(SerialHardware)
                ObtenhaCanaisEmConflito(SerialHardware, CanalDicCanal)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Collects every other serial that reports the same channel number. If serial A and serial B
    ''' both report channel 3, checking the pair A and 3 yields a list holding only B.
    ''' </summary>
    Private Sub ObtenhaCanaisEmConflito(ByVal Serial As String, ByVal Canal As Integer)
        Dim ListaDeCanaisEmConflito As New List(Of String)
        For Each SerialHardware As String In _DicDeCanalPorSerial.Keys
            If Not String.Equals(SerialHardware, Serial) Then
                For Each CanalDicCanal As Integer In _DicDeCanalPorSerial.Item(SerialHardware)
                    If CanalDicCanal.Equals(Canal) Then
                        ListaDeCanaisEmConflito.Add(SerialHardware)
                    End If
                Next
            End If
        Next
        MonteMsgCanaisEmConflito(ListaDeCanaisEmConflito, Canal, Serial)
    End Sub

    ''' <summary>
    ''' The leading comma in SerialCanalRep is stripped later by GereLogCanaisEmConflito.
    ''' </summary>
    Private Sub MonteMsgCanaisEmConflito(ByVal ListaDeSeriaisQuePossuemMesmoCanal As List(Of String), ByVal Canal As Integer, ByVal Serial As String)
        Dim SerialCanalRep As String = String.Empty
        If ListaDeSeriaisQuePossuemMesmoCanal.Count > 0 Then
            For Each SerialDoConflito As String In ListaDeSeriaisQuePossuemMesmoCanal
                SerialCanalRep = SerialCanalRep & ","
                SerialCanalRep = SerialCanalRep & SerialDoConflito
            Next

            ' The list passed in becomes the stored conflict list after this serial is added.
            ' Checking A and 3 stores B and A and logs the conflict. Checking B and 3 then finds B
            ' already present and logs nothing, so each conflict is logged only when a serial
            ' joins it.
            If Not _DicDeCanaisEmConflito.ContainsKey(Canal) Then
                'Verifica se os canais em andamento que estão em conflito são os logados depois, adiciona conflito ao dicionário, 
                'após evitar gravação de logs de saturação de logs
                ListaDeSeriaisQuePossuemMesmoCanal.Add(Serial)
                _DicDeCanaisEmConflito.Add(Canal, ListaDeSeriaisQuePossuemMesmoCanal)
                GereLogCanaisEmConflito(Canal, SerialCanalRep, Serial)
            ElseIf Not _DicDeCanaisEmConflito.Item(Canal).Contains(Serial) Then
                _DicDeCanaisEmConflito.Item(Canal).Add(Serial)
                GereLogCanaisEmConflito(Canal, SerialCanalRep, Serial)
            End If
        End If

        ' A channel that no other serial shares any more has its conflict entry dropped, which
        ' unblocks its audio.
        If ListaDeSeriaisQuePossuemMesmoCanal.Count <= 0 AndAlso _DicDeCanaisEmConflito.ContainsKey(Canal) Then
            _DicDeCanaisEmConflito.Remove(Canal)
        End If
    End Sub

    Private Sub GereLogCanaisEmConflito(ByVal Canal As Integer, ByVal SerialCanalRep As String, ByVal Serial As String)
        ' Substring(1) removes the comma placed before the first serial. A SerialCanalRep of ",B"
        ' and a serial of A give "Conflito canal 3 - seriais: B,A".
        Dim Msg As String = "Conflito canal " & Canal & " - seriais: " & If(SerialCanalRep.Length > 1, SerialCanalRep.Substring(1), SerialCanalRep) & "," & Serial
        UtilLogSistema.GereLog(Msg, ProdutosLansaro.GravadorMultiLinhas)
    End Sub

    ''' <summary>
    ''' Channels are added per serial without repeats. Repeated stop packets from the same unit
    ''' leave its list unchanged.
    ''' </summary>
    Private Sub AdicioneCanalDoSerial(ByVal Serial As String, ByVal Canal As Integer)
        If Not Me._DicDeCanalPorSerial.ContainsKey(Serial) Then
            Dim NovaListaDeCanais As New List(Of Integer)
            NovaListaDeCanais.Add(Canal)
            Me._DicDeCanalPorSerial.Add(Serial, NovaListaDeCanais)
        Else
            If Not Me._DicDeCanalPorSerial.Item(Serial).Contains(Canal) Then
                Me._DicDeCanalPorSerial.Item(Serial).Add(Canal)
            End If
        End If
    End Sub

    Private Sub GereOcorrenciaInicializacaoSoftwareGravacao()
        ObtenhaServicoOcorrencia().RegistreOcorrencia(New Ocorrencia(OcorrenciasLansaroMultilinhas.InicializacaoSistema, ProdutosLansaro.GravadorMultiLinhas, "", Now, Now, 0))
    End Sub

    ''' <summary>
    ''' Public counterpart of the start-up occurrence: it is registered with no serial and channel
    ''' 0.
    ''' </summary>
    Public Sub GereOcorrenciaFinalizacaoSoftwareGravacao()
        ObtenhaServicoOcorrencia().RegistreOcorrencia(New Ocorrencia(OcorrenciasLansaroMultilinhas.FinalizacaoSistema, ProdutosLansaro.GravadorMultiLinhas, "", Now, Now, 0))
    End Sub

    Private Function ObtenhaTipoOcorrencia(ByVal Hardware As ConexaoDeHardware) As Integer
        If Hardware.EstaConectado Then
            Return OcorrenciasLansaroMultilinhas.HardwareLigado
        Else
            Return OcorrenciasLansaroMultilinhas.HardwareDesligadoInesperadamente
        End If
    End Function

    ''' <summary>
    ''' A channel is refused only when the stored list marks it inactive. Unknown channels, or an
    ''' empty map after a failed load, count as enabled.
    ''' </summary>
    Private Function CanalEstaHabilitado(ByVal Canal As Integer) As Boolean
        Return Not _DicCanaisHabilitados.ContainsKey(Canal) OrElse _DicCanaisHabilitados.Item(Canal)
    End Function

    Private Sub CarregueDicionarioDeCanaisHabilitados()
        Try
            Dim servico As New Lansaro_Componentes.Servicos.ServicoDeCanal
            Dim lista As List(Of Canal) = servico.ObtenhaTodosOsCanais
            For Each cnl As Canal In lista
                ' The indexer overwrites, so if a channel number appears twice in the list, its
                ' last entry decides.
                _DicCanaisHabilitados(cnl.NumeroDoCanal) = cnl.EstaAtivo
            Next
        Catch ex As Exception
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try
    End Sub

    Private Function ObtenhaServicoOcorrencia() As Servicos.ServicoDeOcorrencia
        If Me._SrvDeOcorrencia Is Nothing Then
            Me._SrvDeOcorrencia = New Servicos.ServicoDeOcorrencia
        End If
        Return Me._SrvDeOcorrencia
    End Function
    Private Function ObtenhaServicoConexaoHardware() As ServicoDeConexaoDeHardware
        If Me._ServicoConHardware Is Nothing Then
            Me._ServicoConHardware = New ServicoDeConexaoDeHardware
        End If
        Return Me._ServicoConHardware
    End Function

    Private Function ObtenhaServicoDeLigacao() As Servicos.ServicoDeLigacao
        If Me._SrvDeLigacao Is Nothing Then
            Me._SrvDeLigacao = New Servicos.ServicoDeLigacao
        End If

        Return Me._SrvDeLigacao
    End Function

    Private Sub AtualizeDicionarioDeLigacoes(ByVal Canal As Integer, ByVal Ligacao As Ligacao)
        If Me._DicDeLigacoesEmAndamento IsNot Nothing AndAlso Me._DicDeLigacoesEmAndamento.ContainsKey(Canal) Then
            Me._DicDeLigacoesEmAndamento.Item(Canal) = Ligacao
            AtualizeLigacaoEmAndamento(Ligacao, False, True)
        End If
    End Sub

    Private Function ObtenhaConfiguracoesGravacao() As Lansaro_Componentes.ObjetosDeNegocio.ConfiguracaoGravacao
        Dim Srv As New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoGeral
        Return Srv.ObtenhaConfiguracaoDeGravacao()
    End Function

    ''' <summary>
    ''' The field is assigned here and again by the caller with the same value. A missing
    ''' configuration is logged, and the Nothing result then stops the UDP retry in the Catch block
    ''' of InicieGravacaoMultiLinhas.
    ''' </summary>
    Private Function ObtenhaConfiguracaoMultiLinhas() As Lansaro_Componentes.ObjetosDeNegocio.ConfiguracaoMultilinhas
        Dim Srv As New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoMultiLinhas()
        _ConfiguracaoMultiLinhas = Srv.ObtenhaConfiguracoesMultilinhas()

        If _ConfiguracaoMultiLinhas Is Nothing Then
            UtilLogSistema.GereLog("As configurações de gravação não foram efetuadas", ProdutosLansaro.GravadorMultiLinhas)
        End If

        Return _ConfiguracaoMultiLinhas
    End Function

    Private Function ObtenhaServicoDeIntegracao() As Lansaro_Componentes.ServicoDeIntegracao
        If Me._SrvIntegracao Is Nothing Then
            Me._SrvIntegracao = New ServicoDeIntegracao(ProdutosLansaro.GravadorMultiLinhas)
        End If

        Return Me._SrvIntegracao
    End Function
    Private Function ObtenhaUDPEscutaEmTempoReal() As UDPEscutaTempoReal
        If Me._UDPTempoReal Is Nothing Then
            Me._UDPTempoReal = New UDPEscutaTempoReal
        End If

        Return Me._UDPTempoReal
    End Function

    Private Function ObtenhaServicoDeNotificacao() As ServicoDeNotificacao
        If Me._ServicoDeNotificacao Is Nothing Then
            Me._ServicoDeNotificacao = New ServicoDeNotificacao
        End If

        Return Me._ServicoDeNotificacao
    End Function

    ''' <summary>
    ''' The list is requested for the Portuguese language setting.
    ''' </summary>
    Private Function ObtenhaConfiguracaoCanalGravacao() As List(Of Lansaro_Componentes.ObjetosDeNegocio.ConfiguracaoCanalGravacao)
        Dim Srv As New Lansaro_Componentes.Servicos.ServicoDeConfiguracaoGeral
        Return Srv.ObtenhaConfiguracaoCanalGravacao(IdiomasLansaro.PtBr)
    End Function
End Class
