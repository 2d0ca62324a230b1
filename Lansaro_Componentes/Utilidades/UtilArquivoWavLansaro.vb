Imports System.Globalization
Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Utilidades

    ''' <summary>
    ''' O nome das gravações: yyyyMMdd_HHmmss_CCC_P_SERIAL_BINA.ext (data e hora do início, canal com
    ''' três dígitos, código do produto, serial do hardware e bina, estes dois podendo ser vazios),
    ''' .rec enquanto grava, .wav ao finalizar e .mp3 depois da conversão, na pasta do dia yyyy_MM_dd.
    ''' </summary>
    Public Class UtilArquivoWavLansaro

        Public Shared Function ObtenhaNomeDoArquivo(ByVal Ligacao As Ligacao) As String
            Return String.Format("{0}_{1}_{2:000}_{3}_{4}_{5}", Ligacao.DataDeInicioLigacao.ToString("yyyyMMdd"), Ligacao.HoraInicioLigacao.ToString("HHmmss"),
                                 Ligacao.NumeroDoCanal, CInt(Ligacao.SoftwareGerador), Ligacao.SerialDoHardware, Ligacao.NumeroDaBina)
        End Function

        ''' <summary>
        ''' O nome depois da última barra, \ ou /.
        ''' </summary>
        Public Shared Function ObtenhaNomeSemPasta(ByVal Arquivo As String) As String
            Return Arquivo.Substring(Arquivo.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        ''' <summary>
        ''' A ligação que o nome do arquivo descreve (NomeDoArquivo é o texto recebido), com o código de
        ''' ocorrência 150 das ligações cadastradas a partir dos arquivos; Nothing quando o nome não
        ''' segue a convenção.
        ''' </summary>
        Public Shared Function ObtenhaObjetoLigacaoPeloNomeDoArquivo(ByVal Arquivo As String) As Ligacao
            Dim Partes() As String = Path.GetFileNameWithoutExtension(ObtenhaNomeSemPasta(Arquivo)).Split("_"c)
            Dim Inicio As Date
            Dim Canal, Produto As Integer
            If Partes.Length <> 6 OrElse Not Date.TryParseExact(Partes(0) & Partes(1), "yyyyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, Inicio) _
                OrElse Not Integer.TryParse(Partes(2), Canal) OrElse Not Integer.TryParse(Partes(3), Produto) Then Return Nothing
            Return New Ligacao("", Partes(5), Canal, TipoDeLigacao.Recebida, "", New List(Of Contato), "", Partes(4), CType(Produto, ProdutosLansaro), Inicio, Inicio,
                               Inicio, Inicio, 150, True, False, Arquivo, 0, "", "")
        End Function

        ''' <summary>
        ''' A ligação de uma gravação com o nome antigo, yyyyMMddHHmmss_CANAL.ext ou
        ''' yyyyMMddHHmmss_CANAL_BINA.ext (data e hora do início juntas, canal, bina), de uma linha do
        ''' Gravador Multilinhas e sem serial; Nothing quando o nome não segue esse formato.
        ''' NomeDoArquivo é o nome atual da gravação, relativo à pasta das gravações
        ''' (yyyy_MM_dd/nome.ext); o código de ocorrência 150 marca a ligação trazida pelo migrador.
        ''' </summary>
        Public Shared Function ObtenhaObjetoLigacaoNomeArquivoLansaroAntigo(ByVal Arquivo As String) As Ligacao
            Dim Nome As String = ObtenhaNomeSemPasta(Arquivo)
            Dim Partes() As String = Path.GetFileNameWithoutExtension(Nome).Split("_"c)
            Dim Inicio As Date
            Dim Canal As Integer
            If Partes.Length < 2 OrElse Partes.Length > 3 OrElse Not Date.TryParseExact(Partes(0), "yyyyMMddHHmmss", CultureInfo.InvariantCulture, DateTimeStyles.None, Inicio) _
                OrElse Not Integer.TryParse(Partes(1), Canal) Then Return Nothing
            Dim Ligacao As New Ligacao("", If(Partes.Length = 3, Partes(2), ""), Canal, TipoDeLigacao.Recebida, "", New List(Of Contato), "", "", ProdutosLansaro.GravadorMultiLinhas,
                                       Inicio, Inicio, Inicio, Inicio, 150, True, False, "", 0, "", "")
            Ligacao.NomeDoArquivo = Path.Combine(Inicio.ToString("yyyy_MM_dd"), ObtenhaNomeDoArquivo(Ligacao) & Path.GetExtension(Nome))
            Return Ligacao
        End Function

        Public Shared Function ArquivoJaFoiConvertidoParaMp3(ByVal ArquivoWav As String) As Boolean
            Return File.Exists(Path.ChangeExtension(ArquivoWav, ".mp3"))
        End Function

        Public Shared Function ExisteArquivoWavDoArquivoMp3(ByVal ArquivoMp3 As String) As Boolean
            Return File.Exists(Path.ChangeExtension(ArquivoMp3, ".wav"))
        End Function

        Public Shared Function ObtenhaNomeDoArquivoGravacaoSemExtensao(ByVal Arquivo As String) As String
            Return Path.Combine(Path.GetDirectoryName(Arquivo), Path.GetFileNameWithoutExtension(Arquivo))
        End Function

    End Class

End Namespace
