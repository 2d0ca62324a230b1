Namespace Enumeradores

    ''' <summary>
    ''' Produtos da suite. Os códigos 1 (Monolinha USB), 2 (Multilinhas) e 5 (Liner) são os que
    ''' ServicoDeOcorrencia.ObtenhaOcorrencias recebe.
    ''' </summary>
    Public Enum ProdutosLansaro
        Indefinido = 0
        Gravador_GMR = 1
        GravadorMultiLinhas = 2
        ''' <summary>
        ''' Shares the value 2 with GravadorMultiLinhas. ToString of 2 may give either name, so
        ''' compare by value, not by text.
        ''' </summary>
        Gravador_Multilinhas = 2
        Gravador_E1 = 3
        Gravador_VOIP = 4
        ''' <summary>
        ''' No member has the value 5. A 5 still converts to this enum, but ToString gives "5".
        ''' </summary>
        Gravador_Analogico = 6
        FSK = 7
        Gerenciador = 8
        Gerenciador_de_Servico = 9
        Rastreio = 10
        RastreioIP = 11
        RastreioE1 = 12
        Voip = 13
    End Enum

    Public Enum IdiomasLansaro
        PtBr = 1
        ''' <summary>
        ''' Shares the value 1 with PtBr, so the same rule applies: compare by value.
        ''' </summary>
        Português = 1
    End Enum

    Public Enum TipoDeBancoDeDados
        Access = 1
        MySql = 2
        SqlServer = 3
    End Enum

    Public Enum OcorrenciasLansaroMultilinhas
        SemOcorrencia = 0
        HardwareLigado = 1
        HardwareDesligadoInesperadamente = 2
        ''' <summary>
        ''' Shares the value 2 with HardwareDesligadoInesperadamente. The value 6 has no member.
        ''' </summary>
        PercaDeConexao = 2
        InicializacaoSistema = 3
        FinalizacaoSistema = 4
        FioTelefoneDesconectado = 5
        EstouroTempoMaximo = 7
    End Enum

    Public Enum TipoDeLigacao
        Recebida = 1
        Realizada = 2
        Receptora = 3
        Identificada = 4
    End Enum

    Public Enum FormatoArquivoGravacao
        Wav = 1
        Mp3 = 2
    End Enum

End Namespace
