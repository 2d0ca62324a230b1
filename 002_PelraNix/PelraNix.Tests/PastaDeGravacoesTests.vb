Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos
Imports NAudio.Wave

''' <summary>
''' As telas da pasta de gravações (pasta x banco, preenche banco, .rec, MP3, exclusão de WAV), sobre
''' uma pasta temporária apontada pela configuracao_gravacao (linha 1) e ligações 2017, canais 951-999,
''' seriais "T5-...".
''' </summary>
Public Class PastaDeGravacoesTests
    Implements IDisposable

    ''' <summary>
    ''' A unique folder per test instance, created in the constructor and deleted with all its
    ''' contents in Dispose.
    ''' </summary>
    Private ReadOnly Pasta As String = Path.Combine(Path.GetTempPath(), "T5_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Pasta)
        ' Row 1 of configuracao_gravacao is pointed at the temporary folder, passed as @p0, so
        ' every screen reads and writes recordings there.
        ExecuteNoBanco("UPDATE configuracao_gravacao SET caminho_arquivo_audio = @p0, formato_gravacao = 2 WHERE codigo = 1", Pasta)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only rows made by these tests are removed: T5- serials and channels 951 to 999.
        ExecuteNoBanco("DELETE FROM ligacao_mes WHERE serial_hardware LIKE 'T5-%'")
        ExecuteNoBanco("DELETE FROM ligacao_em_andamento WHERE numero_canal BETWEEN 951 AND 999")
        ' Restores row 1 to fixed values, including formato_gravacao, which one test changes to 1.
        ExecuteNoBanco("UPDATE configuracao_gravacao SET caminho_arquivo_audio = '/var/lib/lansaro/gravacoes', formato_gravacao = 2, grava_24h = 0, duracao_minima = 0, duracao_maxima = 60 WHERE codigo = 1")
        Directory.Delete(Pasta, True)
    End Sub

    ''' <summary>
    ''' Uma gravação de um segundo pelo gravador do projeto: .rec, ou .wav quando finalizada.
    ''' </summary>
    Private Function Grave(Inicio As Date, Canal As Integer, Optional Finalize As Boolean = True) As Ligacao
        ' Every time field is set to Inicio, and the serial is "T5-" plus the channel, which is
        ' how Registradas picks out these calls.
        Dim Lig As New Ligacao("", "", Canal, TipoDeLigacao.Recebida, "", New List(Of Contato), "", "T5-" & Canal, ProdutosLansaro.GravadorMultiLinhas, Inicio, Inicio, Inicio, Inicio, 0, True, False, "", 0, "", "")
        ' The file is opened in a yyyy_MM_dd subfolder, the day layout the screens read.
        Lig.InicieArquivoWav(Directory.CreateDirectory(Path.Combine(Pasta, Inicio.ToString("yyyy_MM_dd"))).FullName, ProdutosLansaro.GravadorMultiLinhas)
        ' 16000 bytes hold 8000 16-bit samples: one second at the 8000 Hz mono format that
        ' AssertWavDeUmSegundo expects.
        Dim Audio(15999) As Byte
        For i As Integer = 0 To 7999
            ' A sine of amplitude 8000 that advances a quarter radian per sample, about 318 Hz, so
            ' the file is not silent.
            BitConverter.GetBytes(CShort(8000 * Math.Sin(i / 4.0))).CopyTo(Audio, i * 2)
        Next
        Lig.EscrevaBufferArquivoWav(Audio, Audio.Length)
        ' Without this call the recording stays a .rec, which is what the unfinished-recordings
        ' screen looks for.
        If Finalize Then Lig.FinalizeArquivoWav(False, True, Nothing)
        Return Lig
    End Function

    Private Function Caminho(Lig As Ligacao, Optional Extensao As String = ".wav") As String
        ' NomeDoArquivo is relative to Pasta, such as the 2017_05_01 folder plus the file name.
        ' Only the extension is swapped, so ".rec" or ".mp3" finds the companion files of the same
        ' recording.
        Return Path.ChangeExtension(Path.Combine(Pasta, Lig.NomeDoArquivo), Extensao)
    End Function

    Private Sub CrieMp3(Wav As String)
        ' Runs lame from the PATH directly with both paths quoted, and waits for it to exit so the
        ' .mp3 exists before the next step.
        Process.Start(New ProcessStartInfo("lame", String.Format("--quiet ""{0}"" ""{1}""", Wav, Path.ChangeExtension(Wav, ".mp3"))) With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Private Sub AssertWavDeUmSegundo(Arquivo As String)
        Using Leitor As New WaveFileReader(Arquivo)
            Assert.Equal(New WaveFormat(8000, 16, 1), Leitor.WaveFormat)
            ' The range allows for small differences from exactly one second of samples.
            Assert.InRange(Leitor.TotalTime.TotalSeconds, 0.95, 1.3)
        End Using
    End Sub

    Private Function Registradas(Dia As Date) As List(Of Ligacao)
        ' Searches a single day, from Dia to Dia.
        Dim Filtro As New DadosPesquisaDeLigacao(False, False, True, 0, 0, 0, 0, 0, 0, False, "", "", Dia, Dia, False)
        ' Only T5- calls are kept, so other calls stored for that day do not count.
        Return New Lansaro_Componentes.ServicoDePesquisaDeLigacao().ObtenhaListaLigacoes(0, Filtro, False, "").Where(Function(L) L.SerialDoHardware.StartsWith("T5-")).ToList()
    End Function

    Private Function Intervalo(Tela As Form, Botao As String, Inicio As String, Fim As String) As List(Of String)
        Escreva(Tela, "mskDtInicio", Inicio)
        Escreva(Tela, "mskDataFim", Fim)
        ' Returns the messages the click produced; an empty list means the dates were accepted.
        Return Clique(Tela, Botao)
    End Function

    Private Function Arquivos(Tela As Form, Grade As String) As String()
        ' Grid rows are bound to Ligacao objects, and the day folder is dropped from each name.
        Return Linhas(CType(Campo(Tela, Grade), DataGridView)).Select(Function(L) Path.GetFileName(CType(L.DataBoundItem, Ligacao).NomeDoArquivo)).ToArray()
    End Function

    <Fact>
    Public Sub DatasSaoConferidasEmTodasAsTelas()
        For Each Menu As String In {"ToolStripMenuItem1", "MenuPreencheBanco", "ToolStripMenuItem3", "ExcluirArquivosWavToolStripMenuItem", "VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem"}
            Dim Tela As Form = AbraPeloMenu(Of Form)(Menu)
            ' The WAV deletion screen has btoDeletar instead of btoOk.
            Dim Botao As String = If(TypeOf Tela Is frmDeleteArquivoWav, "btoDeletar", "btoOk")
            Assert.Contains("A data de inicio não foi informada ou é inválida.", String.Join("|", Intervalo(Tela, Botao, "", "01/03/2017")))
            Assert.Contains("A data de fim não foi informada ou é inválida.", String.Join("|", Intervalo(Tela, Botao, "01/03/2017", "31/02/2017")))
            Assert.Contains("A data de Inicio deve ser menor que a data de fim.", String.Join("|", Intervalo(Tela, Botao, "02/03/2017", "01/03/2017")))
        Next
    End Sub

    <Fact>
    Public Sub GravacoesDaPastaEDoBancoNosDoisSentidos()
        ' 951 ends up with only its .mp3 in the folder plus a database row, so a converted
        ' recording still counts as present in the folder.
        Dim NaPastaENoBanco As Ligacao = Grave(#3/1/2017 10:00:00 AM#, 951)
        Dim SoNaPasta As Ligacao = Grave(#3/2/2017 10:00:00 AM#, 952)
        ' 953 loses its file and keeps only its database row.
        Dim SoNoBanco As Ligacao = Grave(#3/2/2017 11:00:00 AM#, 953)
        File.Delete(Caminho(SoNoBanco))
        CrieMp3(Caminho(NaPastaENoBanco))
        File.Delete(Caminho(NaPastaENoBanco))
        ' 954 stays a .rec with no row and appears in neither list, so unfinished recordings are
        ' not compared.
        Grave(#3/2/2017 12:00:00 PM#, 954, False)
        Dim Servico As New ServicoDeLigacao
        ' Only 951 and 953 are registered; 952 stays out of the database.
        Servico.CadastreLigacao(0, NaPastaENoBanco, "")
        Servico.CadastreLigacao(0, SoNoBanco, "")

        Dim Tela As frmGravacaoBancoPasta = AbraPeloMenu(Of frmGravacaoBancoPasta)("ToolStripMenuItem1")
        Marque(Tela, "rdPastaNaoBanco", True)
        ' Listing succeeds with no message and shows only 952.
        Assert.Empty(Intervalo(Tela, "btoOk", "01/03/2017", "02/03/2017"))
        Assert.Equal({Path.GetFileName(SoNaPasta.NomeDoArquivo)}, Arquivos(Tela, "grdGravacoes"))
        Marque(Tela, "rdBancoNaoPasta", True)
        Assert.Empty(Intervalo(Tela, "btoOk", "01/03/2017", "02/03/2017"))
        Assert.Equal({Path.GetFileName(SoNoBanco.NomeDoArquivo)}, Arquivos(Tela, "grdGravacoes"))
        ' A range with no recordings yields the no-record message.
        Assert.Contains("Nenhum registro foi encontrado com os parâmetros solicitados.", String.Join("|", Intervalo(Tela, "btoOk", "03/03/2017", "04/03/2017")))
    End Sub

    <Fact>
    Public Sub PreencheBancoRegistraAsGravacoesQueFaltam()
        Dim JaNoBanco As Ligacao = Grave(#4/1/2017 9:00:00 AM#, 955)
        Dim Faltando As Ligacao = Grave(#4/1/2017 9:30:00 AM#, 956)
        ' The missing recording has a .mp3 beside its .wav, which is why its row must come out
        ' with ConverteuMp3 set.
        CrieMp3(Caminho(Faltando))
        Call New ServicoDeLigacao().CadastreLigacao(0, JaNoBanco, "")

        Dim Tela As frmPreencheBancoDeDados = AbraPeloMenu(Of frmPreencheBancoDeDados)("MenuPreencheBanco")
        ' The folder box starts filled from the configuration set in the constructor.
        Assert.Equal(Pasta, CType(Campo(Tela, "txtDiretorioGravacao"), TextBox).Text)
        ' Only 956 is sent, since 955 is already registered.
        Assert.Contains("arquivos enviados: 1", String.Join("|", Intervalo(Tela, "btoOk", "01/04/2017", "01/04/2017")))
        Assert.Equal({Path.GetFileName(Faltando.NomeDoArquivo)}, Arquivos(Tela, "grdArquivosEnviados"))
        Dim Registrada As Ligacao = Registradas(#4/1/2017#).Single(Function(L) L.NumeroDoCanal = 956)
        Assert.Equal(Faltando.NomeDoArquivo, Registrada.NomeDoArquivo)
        Assert.True(Registrada.ConverteuMp3)
    End Sub

    <Fact>
    Public Sub GravacoesNaoFinalizadasForaDasEmAndamentoSaoFinalizadasERegistradas()
        Dim Parada As Ligacao = Grave(#5/1/2017 8:00:00 AM#, 957, False)
        Dim EmAndamento As Ligacao = Grave(#5/1/2017 8:05:00 AM#, 958, False)
        ' 958 is recorded as in progress with its file name, so the screen must leave it alone
        ' even though its .rec is unfinished.
        Call New ServicoDeLigacao().RegistreLigacaoEmAndamento(New LigacaoEmAndamento(958, "01/05/2017", "", "08:05:00", "", ProdutosLansaro.GravadorMultiLinhas, "", EmAndamento.NomeDoArquivo))

        Dim Tela As frmLigNaoFinalizada = AbraPeloMenu(Of frmLigNaoFinalizada)("ToolStripMenuItem3")
        ' Before any listing there is nothing to finalize.
        Assert.Contains("Não existem Arquivos para serem finalizados.", String.Join("|", Clique(Tela, "btoFinalizarTodos")))
        Assert.Empty(Intervalo(Tela, "btoOk", "01/05/2017", "01/05/2017"))
        Assert.Equal({Path.GetFileName(Parada.NomeDoArquivo)}, Arquivos(Tela, "grdLigNaoFinalizada"))
        ' Finalizing the listed file shows no message, and the next try finds nothing left.
        Assert.Empty(Clique(Tela, "btoFinalizarTodos"))
        Assert.Contains("Não existem Arquivos para serem finalizados.", String.Join("|", Clique(Tela, "btoFinalizarTodos")))

        ' The finished file keeps the .rec's name, with .wav, in the same day folder.
        Dim Wav As String = Path.Combine(Pasta, "2017_05_01", Path.GetFileNameWithoutExtension(Parada.NomeDoArquivo) & ".wav")
        AssertWavDeUmSegundo(Wav)
        ' The .rec of 957 is removed, while 958's stays.
        Assert.False(File.Exists(Caminho(Parada, ".rec")))
        Assert.True(File.Exists(Caminho(EmAndamento, ".rec")))
        Dim Registrada As Ligacao = Registradas(#5/1/2017#).Single()
        Assert.Equal(Path.Combine("2017_05_01", Path.GetFileName(Wav)), Registrada.NomeDoArquivo)
        ' The registered row carries occurrence code 128.
        Assert.Equal(128, Registrada.CodigoOcorrenciaDuranteGravacao)
    End Sub

    <Fact>
    Public Sub WavsSemMp3SaoConvertidosERegistrados()
        Dim NoBanco As Ligacao = Grave(#6/1/2017 7:00:00 AM#, 959)
        Dim ForaDoBanco As Ligacao = Grave(#6/1/2017 7:10:00 AM#, 960)
        ' 961 already has a .mp3 and so is not listed; 959 is registered without one, and 960 is
        ' neither registered nor converted.
        Dim JaConvertida As Ligacao = Grave(#6/1/2017 7:20:00 AM#, 961)
        CrieMp3(Caminho(JaConvertida))
        Call New ServicoDeLigacao().CadastreLigacao(0, NoBanco, "")

        Dim Tela As frmArquivosNaoConvertidosMp3 = AbraPeloMenu(Of frmArquivosNaoConvertidosMp3)("VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem")
        Assert.Empty(Intervalo(Tela, "btoOk", "01/06/2017", "01/06/2017"))
        ' Sorted here because the grid's own order is not asserted.
        Assert.Equal({NoBanco, ForaDoBanco}.Select(Function(L) Path.GetFileName(L.NomeDoArquivo)), Arquivos(Tela, "grdArquivosNaoConvertidos").OrderBy(Function(N) N))
        ' Outras datas na tela depois da lista não mudam o que já está no banco.
        Escreva(Tela, "mskDtInicio", "02/06/2017")
        Escreva(Tela, "mskDataFim", "02/06/2017")
        ' Two files are processed, 959 and 960, matching the list loaded for 1 June.
        Assert.Contains("Qtde Arquivos Processados: 2", String.Join("|", Clique(Tela, "btoConverterTodos")))

        For Each Lig As Ligacao In {NoBanco, ForaDoBanco}
            Using Leitor As New Mp3FileReader(Caminho(Lig, ".mp3"))
                Assert.InRange(Leitor.TotalTime.TotalSeconds, 0.95, 1.3)
            End Using
        Next
        Dim NoDia As List(Of Ligacao) = Registradas(#6/1/2017#)
        Assert.True(NoDia.Single(Function(L) L.NumeroDoCanal = 959).ConverteuMp3)
        ' The recording that had no row is registered during conversion with code 120 and is also
        ' marked as converted.
        Assert.Equal(120, NoDia.Single(Function(L) L.NumeroDoCanal = 960).CodigoOcorrenciaDuranteGravacao)
        Assert.True(NoDia.Single(Function(L) L.NumeroDoCanal = 960).ConverteuMp3)
    End Sub

    <Fact>
    Public Sub Mp3EscolhidoViraWavAoLado()
        Dim Lig As Ligacao = Grave(#7/1/2017 6:00:00 AM#, 962)
        CrieMp3(Caminho(Lig))
        ' The .wav is removed so the conversion is not refused for an existing .wav.
        File.Delete(Caminho(Lig))

        Dim Tela As frmConverteMp3ToWav = AbraPeloMenu(Of frmConverteMp3ToWav)("ConverterArquivoMp3ParaWavToolStripMenuItem")
        Escreva(Tela, "txtArquivo", Caminho(Lig, ".mp3"))
        ' The message ends with the full path of the new .wav beside the .mp3.
        Assert.Contains("Arquivo Convertido com sucesso: " & Caminho(Lig), String.Join("|", Clique(Tela, "btoConverter")))
        AssertWavDeUmSegundo(Caminho(Lig))
        ' O MP3 fica livre depois da conversão.
        File.Open(Caminho(Lig, ".mp3"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
    End Sub

    <Fact>
    Public Sub RecusasDasTelasDeMp3()
        Dim Lig As Ligacao = Grave(#8/1/2017 6:00:00 AM#, 963)
        CrieMp3(Caminho(Lig))
        Dim Conversao As frmConverteMp3ToWav = AbraPeloMenu(Of frmConverteMp3ToWav)("ConverterArquivoMp3ParaWavToolStripMenuItem")
        ' The cases are: an empty box; a .xmp3 path that does not exist; the existing .wav, which
        ' is not an .mp3; and the .mp3 whose .wav still exists.
        For Each Caso As String() In {({"", "O arquivo para conversão deve ser informado."}), ({Caminho(Lig, ".xmp3"), "O arquivo para conversão informado não é válido."}),
                                      ({Caminho(Lig), "O arquivo para conversão informado não é válido."}), ({Caminho(Lig, ".mp3"), "Já existe um arquivo .Wav relativo ao arquivo selecionado."})}
            Escreva(Conversao, "txtArquivo", Caso(0))
            Assert.Contains(Caso(1), String.Join("|", Clique(Conversao, "btoConverter")))
        Next

        ' With the .mp3 gone, the .wav counts as unconverted again for the list below.
        File.Delete(Caminho(Lig, ".mp3"))
        Dim Tela As frmArquivosNaoConvertidosMp3 = AbraPeloMenu(Of frmArquivosNaoConvertidosMp3)("VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem")
        ' Converting before any listing finds nothing to process.
        Assert.Contains("Não existem arquivos a serem processados.", String.Join("|", Clique(Tela, "btoConverterTodos")))
        Assert.Contains("Nenhum registro foi encontrado com os parâmetros solicitados.", String.Join("|", Intervalo(Tela, "btoOk", "02/08/2017", "02/08/2017")))
        ' Listing 1 August now finds the .wav.
        Assert.Empty(Intervalo(Tela, "btoOk", "01/08/2017", "01/08/2017"))
        Dim Lame As String = Lansaro_Componentes.Utilidades.UtilDiretorio.ObtenhaConversorMp3Lame()
        ' The encoder that ObtenhaConversorMp3Lame locates is renamed for this check and renamed
        ' back in Finally, even if the assertion fails.
        File.Move(Lame, Lame & ".fora")
        Try
            Assert.Contains("O arquivo para conversão Lame.exe não foi encontrado na pasta.", String.Join("|", Clique(Tela, "btoConverterTodos")))
        Finally
            File.Move(Lame & ".fora", Lame)
        End Try
        ' The failed run produced no .mp3.
        Assert.False(File.Exists(Caminho(Lig, ".mp3")))
        ' With value 1 the MP3 screen refuses to list and reports a .Wav configuration; Dispose
        ' restores the value.
        ExecuteNoBanco("UPDATE configuracao_gravacao SET formato_gravacao = 1 WHERE codigo = 1")
        Assert.Contains("O tipo de arquivo definido na configuração é .Wav, verifique!", String.Join("|", Intervalo(Tela, "btoOk", "01/08/2017", "01/08/2017")))
    End Sub

    <Fact>
    Public Sub ExcluiSoOsWavsJaConvertidos()
        Dim Convertida As Ligacao = Grave(#8/31/2017 5:00:00 AM#, 964)
        ' The two recordings lie on either side of a month change, and the range 31/08 to 02/09
        ' covers both.
        Dim NaoConvertida As Ligacao = Grave(#9/2/2017 5:00:00 AM#, 965)
        CrieMp3(Caminho(Convertida))

        Dim Tela As frmDeleteArquivoWav = AbraPeloMenu(Of frmDeleteArquivoWav)("ExcluirArquivosWavToolStripMenuItem")
        Assert.Equal(Pasta, Tela.CaminhoGravacao)
        ' Only the converted recording counts: its .wav is deleted and its .mp3 kept, while the
        ' other .wav is left in place.
        Assert.Contains("Arquivos excluido com sucesso, quantidade: 1", String.Join("|", Intervalo(Tela, "btoDeletar", "31/08/2017", "02/09/2017")))
        Assert.False(File.Exists(Caminho(Convertida)))
        Assert.True(File.Exists(Caminho(Convertida, ".mp3")))
        Assert.True(File.Exists(Caminho(NaoConvertida)))
        ' Sem pasta de gravações na configuração a exclusão falha: a tela mostra o erro e a barra some.
        Tela.ConfiguracaoDeGravacao = New ConfiguracaoGravacao(Nothing, FormatoArquivoGravacao.Mp3, False, 0, 60)
        ' The exception's type name shows up in the message the screen displays.
        Assert.Contains("ArgumentNullException", String.Join("|", Intervalo(Tela, "btoDeletar", "31/08/2017", "02/09/2017")))
        ' After the failure, the main window's status strip must have no progress bar left
        ' available.
        Assert.False(CType(Campo(Principal(), "StatusStrip"), StatusStrip).Items.OfType(Of ToolStripProgressBar)().Any(Function(Barra) Barra.Available))
    End Sub

End Class
