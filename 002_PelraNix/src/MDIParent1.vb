' Main MDI window of the desktop application: its menu items open tool windows, arrange the open
' child windows and close them. Most handlers forward to UtilDesktop.AbraJanela, passing this form
' and the runtime Type of a form, so any logic for creating or reusing a child window sits in that
' helper rather than here. Layout commands call LayoutMdi, which acts only on forms whose
' MdiParent is this window. Handlers with a Handles clause rely on WithEvents menu fields, so each
' is tied to one specific menu item.
Imports System.Windows.Forms

Public Class MDIParent1

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
        Dim OpenFileDialog As New OpenFileDialog
        ' The dialog starts in the user's Documents folder each time, since a new dialog is built
        ' on every call and no earlier path is kept.
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Filter entries come in description|pattern pairs, so this string yields two choices;
        ' with FilterIndex left at its default of 1 the text-file pattern is preselected.
        OpenFileDialog.Filter = _
            "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        ' Passing Me makes the dialog modal and owned by this window; any result other than OK,
        ' such as Cancel, skips the block.
        If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String = OpenFileDialog.FileName
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String = SaveFileDialog.FileName
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing the MDI parent also closes its child windows, and a child's FormClosing handler
        ' can cancel the whole shutdown.
        Me.Close()

    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' LayoutMdi only rearranges this window's MdiChildren; with no child open it changes
        ' nothing.
        Me.LayoutMdi(MdiLayout.Cascade)

    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.LayoutMdi(MdiLayout.TileVertical)

    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.LayoutMdi(MdiLayout.TileHorizontal)

    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' ArrangeIcons only lines up children that are minimized; normal or maximized children
        ' keep their place.
        Me.LayoutMdi(MdiLayout.ArrangeIcons)

    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next

    End Sub

    Private Sub MenuArquivosDeletados_Click(sender As Object, e As EventArgs) Handles MenuArquivosDeletados.Click
        ' Naming frmArquivosDeletados by its class uses, and if needed creates, the Visual Basic
        ' default instance, so GetType yields that form's Type; AbraJanela receives this parent
        ' and that Type.
        UtilDesktop.AbraJanela(Me, frmArquivosDeletados.GetType)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        UtilDesktop.AbraJanela(Me, frmGravacaoBancoPasta.GetType)

    End Sub

    Private Sub MenuOcorrênciaMultilinhas_Click(sender As Object, e As EventArgs) Handles MenuOcorrênciaMultilinhas.Click
        UtilDesktop.AbraJanela(Me, frmOcorrenciasMultilinhas.GetType)

    End Sub

    Private Sub MenuPreencheBanco_Click(sender As Object, e As EventArgs) Handles MenuPreencheBanco.Click
        UtilDesktop.AbraJanela(Me, frmPreencheBancoDeDados.GetType)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' Each menu handler from here down follows the same pattern: one menu item maps to one
        ' form type, so adding a tool means adding a menu item plus a handler like this one.
        UtilDesktop.AbraJanela(Me, frmMigradorBancoDeDadosLansaro.GetType)
    End Sub

    Private Sub ConsultasSQLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsultasSQLToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmConsultasSQL.GetType)
    End Sub

    Private Sub MenuVerificaLogs_Click(sender As Object, e As EventArgs) Handles MenuVerificaLogs.Click
        UtilDesktop.AbraJanela(Me, frmConsultaLog.GetType)
    End Sub

    Private Sub GravadorMultilinhasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GravadorMultilinhasToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmAudio.GetType)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        UtilDesktop.AbraJanela(Me, frmLigNaoFinalizada.GetType)
    End Sub

    Private Sub VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmArquivosNaoConvertidosMp3.GetType)
    End Sub

    Private Sub ConverterArquivoMp3ParaWavToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConverterArquivoMp3ParaWavToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmConverteMp3ToWav.GetType)
    End Sub

    Private Sub ExcluirArquivosWavToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExcluirArquivosWavToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmDeleteArquivoWav.GetType)
    End Sub

    Private Sub GravadorMonolinhaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GravadorMonolinhaToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmOcorrenciaMonolinhaUSB.GetType)
    End Sub

    Private Sub MenuOcorrenciasMonolinhas_Click(sender As Object, e As EventArgs) Handles MenuOcorrenciasMonolinhas.Click
        UtilDesktop.AbraJanela(Me, frmOcorrenciasMonolinhaUSB.GetType)
    End Sub

    Private Sub ConversorMp3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConversorMp3ToolStripMenuItem.Click

    End Sub

    Private Sub GravadorLinerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GravadorLinerToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmOcorrenciaLiner.GetType)
    End Sub

    Private Sub OcorrênciasGravadorLinerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OcorrênciasGravadorLinerToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmOcorrenciasLiner.GetType)
    End Sub

    Private Sub MigradorTabelaDeContatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MigradorTabelaDeContatosToolStripMenuItem.Click
        UtilDesktop.AbraJanela(Me, frmMigraContato.GetType)
    End Sub

    Private Sub MenuOcorrenciasE1_Click(sender As Object, e As EventArgs) Handles MenuOcorrenciasE1.Click

        ' The Handles clause ties this handler to MenuOcorrenciasE1, so renaming that menu field
        ' in the designer requires updating this clause as well.
        UtilDesktop.AbraJanela(Me, frmAlarmesE1.GetType)
    End Sub
End Class
