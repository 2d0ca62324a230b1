<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAudio
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAudio))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkErroSistema = New System.Windows.Forms.CheckBox()
        Me.chkEstouroTempoMaximo = New System.Windows.Forms.CheckBox()
        Me.chkDesconexaoLinhaTelefonica = New System.Windows.Forms.CheckBox()
        Me.chkFechamentoSoftwareGravacao = New System.Windows.Forms.CheckBox()
        Me.chkPercaConexaoGravador = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GrdAudio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkErroSistema)
        Me.GroupBox1.Controls.Add(Me.chkEstouroTempoMaximo)
        Me.GroupBox1.Controls.Add(Me.chkDesconexaoLinhaTelefonica)
        Me.GroupBox1.Controls.Add(Me.chkFechamentoSoftwareGravacao)
        Me.GroupBox1.Controls.Add(Me.chkPercaConexaoGravador)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1123, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Gravações com Ocorrências De:"
        '
        'chkErroSistema
        '
        Me.chkErroSistema.AutoSize = True
        Me.chkErroSistema.Location = New System.Drawing.Point(440, 19)
        Me.chkErroSistema.Name = "chkErroSistema"
        Me.chkErroSistema.Size = New System.Drawing.Size(103, 17)
        Me.chkErroSistema.TabIndex = 2
        Me.chkErroSistema.Text = "Erro no Sistema."
        Me.chkErroSistema.UseVisualStyleBackColor = True
        '
        'chkEstouroTempoMaximo
        '
        Me.chkEstouroTempoMaximo.AutoSize = True
        Me.chkEstouroTempoMaximo.Location = New System.Drawing.Point(218, 19)
        Me.chkEstouroTempoMaximo.Name = "chkEstouroTempoMaximo"
        Me.chkEstouroTempoMaximo.Size = New System.Drawing.Size(217, 17)
        Me.chkEstouroTempoMaximo.TabIndex = 1
        Me.chkEstouroTempoMaximo.Text = "Estouro do Tempo Máximo de Gravação"
        Me.chkEstouroTempoMaximo.UseVisualStyleBackColor = True
        '
        'chkDesconexaoLinhaTelefonica
        '
        Me.chkDesconexaoLinhaTelefonica.AutoSize = True
        Me.chkDesconexaoLinhaTelefonica.Location = New System.Drawing.Point(218, 42)
        Me.chkDesconexaoLinhaTelefonica.Name = "chkDesconexaoLinhaTelefonica"
        Me.chkDesconexaoLinhaTelefonica.Size = New System.Drawing.Size(186, 17)
        Me.chkDesconexaoLinhaTelefonica.TabIndex = 4
        Me.chkDesconexaoLinhaTelefonica.Text = "Desconexão da Linha Telefônica."
        Me.chkDesconexaoLinhaTelefonica.UseVisualStyleBackColor = True
        '
        'chkFechamentoSoftwareGravacao
        '
        Me.chkFechamentoSoftwareGravacao.AutoSize = True
        Me.chkFechamentoSoftwareGravacao.Location = New System.Drawing.Point(6, 42)
        Me.chkFechamentoSoftwareGravacao.Name = "chkFechamentoSoftwareGravacao"
        Me.chkFechamentoSoftwareGravacao.Size = New System.Drawing.Size(213, 17)
        Me.chkFechamentoSoftwareGravacao.TabIndex = 3
        Me.chkFechamentoSoftwareGravacao.Text = "Fechamento do Software de Gravação."
        Me.chkFechamentoSoftwareGravacao.UseVisualStyleBackColor = True
        '
        'chkPercaConexaoGravador
        '
        Me.chkPercaConexaoGravador.AutoSize = True
        Me.chkPercaConexaoGravador.Checked = True
        Me.chkPercaConexaoGravador.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPercaConexaoGravador.Location = New System.Drawing.Point(6, 19)
        Me.chkPercaConexaoGravador.Name = "chkPercaConexaoGravador"
        Me.chkPercaConexaoGravador.Size = New System.Drawing.Size(196, 17)
        Me.chkPercaConexaoGravador.TabIndex = 0
        Me.chkPercaConexaoGravador.Text = "Perca de Conexão com o Gravador."
        Me.chkPercaConexaoGravador.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 90)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1123, 54)
        Me.GroupBox2.TabIndex = 1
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GrdAudio)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1123, 430)
        Me.GroupBox3.TabIndex = 2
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
        'frmAudio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1137, 592)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAudio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gravações com Ocorrências - Multilinhas"
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        CType(Me.GrdAudio,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.LigacaoBindingSource,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkErroSistema As System.Windows.Forms.CheckBox
    Friend WithEvents chkEstouroTempoMaximo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDesconexaoLinhaTelefonica As System.Windows.Forms.CheckBox
    Friend WithEvents chkFechamentoSoftwareGravacao As System.Windows.Forms.CheckBox
    Friend WithEvents chkPercaConexaoGravador As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdAudio As System.Windows.Forms.DataGridView
    Friend WithEvents LigacaoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataDeInicioLigacaoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraInicioLigacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDaBinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialDoHardwareDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoSoftwareGeradorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
