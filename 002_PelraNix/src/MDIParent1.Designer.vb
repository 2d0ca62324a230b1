<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOcorrencias = New System.Windows.Forms.ToolStripMenuItem()
        Me.GravadorMultilinhasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GravadorE1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GravadorAnalógicoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GravadorLinerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GravadorMonolinhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuArquivosDeletados = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOcorrênciaMultilinhas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOcorrenciasMonolinhas = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOcorrenciasE1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuOcorrenciasAnalogico = New System.Windows.Forms.ToolStripMenuItem()
        Me.OcorrênciasGravadorLinerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPreencheBanco = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MigradorTabelaDeContatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuVerificaLogs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversorMp3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConverterArquivoMp3ParaWavToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpezaDeAmbienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcluirArquivosWavToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.LogsToolStripMenuItem, Me.ConversorMp3ToolStripMenuItem, Me.LimpezaDeAmbienteToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1228, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.MenuOcorrencias, Me.ToolStripMenuItem3, Me.MenuArquivosDeletados, Me.ToolStripSeparator3, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(70, 20)
        Me.FileMenu.Text = "&Gravações"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(309, 22)
        Me.ToolStripMenuItem1.Text = "Obter Gravações Banco de Dados\Pasta"
        '
        'MenuOcorrencias
        '
        Me.MenuOcorrencias.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GravadorMultilinhasToolStripMenuItem, Me.GravadorE1ToolStripMenuItem, Me.GravadorAnalógicoToolStripMenuItem, Me.GravadorLinerToolStripMenuItem, Me.GravadorMonolinhaToolStripMenuItem})
        Me.MenuOcorrencias.ImageTransparentColor = System.Drawing.Color.Black
        Me.MenuOcorrencias.Name = "MenuOcorrencias"
        Me.MenuOcorrencias.Size = New System.Drawing.Size(309, 22)
        Me.MenuOcorrencias.Text = "Obter Gravações Com Ocorrências"
        '
        'GravadorMultilinhasToolStripMenuItem
        '
        Me.GravadorMultilinhasToolStripMenuItem.Name = "GravadorMultilinhasToolStripMenuItem"
        Me.GravadorMultilinhasToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GravadorMultilinhasToolStripMenuItem.Text = "Gravador Multilinhas"
        '
        'GravadorE1ToolStripMenuItem
        '
        Me.GravadorE1ToolStripMenuItem.Name = "GravadorE1ToolStripMenuItem"
        Me.GravadorE1ToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GravadorE1ToolStripMenuItem.Text = "Gravador E1"
        '
        'GravadorAnalógicoToolStripMenuItem
        '
        Me.GravadorAnalógicoToolStripMenuItem.Name = "GravadorAnalógicoToolStripMenuItem"
        Me.GravadorAnalógicoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GravadorAnalógicoToolStripMenuItem.Text = "Gravador Analógico"
        '
        'GravadorLinerToolStripMenuItem
        '
        Me.GravadorLinerToolStripMenuItem.Name = "GravadorLinerToolStripMenuItem"
        Me.GravadorLinerToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GravadorLinerToolStripMenuItem.Text = "Gravador Liner"
        '
        'GravadorMonolinhaToolStripMenuItem
        '
        Me.GravadorMonolinhaToolStripMenuItem.Name = "GravadorMonolinhaToolStripMenuItem"
        Me.GravadorMonolinhaToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GravadorMonolinhaToolStripMenuItem.Text = "Gravador Monolinha Usb"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(309, 22)
        Me.ToolStripMenuItem3.Text = "Obter Gravações não finalizadas(.rec)"
        '
        'MenuArquivosDeletados
        '
        Me.MenuArquivosDeletados.Name = "MenuArquivosDeletados"
        Me.MenuArquivosDeletados.ShowShortcutKeys = False
        Me.MenuArquivosDeletados.Size = New System.Drawing.Size(309, 22)
        Me.MenuArquivosDeletados.Text = "Obter Gravações Deletadas da Pasta de Gravação"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(306, 6)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(306, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(309, 22)
        Me.ExitToolStripMenuItem.Text = "Sair"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOcorrênciaMultilinhas, Me.MenuOcorrenciasMonolinhas, Me.MenuOcorrenciasE1, Me.MenuOcorrenciasAnalogico, Me.OcorrênciasGravadorLinerToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(76, 20)
        Me.EditMenu.Text = "Ocorrências"
        '
        'MenuOcorrênciaMultilinhas
        '
        Me.MenuOcorrênciaMultilinhas.Name = "MenuOcorrênciaMultilinhas"
        Me.MenuOcorrênciaMultilinhas.Size = New System.Drawing.Size(262, 22)
        Me.MenuOcorrênciaMultilinhas.Text = "Ocorrências Gravador Multilinhas"
        '
        'MenuOcorrenciasMonolinhas
        '
        Me.MenuOcorrenciasMonolinhas.Name = "MenuOcorrenciasMonolinhas"
        Me.MenuOcorrenciasMonolinhas.Size = New System.Drawing.Size(262, 22)
        Me.MenuOcorrenciasMonolinhas.Text = "Ocorrências Gravador Monolinha Usb"
        '
        'MenuOcorrenciasE1
        '
        Me.MenuOcorrenciasE1.Name = "MenuOcorrenciasE1"
        Me.MenuOcorrenciasE1.Size = New System.Drawing.Size(262, 22)
        Me.MenuOcorrenciasE1.Text = "Ocorrências Gravador E1(Alarmes)"
        '
        'MenuOcorrenciasAnalogico
        '
        Me.MenuOcorrenciasAnalogico.Name = "MenuOcorrenciasAnalogico"
        Me.MenuOcorrenciasAnalogico.Size = New System.Drawing.Size(262, 22)
        Me.MenuOcorrenciasAnalogico.Text = "Ocorrências Gravador Analógico"
        '
        'OcorrênciasGravadorLinerToolStripMenuItem
        '
        Me.OcorrênciasGravadorLinerToolStripMenuItem.Name = "OcorrênciasGravadorLinerToolStripMenuItem"
        Me.OcorrênciasGravadorLinerToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.OcorrênciasGravadorLinerToolStripMenuItem.Text = "Ocorrências Gravador Liner"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuPreencheBanco, Me.ToolStripMenuItem2, Me.MigradorTabelaDeContatosToolStripMenuItem, Me.ConsultasSQLToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.ShowShortcutKeys = False
        Me.ViewMenu.Size = New System.Drawing.Size(160, 20)
        Me.ViewMenu.Text = "Ferramentas Banco de Dados"
        '
        'MenuPreencheBanco
        '
        Me.MenuPreencheBanco.Name = "MenuPreencheBanco"
        Me.MenuPreencheBanco.ShowShortcutKeys = False
        Me.MenuPreencheBanco.Size = New System.Drawing.Size(335, 22)
        Me.MenuPreencheBanco.Text = "Preenche Banco De Dados Lansaro"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(335, 22)
        Me.ToolStripMenuItem2.Text = "Migrador Banco de Dados Lansaro(Gravações)"
        '
        'MigradorTabelaDeContatosToolStripMenuItem
        '
        Me.MigradorTabelaDeContatosToolStripMenuItem.Name = "MigradorTabelaDeContatosToolStripMenuItem"
        Me.MigradorTabelaDeContatosToolStripMenuItem.Size = New System.Drawing.Size(335, 22)
        Me.MigradorTabelaDeContatosToolStripMenuItem.Text = "Migrador Tabela de contatos(Software IP para EVO)"
        '
        'ConsultasSQLToolStripMenuItem
        '
        Me.ConsultasSQLToolStripMenuItem.Name = "ConsultasSQLToolStripMenuItem"
        Me.ConsultasSQLToolStripMenuItem.Size = New System.Drawing.Size(335, 22)
        Me.ConsultasSQLToolStripMenuItem.Text = "Consultas SQL"
        '
        'LogsToolStripMenuItem
        '
        Me.LogsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuVerificaLogs})
        Me.LogsToolStripMenuItem.Name = "LogsToolStripMenuItem"
        Me.LogsToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.LogsToolStripMenuItem.Text = "Logs"
        '
        'MenuVerificaLogs
        '
        Me.MenuVerificaLogs.Name = "MenuVerificaLogs"
        Me.MenuVerificaLogs.ShowShortcutKeys = False
        Me.MenuVerificaLogs.Size = New System.Drawing.Size(191, 22)
        Me.MenuVerificaLogs.Text = "Verificar Arquivos de Logs"
        '
        'ConversorMp3ToolStripMenuItem
        '
        Me.ConversorMp3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem, Me.ConverterArquivoMp3ParaWavToolStripMenuItem})
        Me.ConversorMp3ToolStripMenuItem.Name = "ConversorMp3ToolStripMenuItem"
        Me.ConversorMp3ToolStripMenuItem.Size = New System.Drawing.Size(92, 20)
        Me.ConversorMp3ToolStripMenuItem.Text = "Conversor Mp3"
        '
        'VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem
        '
        Me.VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem.Name = "VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem"
        Me.VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem.Text = "Verificar Arquivos que não foram convertidos para Mp3"
        '
        'ConverterArquivoMp3ParaWavToolStripMenuItem
        '
        Me.ConverterArquivoMp3ParaWavToolStripMenuItem.Name = "ConverterArquivoMp3ParaWavToolStripMenuItem"
        Me.ConverterArquivoMp3ParaWavToolStripMenuItem.Size = New System.Drawing.Size(349, 22)
        Me.ConverterArquivoMp3ParaWavToolStripMenuItem.Text = "Converter Arquivo Mp3 para Wav"
        '
        'LimpezaDeAmbienteToolStripMenuItem
        '
        Me.LimpezaDeAmbienteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcluirArquivosWavToolStripMenuItem})
        Me.LimpezaDeAmbienteToolStripMenuItem.Name = "LimpezaDeAmbienteToolStripMenuItem"
        Me.LimpezaDeAmbienteToolStripMenuItem.Size = New System.Drawing.Size(120, 20)
        Me.LimpezaDeAmbienteToolStripMenuItem.Text = "Limpeza de Ambiente"
        '
        'ExcluirArquivosWavToolStripMenuItem
        '
        Me.ExcluirArquivosWavToolStripMenuItem.Name = "ExcluirArquivosWavToolStripMenuItem"
        Me.ExcluirArquivosWavToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExcluirArquivosWavToolStripMenuItem.Text = "Excluir Arquivos Wav"
        '
        'ToolStrip
        '
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1228, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'StatusStrip
        '
        Me.StatusStrip.Location = New System.Drawing.Point(0, 779)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1228, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1228, 801)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDIParent1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lansaro - Gerenciador de Suporte"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents StatusStrip As StatusStrip
    Friend WithEvents ToolStrip As ToolStrip
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents MenuOcorrencias As ToolStripMenuItem
    Friend WithEvents FileMenu As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents MenuStrip As MenuStrip
    Friend WithEvents EditMenu As ToolStripMenuItem
    Friend WithEvents MenuOcorrênciaMultilinhas As ToolStripMenuItem
    Friend WithEvents ViewMenu As ToolStripMenuItem
    Friend WithEvents MenuPreencheBanco As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MenuArquivosDeletados As ToolStripMenuItem
    Friend WithEvents MenuOcorrenciasMonolinhas As ToolStripMenuItem
    Friend WithEvents MenuOcorrenciasE1 As ToolStripMenuItem
    Friend WithEvents MenuOcorrenciasAnalogico As ToolStripMenuItem
    Friend WithEvents OcorrênciasGravadorLinerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ConsultasSQLToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LogsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuVerificaLogs As ToolStripMenuItem
    Friend WithEvents GravadorMultilinhasToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GravadorE1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GravadorAnalógicoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GravadorLinerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GravadorMonolinhaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ConversorMp3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerificarArquivosQueNãoForamConvertidosParaMp3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ConverterArquivoMp3ParaWavToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpezaDeAmbienteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExcluirArquivosWavToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MigradorTabelaDeContatosToolStripMenuItem As ToolStripMenuItem
End Class
