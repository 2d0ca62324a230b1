Public Class InicioTests

    <Fact>
    Public Sub CadaMenuAbreSuaTelaComoJanelaFilhaESairFecha()
        Dim Janela As MDIParent1 = Principal()
        Assert.Equal("Lansaro - Gerenciador de Suporte", Janela.Text)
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
            Application.DoEvents()
            Assert.True(Janela.MdiChildren.Any(Function(F) F.GetType() Is Menu.Value AndAlso F.Visible), Menu.Key)
        Next
        CType(Campo(Janela, "ExitToolStripMenuItem"), ToolStripMenuItem).PerformClick()
        Application.DoEvents()
        Assert.True(Janela.IsDisposed)
    End Sub

End Class
