Imports Lansaro_Componentes.Enumeradores

Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Uma ligação gravada: seus dados, as binas recebidas e o arquivo de áudio.
    ''' </summary>
    Public Class Ligacao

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
        Public Property AtualizouDataInicioChamadaRecebida As Boolean
        Public Property ListaDeBinas As New List(Of BinaMultiLinha)

        Public ReadOnly Property DescricaoSoftwareGerador As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property DescricaoOcorrencia As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public Sub AdicioneBina(ByVal Bina As BinaMultiLinha)
            Throw New NotImplementedException()
        End Sub

        Public Sub InicieArquivoWav(ByVal Diretorio As String, ByVal Produto As ProdutosLansaro)
            Throw New NotImplementedException()
        End Sub

        Public Sub EscrevaBufferArquivoWav(ByVal Buffer() As Byte, ByVal Quantidade As Integer)
            Throw New NotImplementedException()
        End Sub

        Public Sub FinalizeArquivoWav(ByVal PossuiFsk As Boolean, ByVal MantenhaArquivo As Boolean, ByVal Configuracao As ConfiguracaoMultilinhas)
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
