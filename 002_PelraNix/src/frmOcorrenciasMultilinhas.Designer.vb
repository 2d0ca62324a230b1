<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOcorrenciasMultilinhas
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
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOcorrenciasMultilinhas))
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdFechamentoSoftGrv = New System.Windows.Forms.RadioButton()
        Me.rdConGravador = New System.Windows.Forms.RadioButton()
        Me.rdBaixaTensao = New System.Windows.Forms.RadioButton()
        Me.rdAberturaSoftGravacao = New System.Windows.Forms.RadioButton()
        Me.rdPercaConexaoGrv = New System.Windows.Forms.RadioButton()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OcorrenciaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GraficoOcorrencias = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.grdOcorMultilinhas = New System.Windows.Forms.DataGridView()
        Me.SerialHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OcorrenciaBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdOcorMultilinhas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(1, 79)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1043, 54)
        Me.GroupBox2.TabIndex = 4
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdFechamentoSoftGrv)
        Me.GroupBox1.Controls.Add(Me.rdConGravador)
        Me.GroupBox1.Controls.Add(Me.rdBaixaTensao)
        Me.GroupBox1.Controls.Add(Me.rdAberturaSoftGravacao)
        Me.GroupBox1.Controls.Add(Me.rdPercaConexaoGrv)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1043, 72)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Ocorrências"
        '
        'rdFechamentoSoftGrv
        '
        Me.rdFechamentoSoftGrv.AutoSize = True
        Me.rdFechamentoSoftGrv.Location = New System.Drawing.Point(208, 42)
        Me.rdFechamentoSoftGrv.Name = "rdFechamentoSoftGrv"
        Me.rdFechamentoSoftGrv.Size = New System.Drawing.Size(212, 17)
        Me.rdFechamentoSoftGrv.TabIndex = 4
        Me.rdFechamentoSoftGrv.TabStop = True
        Me.rdFechamentoSoftGrv.Text = "Fechamento do Software de Gravação."
        Me.rdFechamentoSoftGrv.UseVisualStyleBackColor = True
        '
        'rdConGravador
        '
        Me.rdConGravador.AutoSize = True
        Me.rdConGravador.Location = New System.Drawing.Point(6, 42)
        Me.rdConGravador.Name = "rdConGravador"
        Me.rdConGravador.Size = New System.Drawing.Size(149, 17)
        Me.rdConGravador.TabIndex = 3
        Me.rdConGravador.Text = "Conexão com o Gravador."
        Me.rdConGravador.UseVisualStyleBackColor = True
        '
        'rdBaixaTensao
        '
        Me.rdBaixaTensao.AutoSize = True
        Me.rdBaixaTensao.Location = New System.Drawing.Point(425, 19)
        Me.rdBaixaTensao.Name = "rdBaixaTensao"
        Me.rdBaixaTensao.Size = New System.Drawing.Size(210, 17)
        Me.rdBaixaTensao.TabIndex = 2
        Me.rdBaixaTensao.TabStop = True
        Me.rdBaixaTensao.Text = "Linha Desconectada ou Baixa Tensão."
        Me.rdBaixaTensao.UseVisualStyleBackColor = True
        '
        'rdAberturaSoftGravacao
        '
        Me.rdAberturaSoftGravacao.AutoSize = True
        Me.rdAberturaSoftGravacao.Location = New System.Drawing.Point(208, 18)
        Me.rdAberturaSoftGravacao.Name = "rdAberturaSoftGravacao"
        Me.rdAberturaSoftGravacao.Size = New System.Drawing.Size(193, 17)
        Me.rdAberturaSoftGravacao.TabIndex = 1
        Me.rdAberturaSoftGravacao.TabStop = True
        Me.rdAberturaSoftGravacao.Text = "Abertura do Software de Gravação."
        Me.rdAberturaSoftGravacao.UseVisualStyleBackColor = True
        '
        'rdPercaConexaoGrv
        '
        Me.rdPercaConexaoGrv.AutoSize = True
        Me.rdPercaConexaoGrv.Checked = True
        Me.rdPercaConexaoGrv.Location = New System.Drawing.Point(6, 18)
        Me.rdPercaConexaoGrv.Name = "rdPercaConexaoGrv"
        Me.rdPercaConexaoGrv.Size = New System.Drawing.Size(195, 17)
        Me.rdPercaConexaoGrv.TabIndex = 0
        Me.rdPercaConexaoGrv.TabStop = True
        Me.rdPercaConexaoGrv.Text = "Perca de Conexão com o Gravador."
        Me.rdPercaConexaoGrv.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 300
        '
        'OcorrenciaBindingSource
        '
        Me.OcorrenciaBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia)
        '
        'GraficoOcorrencias
        '
        ChartArea4.Name = "ChartArea1"
        Me.GraficoOcorrencias.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.GraficoOcorrencias.Legends.Add(Legend4)
        Me.GraficoOcorrencias.Location = New System.Drawing.Point(1, 422)
        Me.GraficoOcorrencias.Name = "GraficoOcorrencias"
        Series4.ChartArea = "ChartArea1"
        Series4.Legend = "Legend1"
        Series4.Name = "Series1"
        Me.GraficoOcorrencias.Series.Add(Series4)
        Me.GraficoOcorrencias.Size = New System.Drawing.Size(1043, 263)
        Me.GraficoOcorrencias.TabIndex = 9
        Me.GraficoOcorrencias.Text = "Chart3"
        '
        'grdOcorMultilinhas
        '
        Me.grdOcorMultilinhas.AllowUserToAddRows = False
        Me.grdOcorMultilinhas.AllowUserToDeleteRows = False
        Me.grdOcorMultilinhas.AllowUserToResizeColumns = False
        Me.grdOcorMultilinhas.AllowUserToResizeRows = False
        Me.grdOcorMultilinhas.AutoGenerateColumns = False
        Me.grdOcorMultilinhas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOcorMultilinhas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialHardwareDataGridViewTextBoxColumn, Me.DataInicioOcorrenciaDataGridViewTextBoxColumn, Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn, Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn})
        Me.grdOcorMultilinhas.DataSource = Me.OcorrenciaBindingSource1
        Me.grdOcorMultilinhas.Location = New System.Drawing.Point(1, 139)
        Me.grdOcorMultilinhas.Name = "grdOcorMultilinhas"
        Me.grdOcorMultilinhas.ReadOnly = True
        Me.grdOcorMultilinhas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOcorMultilinhas.Size = New System.Drawing.Size(1043, 277)
        Me.grdOcorMultilinhas.TabIndex = 8
        '
        'SerialHardwareDataGridViewTextBoxColumn
        '
        Me.SerialHardwareDataGridViewTextBoxColumn.DataPropertyName = "SerialHardware"
        Me.SerialHardwareDataGridViewTextBoxColumn.HeaderText = "Serial Hard."
        Me.SerialHardwareDataGridViewTextBoxColumn.Name = "SerialHardwareDataGridViewTextBoxColumn"
        Me.SerialHardwareDataGridViewTextBoxColumn.ReadOnly = True
        Me.SerialHardwareDataGridViewTextBoxColumn.Width = 150
        '
        'DataInicioOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DataInicioOcorrencia"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Data Ocorrência"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.Name = "DataInicioOcorrenciaDataGridViewTextBoxColumn"
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn.Width = 200
        '
        'HoraOcorrenciaFormatadaDataGridViewTextBoxColumn
        '
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.DataPropertyName = "HoraOcorrenciaFormatada"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.HeaderText = "Hora Ocorrência"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.Name = "HoraOcorrenciaFormatadaDataGridViewTextBoxColumn"
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn.Width = 200
        '
        'NumeroDoCanalDataGridViewTextBoxColumn
        '
        Me.NumeroDoCanalDataGridViewTextBoxColumn.DataPropertyName = "NumeroDoCanal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.HeaderText = "Canal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Name = "NumeroDoCanalDataGridViewTextBoxColumn"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.ReadOnly = True
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Width = 150
        '
        'DescricaoOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DescricaoOcorrencia"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Ocorrência"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Name = "DescricaoOcorrenciaDataGridViewTextBoxColumn"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Width = 300
        '
        'OcorrenciaBindingSource1
        '
        Me.OcorrenciaBindingSource1.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia)
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'frmOcorrenciasMultilinhas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 697)
        Me.Controls.Add(Me.grdOcorMultilinhas)
        Me.Controls.Add(Me.GraficoOcorrencias)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOcorrenciasMultilinhas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ocorrências Gravador Lansaro - Multilinhas"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdOcorMultilinhas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btoOk As Button
    Friend WithEvents mskDataFim As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rdPercaConexaoGrv As RadioButton
    Friend WithEvents rdAberturaSoftGravacao As RadioButton
    Friend WithEvents rdFechamentoSoftGrv As RadioButton
    Friend WithEvents rdConGravador As RadioButton
    Friend WithEvents rdBaixaTensao As RadioButton
    Friend WithEvents OcorrenciaBindingSource As BindingSource
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents GraficoOcorrencias As DataVisualization.Charting.Chart
    Friend WithEvents grdOcorMultilinhas As DataGridView
    Friend WithEvents OcorrenciaBindingSource1 As BindingSource
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialHardwareDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DataInicioOcorrenciaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents HoraOcorrenciaFormatadaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents mskDtInicio As MaskedTextBox
End Class
