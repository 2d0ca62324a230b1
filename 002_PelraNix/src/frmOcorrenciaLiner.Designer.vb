<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOcorrenciaLiner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOcorrenciaLiner))
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkEstouroTempoMaximo = New System.Windows.Forms.CheckBox()
        Me.chkFechamentoSoftwareGravacao = New System.Windows.Forms.CheckBox()
        Me.chkEncerramentoSoftwareGravacaoExcessao = New System.Windows.Forms.CheckBox()
        Me.chkInterrupcaoRecebimentoPacotes = New System.Windows.Forms.CheckBox()
        Me.chkPerdaConexaoCentral = New System.Windows.Forms.CheckBox()
        Me.chkPerdaConexaoRede = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GrdAudio = New System.Windows.Forms.DataGridView()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraInicioLigacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDaBinaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialDoHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeDoArquivoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LigacaoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrdAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(258, 23)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data de Fim"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkEstouroTempoMaximo)
        Me.GroupBox1.Controls.Add(Me.chkFechamentoSoftwareGravacao)
        Me.GroupBox1.Controls.Add(Me.chkEncerramentoSoftwareGravacaoExcessao)
        Me.GroupBox1.Controls.Add(Me.chkInterrupcaoRecebimentoPacotes)
        Me.GroupBox1.Controls.Add(Me.chkPerdaConexaoCentral)
        Me.GroupBox1.Controls.Add(Me.chkPerdaConexaoRede)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1123, 72)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Gravações com Ocorrências De:"
        '
        'chkEstouroTempoMaximo
        '
        Me.chkEstouroTempoMaximo.AutoSize = True
        Me.chkEstouroTempoMaximo.Location = New System.Drawing.Point(191, 39)
        Me.chkEstouroTempoMaximo.Name = "chkEstouroTempoMaximo"
        Me.chkEstouroTempoMaximo.Size = New System.Drawing.Size(217, 17)
        Me.chkEstouroTempoMaximo.TabIndex = 1
        Me.chkEstouroTempoMaximo.Text = "Estouro do Tempo Máximo de Gravação"
        Me.chkEstouroTempoMaximo.UseVisualStyleBackColor = True
        '
        'chkFechamentoSoftwareGravacao
        '
        Me.chkFechamentoSoftwareGravacao.AutoSize = True
        Me.chkFechamentoSoftwareGravacao.Location = New System.Drawing.Point(414, 39)
        Me.chkFechamentoSoftwareGravacao.Name = "chkFechamentoSoftwareGravacao"
        Me.chkFechamentoSoftwareGravacao.Size = New System.Drawing.Size(180, 17)
        Me.chkFechamentoSoftwareGravacao.TabIndex = 3
        Me.chkFechamentoSoftwareGravacao.Text = "Fechamento Software Gravação"
        Me.chkFechamentoSoftwareGravacao.UseVisualStyleBackColor = True
        '
        'chkEncerramentoSoftwareGravacaoExcessao
        '
        Me.chkEncerramentoSoftwareGravacaoExcessao.AutoSize = True
        Me.chkEncerramentoSoftwareGravacaoExcessao.Location = New System.Drawing.Point(414, 19)
        Me.chkEncerramentoSoftwareGravacaoExcessao.Name = "chkEncerramentoSoftwareGravacaoExcessao"
        Me.chkEncerramentoSoftwareGravacaoExcessao.Size = New System.Drawing.Size(284, 17)
        Me.chkEncerramentoSoftwareGravacaoExcessao.TabIndex = 3
        Me.chkEncerramentoSoftwareGravacaoExcessao.Text = "Encerramento do Software de Gravação por Excessão"
        Me.chkEncerramentoSoftwareGravacaoExcessao.UseVisualStyleBackColor = True
        '
        'chkInterrupcaoRecebimentoPacotes
        '
        Me.chkInterrupcaoRecebimentoPacotes.AutoSize = True
        Me.chkInterrupcaoRecebimentoPacotes.Location = New System.Drawing.Point(191, 19)
        Me.chkInterrupcaoRecebimentoPacotes.Name = "chkInterrupcaoRecebimentoPacotes"
        Me.chkInterrupcaoRecebimentoPacotes.Size = New System.Drawing.Size(203, 17)
        Me.chkInterrupcaoRecebimentoPacotes.TabIndex = 0
        Me.chkInterrupcaoRecebimentoPacotes.Text = "Interrupção Recebimento de Pacotes"
        Me.chkInterrupcaoRecebimentoPacotes.UseVisualStyleBackColor = True
        '
        'chkPerdaConexaoCentral
        '
        Me.chkPerdaConexaoCentral.AutoSize = True
        Me.chkPerdaConexaoCentral.Location = New System.Drawing.Point(7, 39)
        Me.chkPerdaConexaoCentral.Name = "chkPerdaConexaoCentral"
        Me.chkPerdaConexaoCentral.Size = New System.Drawing.Size(182, 17)
        Me.chkPerdaConexaoCentral.TabIndex = 0
        Me.chkPerdaConexaoCentral.Text = "Perda de Conexão com a Central"
        Me.chkPerdaConexaoCentral.UseVisualStyleBackColor = True
        '
        'chkPerdaConexaoRede
        '
        Me.chkPerdaConexaoRede.AutoSize = True
        Me.chkPerdaConexaoRede.Checked = True
        Me.chkPerdaConexaoRede.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPerdaConexaoRede.Location = New System.Drawing.Point(6, 19)
        Me.chkPerdaConexaoRede.Name = "chkPerdaConexaoRede"
        Me.chkPerdaConexaoRede.Size = New System.Drawing.Size(175, 17)
        Me.chkPerdaConexaoRede.TabIndex = 0
        Me.chkPerdaConexaoRede.Text = "Perda de Conexão com a Rede"
        Me.chkPerdaConexaoRede.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GrdAudio)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 150)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1123, 430)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Gravações:"
        '
        'GrdAudio
        '
        Me.GrdAudio.AllowUserToAddRows = False
        Me.GrdAudio.AllowUserToDeleteRows = False
        Me.GrdAudio.AllowUserToResizeColumns = False
        Me.GrdAudio.AllowUserToResizeRows = False
        Me.GrdAudio.AutoGenerateColumns = False
        Me.GrdAudio.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdAudio.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.DataDeInicioLigacaoDataGridViewTextBoxColumn, Me.HoraInicioLigacao, Me.NumeroDaBinaDataGridViewTextBoxColumn, Me.SerialDoHardwareDataGridViewTextBoxColumn, Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn, Me.NomeDoArquivoDataGridViewTextBoxColumn})
        Me.GrdAudio.DataSource = Me.LigacaoBindingSource
        Me.GrdAudio.Location = New System.Drawing.Point(6, 19)
        Me.GrdAudio.Name = "GrdAudio"
        Me.GrdAudio.ReadOnly = True
        Me.GrdAudio.Size = New System.Drawing.Size(1111, 401)
        Me.GrdAudio.TabIndex = 8
        '
        'NumeroDoCanalDataGridViewTextBoxColumn
        '
        Me.NumeroDoCanalDataGridViewTextBoxColumn.DataPropertyName = "NumeroDoCanal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.HeaderText = "Canal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Name = "NumeroDoCanalDataGridViewTextBoxColumn"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.ReadOnly = True
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Width = 50
        '
        'DataDeInicioLigacaoDataGridViewTextBoxColumn
        '
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.DataPropertyName = "DataDeInicioLigacao"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.Name = "DataDeInicioLigacaoDataGridViewTextBoxColumn"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.ReadOnly = True
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.Width = 70
        '
        'HoraInicioLigacao
        '
        Me.HoraInicioLigacao.DataPropertyName = "HoraInicioLigacao"
        Me.HoraInicioLigacao.HeaderText = "Hora"
        Me.HoraInicioLigacao.Name = "HoraInicioLigacao"
        Me.HoraInicioLigacao.ReadOnly = True
        '
        'NumeroDaBinaDataGridViewTextBoxColumn
        '
        Me.NumeroDaBinaDataGridViewTextBoxColumn.DataPropertyName = "NumeroDaBina"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.HeaderText = "Bina"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.Name = "NumeroDaBinaDataGridViewTextBoxColumn"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SerialDoHardwareDataGridViewTextBoxColumn
        '
        Me.SerialDoHardwareDataGridViewTextBoxColumn.DataPropertyName = "SerialDoHardware"
        Me.SerialDoHardwareDataGridViewTextBoxColumn.HeaderText = "Serial do Hard."
        Me.SerialDoHardwareDataGridViewTextBoxColumn.Name = "SerialDoHardwareDataGridViewTextBoxColumn"
        Me.SerialDoHardwareDataGridViewTextBoxColumn.ReadOnly = True
        Me.SerialDoHardwareDataGridViewTextBoxColumn.Width = 120
        '
        'DescricaoSoftwareGeradorDataGridViewTextBoxColumn
        '
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.DataPropertyName = "DescricaoSoftwareGerador"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.HeaderText = "Produto"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.Name = "DescricaoSoftwareGeradorDataGridViewTextBoxColumn"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.Width = 180
        '
        'DescricaoOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DescricaoOcorrencia"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Ocorrência"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Name = "DescricaoOcorrenciaDataGridViewTextBoxColumn"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Width = 220
        '
        'NomeDoArquivoDataGridViewTextBoxColumn
        '
        Me.NomeDoArquivoDataGridViewTextBoxColumn.DataPropertyName = "NomeDoArquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.HeaderText = "Arquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Name = "NomeDoArquivoDataGridViewTextBoxColumn"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.ReadOnly = True
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Width = 220
        '
        'LigacaoBindingSource
        '
        Me.LigacaoBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ligacao)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data de Inicio:"
        '
        'mskDtInicio
        '
        Me.mskDtInicio.Location = New System.Drawing.Point(82, 23)
        Me.mskDtInicio.Mask = "##/##/####"
        Me.mskDtInicio.Name = "mskDtInicio"
        Me.mskDtInicio.Size = New System.Drawing.Size(100, 20)
        Me.mskDtInicio.TabIndex = 5
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(364, 21)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 7
        Me.btoOk.Text = "&Obter"
        Me.btoOk.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1123, 54)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'frmOcorrenciaLiner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1137, 592)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOcorrenciaLiner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gravações com Ocorrências - Liner"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GrdAudio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEstouroTempoMaximo As System.Windows.Forms.CheckBox
    Friend WithEvents chkFechamentoSoftwareGravacao As System.Windows.Forms.CheckBox
    Friend WithEvents chkPerdaConexaoRede As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdAudio As System.Windows.Forms.DataGridView
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataDeInicioLigacaoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraInicioLigacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDaBinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialDoHardwareDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoSoftwareGeradorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LigacaoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkEncerramentoSoftwareGravacaoExcessao As System.Windows.Forms.CheckBox
    Friend WithEvents chkInterrupcaoRecebimentoPacotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkPerdaConexaoCentral As System.Windows.Forms.CheckBox
End Class
