<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOcorrenciasLiner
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.GraficoOcorrencias = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OcorrenciaBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rdEncerramentoSoftwareGravacaoExcessao = New System.Windows.Forms.RadioButton()
        Me.rdEstouroTempoMaximo = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdFechamentoSoftwareGravacao = New System.Windows.Forms.RadioButton()
        Me.rdInterrupcaoRecebimentoPacotes = New System.Windows.Forms.RadioButton()
        Me.rdPerdaConexaoCentral = New System.Windows.Forms.RadioButton()
        Me.rdPercaConexaoRede = New System.Windows.Forms.RadioButton()
        Me.SerialHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdOcorLiner = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OcorrenciaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdOcorLiner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GraficoOcorrencias
        '
        ChartArea3.Name = "ChartArea1"
        Me.GraficoOcorrencias.ChartAreas.Add(ChartArea3)
        Legend5.Name = "Legend1"
        Me.GraficoOcorrencias.Legends.Add(Legend5)
        Me.GraficoOcorrencias.Location = New System.Drawing.Point(5, 427)
        Me.GraficoOcorrencias.Name = "GraficoOcorrencias"
        Series5.ChartArea = "ChartArea1"
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.GraficoOcorrencias.Series.Add(Series5)
        Me.GraficoOcorrencias.Size = New System.Drawing.Size(1043, 263)
        Me.GraficoOcorrencias.TabIndex = 17
        Me.GraficoOcorrencias.Text = "Chart3"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(5, 84)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1043, 54)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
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
        'mskDtInicio
        '
        Me.mskDtInicio.Location = New System.Drawing.Point(82, 23)
        Me.mskDtInicio.Mask = "##/##/####"
        Me.mskDtInicio.Name = "mskDtInicio"
        Me.mskDtInicio.Size = New System.Drawing.Size(100, 20)
        Me.mskDtInicio.TabIndex = 5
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
        'OcorrenciaBindingSource1
        '
        Me.OcorrenciaBindingSource1.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia)
        '
        'DescricaoOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DescricaoOcorrencia"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Ocorrência"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Name = "DescricaoOcorrenciaDataGridViewTextBoxColumn"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Width = 300
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 300
        '
        'NumeroDoCanalDataGridViewTextBoxColumn
        '
        Me.NumeroDoCanalDataGridViewTextBoxColumn.DataPropertyName = "NumeroDoCanal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.HeaderText = "Canal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Name = "NumeroDoCanalDataGridViewTextBoxColumn"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.ReadOnly = True
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Width = 150
        '
        'HoraOcorrenciaFormatadaDataGridViewTextBoxColumn
        '
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.DataPropertyName = "HoraOcorrenciaFormatada"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.HeaderText = "Hora Ocorrência"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.Name = "HoraOcorrenciaFormatadaDataGridViewTextBoxColumn"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.Width = 200
        '
        'DataInicioOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DataInicioOcorrencia"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Data Ocorrência"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.Name = "DataInicioOcorrenciaDataGridViewTextBoxColumn"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.Width = 200
        '
        'rdEncerramentoSoftwareGravacaoExcessao
        '
        Me.rdEncerramentoSoftwareGravacaoExcessao.AutoSize = True
        Me.rdEncerramentoSoftwareGravacaoExcessao.Location = New System.Drawing.Point(434, 18)
        Me.rdEncerramentoSoftwareGravacaoExcessao.Name = "rdEncerramentoSoftwareGravacaoExcessao"
        Me.rdEncerramentoSoftwareGravacaoExcessao.Size = New System.Drawing.Size(283, 17)
        Me.rdEncerramentoSoftwareGravacaoExcessao.TabIndex = 6
        Me.rdEncerramentoSoftwareGravacaoExcessao.Text = "Encerramento do Software de Gravação por Excessão"
        Me.rdEncerramentoSoftwareGravacaoExcessao.UseVisualStyleBackColor = True
        '
        'rdEstouroTempoMaximo
        '
        Me.rdEstouroTempoMaximo.AutoSize = True
        Me.rdEstouroTempoMaximo.Location = New System.Drawing.Point(206, 42)
        Me.rdEstouroTempoMaximo.Name = "rdEstouroTempoMaximo"
        Me.rdEstouroTempoMaximo.Size = New System.Drawing.Size(216, 17)
        Me.rdEstouroTempoMaximo.TabIndex = 5
        Me.rdEstouroTempoMaximo.Text = "Estouro do Tempo Máximo de Gravação"
        Me.rdEstouroTempoMaximo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdFechamentoSoftwareGravacao)
        Me.GroupBox1.Controls.Add(Me.rdEncerramentoSoftwareGravacaoExcessao)
        Me.GroupBox1.Controls.Add(Me.rdEstouroTempoMaximo)
        Me.GroupBox1.Controls.Add(Me.rdInterrupcaoRecebimentoPacotes)
        Me.GroupBox1.Controls.Add(Me.rdPerdaConexaoCentral)
        Me.GroupBox1.Controls.Add(Me.rdPercaConexaoRede)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1043, 72)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Ocorrências"
        '
        'rdFechamentoSoftwareGravacao
        '
        Me.rdFechamentoSoftwareGravacao.AutoSize = True
        Me.rdFechamentoSoftwareGravacao.Location = New System.Drawing.Point(434, 42)
        Me.rdFechamentoSoftwareGravacao.Name = "rdFechamentoSoftwareGravacao"
        Me.rdFechamentoSoftwareGravacao.Size = New System.Drawing.Size(179, 17)
        Me.rdFechamentoSoftwareGravacao.TabIndex = 6
        Me.rdFechamentoSoftwareGravacao.Text = "Fechamento Software Gravação"
        Me.rdFechamentoSoftwareGravacao.UseVisualStyleBackColor = True
        '
        'rdInterrupcaoRecebimentoPacotes
        '
        Me.rdInterrupcaoRecebimentoPacotes.AutoSize = True
        Me.rdInterrupcaoRecebimentoPacotes.Location = New System.Drawing.Point(206, 19)
        Me.rdInterrupcaoRecebimentoPacotes.Name = "rdInterrupcaoRecebimentoPacotes"
        Me.rdInterrupcaoRecebimentoPacotes.Size = New System.Drawing.Size(202, 17)
        Me.rdInterrupcaoRecebimentoPacotes.TabIndex = 4
        Me.rdInterrupcaoRecebimentoPacotes.Text = "Interrupção Recebimento de Pacotes"
        Me.rdInterrupcaoRecebimentoPacotes.UseVisualStyleBackColor = True
        '
        'rdPerdaConexaoCentral
        '
        Me.rdPerdaConexaoCentral.AutoSize = True
        Me.rdPerdaConexaoCentral.Location = New System.Drawing.Point(6, 42)
        Me.rdPerdaConexaoCentral.Name = "rdPerdaConexaoCentral"
        Me.rdPerdaConexaoCentral.Size = New System.Drawing.Size(181, 17)
        Me.rdPerdaConexaoCentral.TabIndex = 3
        Me.rdPerdaConexaoCentral.Text = "Perda de Conexão com a Central"
        Me.rdPerdaConexaoCentral.UseVisualStyleBackColor = True
        '
        'rdPercaConexaoRede
        '
        Me.rdPercaConexaoRede.AutoSize = True
        Me.rdPercaConexaoRede.Checked = True
        Me.rdPercaConexaoRede.Location = New System.Drawing.Point(6, 18)
        Me.rdPercaConexaoRede.Name = "rdPercaConexaoRede"
        Me.rdPercaConexaoRede.Size = New System.Drawing.Size(174, 17)
        Me.rdPercaConexaoRede.TabIndex = 0
        Me.rdPercaConexaoRede.TabStop = True
        Me.rdPercaConexaoRede.Text = "Perda de Conexão com a Rede"
        Me.rdPercaConexaoRede.UseVisualStyleBackColor = True
        '
        'SerialHardwareDataGridViewTextBoxColumn
        '
        Me.SerialHardwareDataGridViewTextBoxColumn.DataPropertyName = "SerialHardware"
        Me.SerialHardwareDataGridViewTextBoxColumn.HeaderText = "Serial Hard."
        Me.SerialHardwareDataGridViewTextBoxColumn.Name = "SerialHardwareDataGridViewTextBoxColumn"
        Me.SerialHardwareDataGridViewTextBoxColumn.ReadOnly = True
        Me.SerialHardwareDataGridViewTextBoxColumn.Width = 150
        '
        'grdOcorLiner
        '
        Me.grdOcorLiner.AllowUserToAddRows = False
        Me.grdOcorLiner.AllowUserToDeleteRows = False
        Me.grdOcorLiner.AllowUserToResizeColumns = False
        Me.grdOcorLiner.AllowUserToResizeRows = False
        Me.grdOcorLiner.AutoGenerateColumns = False
        Me.grdOcorLiner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOcorLiner.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialHardwareDataGridViewTextBoxColumn, Me.DataInicioOcorrenciaDataGridViewTextBoxColumn, Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn, Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn})
        Me.grdOcorLiner.DataSource = Me.OcorrenciaBindingSource1
        Me.grdOcorLiner.Location = New System.Drawing.Point(5, 144)
        Me.grdOcorLiner.Name = "grdOcorLiner"
        Me.grdOcorLiner.ReadOnly = True
        Me.grdOcorLiner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOcorLiner.Size = New System.Drawing.Size(1043, 277)
        Me.grdOcorLiner.TabIndex = 16
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'OcorrenciaBindingSource
        '
        Me.OcorrenciaBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia)
        '
        'frmOcorrenciasLiner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 697)
        Me.Controls.Add(Me.GraficoOcorrencias)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdOcorLiner)
        Me.Name = "frmOcorrenciasLiner"
        Me.Text = "Ocorrências Gravador Lansaro - Liner"
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdOcorLiner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GraficoOcorrencias As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OcorrenciaBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraOcorrenciaFormatadaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataInicioOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdEncerramentoSoftwareGravacaoExcessao As System.Windows.Forms.RadioButton
    Friend WithEvents rdEstouroTempoMaximo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdInterrupcaoRecebimentoPacotes As System.Windows.Forms.RadioButton
    Friend WithEvents rdPerdaConexaoCentral As System.Windows.Forms.RadioButton
    Friend WithEvents rdPercaConexaoRede As System.Windows.Forms.RadioButton
    Friend WithEvents SerialHardwareDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdOcorLiner As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OcorrenciaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents rdFechamentoSoftwareGravacao As System.Windows.Forms.RadioButton
End Class
