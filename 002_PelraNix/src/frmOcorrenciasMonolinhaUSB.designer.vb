<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOcorrenciasMonolinhaUSB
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOcorrenciasMonolinhaUSB))
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.rdConGravador = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdPercaConexaoGrv = New System.Windows.Forms.RadioButton()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdOcorMonolinhaUSB = New System.Windows.Forms.DataGridView()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.GraficoOcorrencias = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataInicioOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OcorrenciaBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.OcorrenciaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.rdaberturasoft = New System.Windows.Forms.RadioButton()
        Me.rdfechamentosoft = New System.Windows.Forms.RadioButton()
        Me.rdConexaomaisdeum = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdOcorMonolinhaUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdConexaomaisdeum)
        Me.GroupBox1.Controls.Add(Me.rdfechamentosoft)
        Me.GroupBox1.Controls.Add(Me.rdaberturasoft)
        Me.GroupBox1.Controls.Add(Me.rdConGravador)
        Me.GroupBox1.Controls.Add(Me.rdPercaConexaoGrv)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1043, 72)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Ocorrências"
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
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "DescricaoOcorrencia"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Ocorrência"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'grdOcorMonolinhaUSB
        '
        Me.grdOcorMonolinhaUSB.AllowUserToAddRows = False
        Me.grdOcorMonolinhaUSB.AllowUserToDeleteRows = False
        Me.grdOcorMonolinhaUSB.AllowUserToResizeColumns = False
        Me.grdOcorMonolinhaUSB.AllowUserToResizeRows = False
        Me.grdOcorMonolinhaUSB.AutoGenerateColumns = False
        Me.grdOcorMonolinhaUSB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOcorMonolinhaUSB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SerialHardwareDataGridViewTextBoxColumn, Me.DataInicioOcorrenciaDataGridViewTextBoxColumn, Me.HoraOcorrenciaFormatadaDataGridViewTextBoxColumn, Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn})
        Me.grdOcorMonolinhaUSB.DataSource = Me.OcorrenciaBindingSource1
        Me.grdOcorMonolinhaUSB.Location = New System.Drawing.Point(5, 144)
        Me.grdOcorMonolinhaUSB.Name = "grdOcorMonolinhaUSB"
        Me.grdOcorMonolinhaUSB.ReadOnly = True
        Me.grdOcorMonolinhaUSB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdOcorMonolinhaUSB.Size = New System.Drawing.Size(1043, 277)
        Me.grdOcorMonolinhaUSB.TabIndex = 12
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
        'GraficoOcorrencias
        '
        ChartArea1.Name = "ChartArea1"
        Me.GraficoOcorrencias.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.GraficoOcorrencias.Legends.Add(Legend1)
        Me.GraficoOcorrencias.Location = New System.Drawing.Point(5, 427)
        Me.GraficoOcorrencias.Name = "GraficoOcorrencias"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.GraficoOcorrencias.Series.Add(Series1)
        Me.GraficoOcorrencias.Size = New System.Drawing.Size(1043, 263)
        Me.GraficoOcorrencias.TabIndex = 13
        Me.GraficoOcorrencias.Text = "Chart3"
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(258, 23)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 6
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
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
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
        'OcorrenciaBindingSource
        '
        Me.OcorrenciaBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ocorrencia)
        '
        'rdaberturasoft
        '
        Me.rdaberturasoft.AutoSize = True
        Me.rdaberturasoft.Location = New System.Drawing.Point(226, 19)
        Me.rdaberturasoft.Name = "rdaberturasoft"
        Me.rdaberturasoft.Size = New System.Drawing.Size(140, 17)
        Me.rdaberturasoft.TabIndex = 4
        Me.rdaberturasoft.Text = "Abertura Soft. Gravação"
        Me.rdaberturasoft.UseVisualStyleBackColor = True
        '
        'rdfechamentosoft
        '
        Me.rdfechamentosoft.AutoSize = True
        Me.rdfechamentosoft.Location = New System.Drawing.Point(226, 42)
        Me.rdfechamentosoft.Name = "rdfechamentosoft"
        Me.rdfechamentosoft.Size = New System.Drawing.Size(159, 17)
        Me.rdfechamentosoft.TabIndex = 5
        Me.rdfechamentosoft.Text = "Fechamento Soft. Gravação"
        Me.rdfechamentosoft.UseVisualStyleBackColor = True
        '
        'rdConexaomaisdeum
        '
        Me.rdConexaomaisdeum.AutoSize = True
        Me.rdConexaomaisdeum.Location = New System.Drawing.Point(394, 18)
        Me.rdConexaomaisdeum.Name = "rdConexaomaisdeum"
        Me.rdConexaomaisdeum.Size = New System.Drawing.Size(186, 17)
        Me.rdConexaomaisdeum.TabIndex = 6
        Me.rdConexaomaisdeum.Text = "Conexão de mais de um gravador."
        Me.rdConexaomaisdeum.UseVisualStyleBackColor = True
        '
        'frmOcorrenciasMonolinhaUSB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 697)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grdOcorMonolinhaUSB)
        Me.Controls.Add(Me.GraficoOcorrencias)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOcorrenciasMonolinhaUSB"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ocorrências Gravador Lansaro - Monolinha USB"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdOcorMonolinhaUSB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraficoOcorrencias, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.OcorrenciaBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OcorrenciaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents rdConGravador As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdPercaConexaoGrv As System.Windows.Forms.RadioButton
    Friend WithEvents SerialHardwareDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataInicioOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OcorrenciaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents OcorrenciaBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraOcorrenciaFormatadaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdOcorMonolinhaUSB As System.Windows.Forms.DataGridView
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents GraficoOcorrencias As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rdConexaomaisdeum As System.Windows.Forms.RadioButton
    Friend WithEvents rdfechamentosoft As System.Windows.Forms.RadioButton
    Friend WithEvents rdaberturasoft As System.Windows.Forms.RadioButton
End Class
