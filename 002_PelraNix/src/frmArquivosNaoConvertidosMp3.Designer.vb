<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArquivosNaoConvertidosMp3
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArquivosNaoConvertidosMp3))
        Me.btoConverterTodos = New System.Windows.Forms.Button
        Me.btoSair = New System.Windows.Forms.Button
        Me.grdArquivosNaoConvertidos = New System.Windows.Forms.DataGridView
        Me.LigacaoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btoOk = New System.Windows.Forms.Button
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.HoraInicioLigacao = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NomeDoArquivoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.grdArquivosNaoConvertidos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btoConverterTodos
        '
        Me.btoConverterTodos.Location = New System.Drawing.Point(472, 373)
        Me.btoConverterTodos.Name = "btoConverterTodos"
        Me.btoConverterTodos.Size = New System.Drawing.Size(110, 22)
        Me.btoConverterTodos.TabIndex = 4
        Me.btoConverterTodos.Text = "&Converter Todos"
        Me.btoConverterTodos.UseVisualStyleBackColor = True
        '
        'btoSair
        '
        Me.btoSair.Location = New System.Drawing.Point(589, 373)
        Me.btoSair.Name = "btoSair"
        Me.btoSair.Size = New System.Drawing.Size(110, 22)
        Me.btoSair.TabIndex = 5
        Me.btoSair.Text = "&Sair"
        Me.btoSair.UseVisualStyleBackColor = True
        '
        'grdArquivosNaoConvertidos
        '
        Me.grdArquivosNaoConvertidos.AllowUserToAddRows = False
        Me.grdArquivosNaoConvertidos.AllowUserToDeleteRows = False
        Me.grdArquivosNaoConvertidos.AllowUserToResizeColumns = False
        Me.grdArquivosNaoConvertidos.AllowUserToResizeRows = False
        Me.grdArquivosNaoConvertidos.AutoGenerateColumns = False
        Me.grdArquivosNaoConvertidos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdArquivosNaoConvertidos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataDeInicioLigacaoDataGridViewTextBoxColumn, Me.HoraInicioLigacao, Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn, Me.NomeDoArquivoDataGridViewTextBoxColumn})
        Me.grdArquivosNaoConvertidos.DataSource = Me.LigacaoBindingSource
        Me.grdArquivosNaoConvertidos.Location = New System.Drawing.Point(2, 76)
        Me.grdArquivosNaoConvertidos.Name = "grdArquivosNaoConvertidos"
        Me.grdArquivosNaoConvertidos.ReadOnly = True
        Me.grdArquivosNaoConvertidos.Size = New System.Drawing.Size(697, 291)
        Me.grdArquivosNaoConvertidos.TabIndex = 3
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
        Me.GroupBox2.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(697, 67)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(367, 26)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 2
        Me.btoOk.Text = "&Obter"
        Me.btoOk.UseVisualStyleBackColor = True
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(261, 26)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(191, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Data de Fim"
        '
        'mskDtInicio
        '
        Me.mskDtInicio.Location = New System.Drawing.Point(85, 26)
        Me.mskDtInicio.Mask = "##/##/####"
        Me.mskDtInicio.Name = "mskDtInicio"
        Me.mskDtInicio.Size = New System.Drawing.Size(100, 20)
        Me.mskDtInicio.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Data de Inicio:"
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
        'DescricaoSoftwareGeradorDataGridViewTextBoxColumn
        '
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.DataPropertyName = "DescricaoSoftwareGerador"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.HeaderText = "Software"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.Name = "DescricaoSoftwareGeradorDataGridViewTextBoxColumn"
        Me.DescricaoSoftwareGeradorDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NomeDoArquivoDataGridViewTextBoxColumn
        '
        Me.NomeDoArquivoDataGridViewTextBoxColumn.DataPropertyName = "NomeDoArquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.HeaderText = "Arquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Name = "NomeDoArquivoDataGridViewTextBoxColumn"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.ReadOnly = True
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Width = 350
        '
        'frmArquivosNaoConvertidosMp3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(705, 404)
        Me.Controls.Add(Me.btoConverterTodos)
        Me.Controls.Add(Me.btoSair)
        Me.Controls.Add(Me.grdArquivosNaoConvertidos)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArquivosNaoConvertidosMp3"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verifica Arquivos que Não foram Convertidos para Mp3"
        CType(Me.grdArquivosNaoConvertidos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btoConverterTodos As System.Windows.Forms.Button
    Friend WithEvents btoSair As System.Windows.Forms.Button
    Friend WithEvents grdArquivosNaoConvertidos As System.Windows.Forms.DataGridView
    Friend WithEvents LigacaoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataDeInicioLigacaoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraInicioLigacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoSoftwareGeradorDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
