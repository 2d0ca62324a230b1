<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGravacaoBancoPasta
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
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGravacaoBancoPasta))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdGravacoes = New System.Windows.Forms.DataGridView()
        Me.LigacaoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdPastaNaoBanco = New System.Windows.Forms.RadioButton()
        Me.rdBancoNaoPasta = New System.Windows.Forms.RadioButton()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDaBinaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialDoHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraInicioLigacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeDoArquivoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdGravacoes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdGravacoes)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 142)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(983, 430)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Gravações:"
        '
        'grdGravacoes
        '
        Me.grdGravacoes.AllowUserToAddRows = False
        Me.grdGravacoes.AllowUserToDeleteRows = False
        Me.grdGravacoes.AllowUserToResizeColumns = False
        Me.grdGravacoes.AllowUserToResizeRows = False
        Me.grdGravacoes.AutoGenerateColumns = False
        Me.grdGravacoes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdGravacoes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn, Me.NumeroDaBinaDataGridViewTextBoxColumn, Me.SerialDoHardwareDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn, Me.DataDeInicioLigacaoDataGridViewTextBoxColumn, Me.HoraInicioLigacao, Me.NomeDoArquivoDataGridViewTextBoxColumn})
        Me.grdGravacoes.DataSource = Me.LigacaoBindingSource
        Me.grdGravacoes.Location = New System.Drawing.Point(6, 19)
        Me.grdGravacoes.Name = "grdGravacoes"
        Me.grdGravacoes.ReadOnly = True
        Me.grdGravacoes.Size = New System.Drawing.Size(968, 401)
        Me.grdGravacoes.TabIndex = 5
        '
        'LigacaoBindingSource
        '
        Me.LigacaoBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ligacao)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(983, 54)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(364, 21)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 4
        Me.btoOk.Text = "&Obter"
        Me.btoOk.UseVisualStyleBackColor = True
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(258, 23)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 3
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
        Me.mskDtInicio.TabIndex = 2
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
        Me.GroupBox1.Controls.Add(Me.rdPastaNaoBanco)
        Me.GroupBox1.Controls.Add(Me.rdBancoNaoPasta)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(983, 64)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Gravações Que:"
        '
        'rdPastaNaoBanco
        '
        Me.rdPastaNaoBanco.AutoSize = True
        Me.rdPastaNaoBanco.Location = New System.Drawing.Point(6, 42)
        Me.rdPastaNaoBanco.Name = "rdPastaNaoBanco"
        Me.rdPastaNaoBanco.Size = New System.Drawing.Size(336, 17)
        Me.rdPastaNaoBanco.TabIndex = 1
        Me.rdPastaNaoBanco.TabStop = True
        Me.rdPastaNaoBanco.Text = "Estão na Pasta de Gravação mas não Estão no Banco de Dados."
        Me.rdPastaNaoBanco.UseVisualStyleBackColor = True
        '
        'rdBancoNaoPasta
        '
        Me.rdBancoNaoPasta.AutoSize = True
        Me.rdBancoNaoPasta.Location = New System.Drawing.Point(6, 19)
        Me.rdBancoNaoPasta.Name = "rdBancoNaoPasta"
        Me.rdBancoNaoPasta.Size = New System.Drawing.Size(336, 17)
        Me.rdBancoNaoPasta.TabIndex = 0
        Me.rdBancoNaoPasta.TabStop = True
        Me.rdBancoNaoPasta.Text = "Estão no Banco de Dados mas não Estão na Pasta de Gravação."
        Me.rdBancoNaoPasta.UseVisualStyleBackColor = True
        '
        'NumeroDoCanalDataGridViewTextBoxColumn
        '
        Me.NumeroDoCanalDataGridViewTextBoxColumn.DataPropertyName = "NumeroDoCanal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.HeaderText = "Canal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Name = "NumeroDoCanalDataGridViewTextBoxColumn"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescricaoSoftwareGeradorDataGridViewTextBoxColumn
        '
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.DataPropertyName = "DescricaoSoftwareGerador"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.HeaderText = "Software"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.Name = "DescricaoSoftwareGeradorDataGridViewTextBoxColumn"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.ReadOnly = True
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
        Me.SerialDoHardwareDataGridViewTextBoxColumn.HeaderText = "Serial Hard."
        Me.SerialDoHardwareDataGridViewTextBoxColumn.Name = "SerialDoHardwareDataGridViewTextBoxColumn"
        Me.SerialDoHardwareDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescricaoOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DescricaoOcorrencia"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Ocorrência"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Name = "DescricaoOcorrenciaDataGridViewTextBoxColumn"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Width = 120
        '
        'DataDeInicioLigacaoDataGridViewTextBoxColumn
        '
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.DataPropertyName = "DataDeInicioLigacao"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.Name = "DataDeInicioLigacaoDataGridViewTextBoxColumn"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HoraInicioLigacao
        '
        Me.HoraInicioLigacao.DataPropertyName = "HoraInicioLigacao"
        Me.HoraInicioLigacao.HeaderText = "Hora"
        Me.HoraInicioLigacao.Name = "HoraInicioLigacao"
        Me.HoraInicioLigacao.ReadOnly = True
        '
        'NomeDoArquivoDataGridViewTextBoxColumn
        '
        Me.NomeDoArquivoDataGridViewTextBoxColumn.DataPropertyName = "NomeDoArquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.HeaderText = "Arquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Name = "NomeDoArquivoDataGridViewTextBoxColumn"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.ReadOnly = True
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Width = 200
        '
        'frmGravacaoBancoPasta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1000, 579)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGravacaoBancoPasta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verificação de Gravações Banco de Dados\Pasta de Gravação"
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdGravacoes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents grdGravacoes As DataGridView
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btoOk As Button
    Friend WithEvents mskDataFim As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents mskDtInicio As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents rdPastaNaoBanco As RadioButton
    Friend WithEvents rdBancoNaoPasta As RadioButton
    Friend WithEvents LigacaoBindingSource As BindingSource
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescricaoSoftwareGeradorDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NumeroDaBinaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents SerialDoHardwareDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DataDeInicioLigacaoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents HoraInicioLigacao As DataGridViewTextBoxColumn
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
End Class
