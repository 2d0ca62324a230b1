Imports Lansaro_Componentes.Enumeradores

Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Uma ligação gravada: seus dados, as binas recebidas e o arquivo de áudio.
    ''' </summary>
    Public Class Ligacao

        ''' <summary>
        ''' Date and time are kept as separate properties. ServicoDePesquisaDeLigacao passes the
        ''' same Date value as both DataDeInicioLigacao and HoraInicioLigacao, and does the same for
        ''' the end.
        ''' </summary>
        Public Sub New(ByVal CodigoDaLigacao As String, ByVal NumeroDaBina As String, ByVal NumeroDoCanal As Integer, ByVal TipoLigacao As TipoDeLigacao,
                       ByVal Ramal As String, ByVal ListaDeContatos As List(Of Contato), ByVal Observacao As String, ByVal SerialDoHardware As String,
                       ByVal SoftwareGerador As ProdutosLansaro, ByVal DataDeInicioLigacao As Date, ByVal DataDeFimDaLigacao As Date,
                       ByVal HoraInicioLigacao As Date, ByVal HoraDeFimDaLigacao As Date, ByVal CodigoOcorrenciaDuranteGravacao As Integer,
                       ByVal IniciouGravacao As Boolean, ByVal ConverteuMp3 As Boolean, ByVal NomeDoArquivo As String, ByVal DuracaoEmSegundos As Integer,
                       ByVal DiretorioAudio As String, ByVal UsuarioLogado As String)
            Me.CodigoDaLigacao = CodigoDaLigacao
            Me.NumeroDaBina = NumeroDaBina
            Me.NumeroDoCanal = NumeroDoCanal
            Me.TipoLigacao = TipoLigacao
            Me.Ramal = Ramal
            Me.ListaDeContatos = ListaDeContatos
            Me.Observacao = Observacao
            Me.SerialDoHardware = SerialDoHardware
            Me.SoftwareGerador = SoftwareGerador
            Me.DataDeInicioLigacao = DataDeInicioLigacao
            Me.DataDeFimDaLigacao = DataDeFimDaLigacao
            Me.HoraInicioLigacao = HoraInicioLigacao
            Me.HoraDeFimDaLigacao = HoraDeFimDaLigacao
            Me.CodigoOcorrenciaDuranteGravacao = CodigoOcorrenciaDuranteGravacao
            Me.IniciouGravacao = IniciouGravacao
            Me.ConverteuMp3 = ConverteuMp3
            Me.NomeDoArquivo = NomeDoArquivo
            Me.DuracaoEmSegundos = DuracaoEmSegundos
            Me.DiretorioAudio = DiretorioAudio
            Me.UsuarioLogado = UsuarioLogado
        End Sub

        Public Property CodigoDaLigacao As String
        Public Property NumeroDaBina As String
        Public Property NumeroDoCanal As Integer
        Public Property TipoLigacao As TipoDeLigacao
        Public Property Ramal As String
        Public Property ListaDeContatos As List(Of Contato)
        Public Property Observacao As String
        Public Property SerialDoHardware As String
        Public Property SoftwareGerador As ProdutosLansaro
        Public Property DataDeInicioLigacao As Date
        Public Property DataDeFimDaLigacao As Date
        Public Property HoraInicioLigacao As Date
        Public Property HoraDeFimDaLigacao As Date
        Public Property CodigoOcorrenciaDuranteGravacao As Integer
        Public Property IniciouGravacao As Boolean
        Public Property ConverteuMp3 As Boolean
        Public Property NomeDoArquivo As String
        Public Property DuracaoEmSegundos As Integer
        Public Property DiretorioAudio As String
        Public Property UsuarioLogado As String
        ''' <summary>
        ''' Not set by the constructor, so it starts as False.
        ''' </summary>
        Public Property AtualizouDataInicioChamadaRecebida As Boolean
        ''' <summary>
        ''' Each instance starts with its own empty list, filled only through AdicioneBina.
        ''' </summary>
        Public Property ListaDeBinas As New List(Of BinaMultiLinha)

        ''' <summary>
        ''' O nome do produto que gravou (códigos 1 Monolinha USB, 2 Multilinhas, 5 Liner).
        ''' </summary>
        Public ReadOnly Property DescricaoSoftwareGerador As String
            Get
                ' The enum is read as its integer code. Codes 1, 2 and 5 get a fixed text. Any
                ' other value falls back to ToString, which gives the member name, or the bare
                ' number when the value has no named member.
                Select Case CInt(SoftwareGerador)
                    Case 1 : Return "Gravador Monolinha USB"
                    Case 2 : Return "Gravador Multilinhas"
                    Case 5 : Return "Gravador Liner"
                    Case Else : Return SoftwareGerador.ToString()
                End Select
            End Get
        End Property

        Public ReadOnly Property DescricaoOcorrencia As String
            Get
                ' Uses the same per-product table as Ocorrencia, so a code outside that product's
                ' list gives "".
                Return Ocorrencia.ObtenhaDescricao(SoftwareGerador, CodigoOcorrenciaDuranteGravacao)
            End Get
        End Property

        Public Sub AdicioneBina(ByVal Bina As BinaMultiLinha)
            ListaDeBinas.Add(Bina)
            ' NumeroDaBina is rebuilt from the whole list and TipoLigacao on every call. A value
            ' set earlier through the constructor or directly is overwritten.
            NumeroDaBina = Utilidades.UtilBina.ObtenhaBinaMultiLinhas(ListaDeBinas, TipoLigacao)
        End Sub

        ''' <summary>
        ''' Começa a gravação: um arquivo .rec na pasta do dia, com o cabeçalho WAV (PCM 8 kHz, 16 bits,
        ''' mono) ainda sem tamanho. NomeDoArquivo fica relativo à pasta das gravações
        ''' (yyyy_MM_dd/nome.rec), com o nome de UtilArquivoWavLansaro.ObtenhaNomeDoArquivo.
        ''' </summary>
        Public Sub InicieArquivoWav(ByVal Diretorio As String, ByVal Produto As ProdutosLansaro)
            ' Both are assigned before the name is built, so the object handed to
            ' ObtenhaNomeDoArquivo already carries the new product and folder.
            SoftwareGerador = Produto
            DiretorioAudio = Diretorio
            ' Only the last folder segment is kept. For example, Diretorio D:\Audio\Dia gives
            ' Dia\nome.rec. A Diretorio ending in a separator gives an empty segment.
            NomeDoArquivo = Path.Combine(Path.GetFileName(Diretorio), Utilidades.UtilArquivoWavLansaro.ObtenhaNomeDoArquivo(Me) & ".rec")
            ' Creates or overwrites the file with just the 44-byte header, both size fields 0.
            ' Later writes append after it.
            File.WriteAllBytes(ObtenhaCaminhoDoArquivo(), ObtenhaCabecalhoWav(0))
        End Sub

        Public Sub EscrevaBufferArquivoWav(ByVal Buffer() As Byte, ByVal Quantidade As Integer)
            ' Opens and closes the file on each call; FileMode.Append always writes at the end.
            ' The path comes from DiretorioAudio and NomeDoArquivo, so InicieArquivoWav must have
            ' run first.
            Using Arquivo As New FileStream(ObtenhaCaminhoDoArquivo(), FileMode.Append)
                Arquivo.Write(Buffer, 0, Quantidade)
            End Using
        End Sub

        ''' <summary>
        ''' Fecha a gravação que está em DiretorioAudio: com MantenhaArquivo o .rec ganha o tamanho no
        ''' cabeçalho e vira o .wav (com a bina atual no nome); sem ele o .rec é apagado e NomeDoArquivo
        ''' continua .rec.
        ''' </summary>
        Public Sub FinalizeArquivoWav(ByVal PossuiFsk As Boolean, ByVal MantenhaArquivo As Boolean, ByVal Configuracao As ConfiguracaoMultilinhas)
            ' The .rec path is computed before NomeDoArquivo changes below.
            Dim ArquivoRec As String = ObtenhaCaminhoDoArquivo()
            If Not MantenhaArquivo Then
                File.Delete(ArquivoRec)
                Exit Sub
            End If
            ' Data size is the file length minus the 44 header bytes. For example, 160044 bytes
            ' gives 160000. CInt throws once the length no longer fits an Integer.
            Dim TamanhoDoAudio As Integer = CInt(New FileInfo(ArquivoRec).Length) - 44
            ' FileMode.Open starts at position 0, so only the first 44 bytes are replaced and the
            ' audio stays untouched.
            Using Arquivo As New FileStream(ArquivoRec, FileMode.Open)
                Arquivo.Write(ObtenhaCabecalhoWav(TamanhoDoAudio), 0, 44)
            End Using
            ' The name is rebuilt now, so binas added during the call can make it differ from the
            ' .rec name.
            Dim NomeWav As String = Utilidades.UtilArquivoWavLansaro.ObtenhaNomeDoArquivo(Me) & ".wav"
            ' File.Move throws if a file with that .wav name already exists in the folder.
            File.Move(ArquivoRec, Path.Combine(DiretorioAudio, NomeWav))
            NomeDoArquivo = Path.Combine(Path.GetFileName(DiretorioAudio), NomeWav)
            ' There are 16000 bytes per second (8000 samples of 2 bytes, mono), and integer
            ' division truncates: 160000 gives 10, and 24000 gives 1.
            DuracaoEmSegundos = TamanhoDoAudio \ 16000
        End Sub

        Private Function ObtenhaCaminhoDoArquivo() As String
            ' Joins DiretorioAudio with what ObtenhaNomeSemPasta returns for the relative
            ' NomeDoArquivo.
            Return Path.Combine(DiretorioAudio, Utilidades.UtilArquivoWavLansaro.ObtenhaNomeSemPasta(NomeDoArquivo))
        End Function

        Private Shared Function ObtenhaCabecalhoWav(ByVal TamanhoDoAudio As Integer) As Byte()
            ' BinaryWriter writes integers little-endian, and byte arrays raw with no length
            ' prefix. That makes exactly 44 bytes: 4+4+8+4+2+2+4+4+2+2+4+4.
            Using Memoria As New MemoryStream(), Escritor As New BinaryWriter(Memoria)
                Escritor.Write(Text.Encoding.ASCII.GetBytes("RIFF"))
                ' RIFF size is the file size minus 8: 44 - 8 + data = 36 + data.
                Escritor.Write(36 + TamanhoDoAudio)
                Escritor.Write(Text.Encoding.ASCII.GetBytes("WAVEfmt "))
                ' This is the fmt chunk length; the fields after it are format 1 (PCM), 1 channel,
                ' 8000 Hz, 16000 bytes/s, block align 2 and 16 bits.
                Escritor.Write(16)
                Escritor.Write(CShort(1))
                Escritor.Write(CShort(1))
                Escritor.Write(8000)
                Escritor.Write(16000)
                Escritor.Write(CShort(2))
                Escritor.Write(CShort(16))
                Escritor.Write(Text.Encoding.ASCII.GetBytes("data"))
                Escritor.Write(TamanhoDoAudio)
                Return Memoria.ToArray()
            End Using
        End Function

    End Class

End Namespace
