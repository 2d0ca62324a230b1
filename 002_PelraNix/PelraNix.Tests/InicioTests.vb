''' <summary>
''' Drives the main MDI window that Principal returns through its menu items, each found by field
''' name with Campo and clicked as a user would. The first test maps each item to the form type it
''' must open, requires a visible MDI child of that type after each click, and then expects the exit
''' item to dispose the window. The second opens each screen that has a date range through
''' AbraPeloMenu and checks that focusing the start date clears the end date while focus stays on
''' the start field.
''' </summary>
Public Class InicioTests

    <Fact>
    Public Sub CadaMenuAbreSuaTelaComoJanelaFilhaESairFecha()
        Dim Janela As MDIParent1 = Principal()
        Assert.Equal("Lansaro - Gerenciador de Suporte", Janela.Text)
        ' Keys must match the menu fields' names exactly, accents included, because Campo looks
        ' the items up by name.
        Dim Menus As New Dictionary(Of String, Type) From {
            {"MenuArquivosDeletados", GetType(frmArquivosDeletados)}, {"ToolStripMenuItem1", GetType(frmGravacaoBancoPasta)},
            {"MenuOcorrênciaMultilinhas", GetType(frmOcorrenciasMultilinhas)}, {"MenuPreencheBanco", GetType(frmPreencheBancoDeDados)},
            {"ToolStripMenuItem2", GetType(frmMigradorBancoDeDadosLansaro)}, {"ConsultasSQLToolStripMenuItem", GetType(frmConsultasSQL)},
            {"MenuVerificaLogs", GetType(frmConsultaLog)}, {"GravadorMultilinhasToolStripMenuItem", GetType(frmAudio)},
            {"ToolStripMenuItem3", GetType(frmLigNaoFinalizada)}, {"VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem", GetType(frmArquivosNaoConvertidosMp3)},
            {"ConverterArquivoMp3ParaWavToolStripMenuItem", GetType(frmConverteMp3ToWav)}, {"ExcluirArquivosWavToolStripMenuItem", GetType(frmDeleteArquivoWav)},
            {"GravadorMonolinhaToolStripMenuItem", GetType(frmOcorrenciaMonolinhaUSB)}, {"MenuOcorrenciasMonolinhas", GetType(frmOcorrenciasMonolinhaUSB)},
            {"GravadorLinerToolStripMenuItem", GetType(frmOcorrenciaLiner)}, {"OcorrênciasGravadorLinerToolStripMenuItem", GetType(frmOcorrenciasLiner)},
            {"MigradorTabelaDeContatosToolStripMenuItem", GetType(frmMigraContato)}, {"MenuOcorrenciasE1", GetType(frmAlarmesE1)}}
        For Each Menu As KeyValuePair(Of String, Type) In Menus
            CType(Campo(Janela, Menu.Key), ToolStripMenuItem).PerformClick()
            ' Lets queued window messages run before the assertion, so the child opened by the
            ' click shows up in MdiChildren.
            Application.DoEvents()
            ' Forms opened by earlier items stay open, so the check only asks for some visible
            ' child of the expected type; the key is the failure message that names the menu.
            Assert.True(Janela.MdiChildren.Any(Function(F) F.GetType() Is Menu.Value AndAlso F.Visible), Menu.Key)
        Next
        CType(Campo(Janela, "ExitToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
        ' Exit must close the whole window, not just hide it.
        Assert.True(Janela.IsDisposed)
    End Sub

    ''' <summary>
    ''' Entrar na data de início limpa as datas e deixa o cursor nela, sem levá-lo à data de fim e de
    ''' volta (o que faria o GotFocus limpar de novo, sem fim).
    ''' </summary>
    <Fact>
    Public Sub EntrarNaDataDeInicioLimpaAsDatasEOCursorFicaNela()
        For Each Menu As String In {"MenuArquivosDeletados", "VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem",
                                    "GravadorMultilinhasToolStripMenuItem", "ExcluirArquivosWavToolStripMenuItem", "ToolStripMenuItem1",
                                    "ToolStripMenuItem3", "GravadorMonolinhaToolStripMenuItem", "OcorrênciasGravadorLinerToolStripMenuItem",
                                    "MenuOcorrenciasMonolinhas", "MenuOcorrênciaMultilinhas", "MenuPreencheBanco"}
            Dim Janela As Form = AbraPeloMenu(Of Form)(Menu)
            Dim Inicio As Control = CType(Campo(Janela, "mskDtInicio"), Control)
            Dim Fim As Control = CType(Campo(Janela, "mskDataFim"), Control)
            ' The end date is filled first so the start field's focus handling has something to
            ' clear; "31/03/2018" would still be there if clearing failed.
            Fim.Focus()
            Fim.Text = "31/03/2018"
            Inicio.Focus()
            Application.DoEvents()
            Assert.True(Inicio.Focused, Menu)
            ' "  /  /" is what the end date mask shows once it is emptied, so the value typed
            ' above must be gone.
            Assert.Equal("  /  /", Fim.Text)
        Next
    End Sub

End Class
