<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreencheBancoDeDados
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreencheBancoDeDados))
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDiretorioGravacao = New System.Windows.Forms.TextBox()
        Me.msk = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LigacaoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.NomeDoArquivoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraInicioLigacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialDoHardwareDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDaBinaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumeroDoCanalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grdArquivosEnviados = New System.Windows.Forms.DataGridView()
        Me.msk.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdArquivosEnviados, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(114, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Diretório de Gravação:"
        '
        'txtDiretorioGravacao
        '
        Me.txtDiretorioGravacao.Location = New System.Drawing.Point(123, 22)
        Me.txtDiretorioGravacao.Name = "txtDiretorioGravacao"
        Me.txtDiretorioGravacao.Size = New System.Drawing.Size(316, 20)
        Me.txtDiretorioGravacao.TabIndex = 0
        '
        'msk
        '
        Me.msk.Controls.Add(Me.txtDiretorioGravacao)
        Me.msk.Controls.Add(Me.Label3)
        Me.msk.Enabled = False
        Me.msk.Location = New System.Drawing.Point(12, 12)
        Me.msk.Name = "msk"
        Me.msk.Size = New System.Drawing.Size(851, 52)
        Me.msk.TabIndex = 9
        Me.msk.TabStop = False
        Me.msk.Text = "Diretório"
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
        Me.mskDtInicio.TabIndex = 1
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
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(258, 23)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 2
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(364, 21)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 3
        Me.btoOk.Text = "Preencher"
        Me.btoOk.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 70)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(851, 54)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'LigacaoBindingSource
        '
        Me.LigacaoBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.Ligacao)
        '
        'NomeDoArquivoDataGridViewTextBoxColumn
        '
        Me.NomeDoArquivoDataGridViewTextBoxColumn.DataPropertyName = "NomeDoArquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.HeaderText = "Arquivo Enviado"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Name = "NomeDoArquivoDataGridViewTextBoxColumn"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.ReadOnly = True
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Width = 300
        '
        'HoraInicioLigacao
        '
        Me.HoraInicioLigacao.DataPropertyName = "HoraInicioLigacao"
        Me.HoraInicioLigacao.HeaderText = "Hora"
        Me.HoraInicioLigacao.Name = "HoraInicioLigacao"
        Me.HoraInicioLigacao.ReadOnly = True
        '
        'DataDeInicioLigacaoDataGridViewTextBoxColumn
        '
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.DataPropertyName = "DataDeInicioLigacao"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.Name = "DataDeInicioLigacaoDataGridViewTextBoxColumn"
        Me.DataDeInicioLigacaoDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SerialDoHardwareDataGridViewTextBoxColumn
        '
        Me.SerialDoHardwareDataGridViewTextBoxColumn.DataPropertyName = "SerialDoHardware"
        Me.SerialDoHardwareDataGridViewTextBoxColumn.HeaderText = "Serial Hard."
        Me.SerialDoHardwareDataGridViewTextBoxColumn.Name = "SerialDoHardwareDataGridViewTextBoxColumn"
        Me.SerialDoHardwareDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NumeroDaBinaDataGridViewTextBoxColumn
        '
        Me.NumeroDaBinaDataGridViewTextBoxColumn.DataPropertyName = "NumeroDaBina"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.HeaderText = "Bina"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.Name = "NumeroDaBinaDataGridViewTextBoxColumn"
        Me.NumeroDaBinaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NumeroDoCanalDataGridViewTextBoxColumn
        '
        Me.NumeroDoCanalDataGridViewTextBoxColumn.DataPropertyName = "NumeroDoCanal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.HeaderText = "Canal"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.Name = "NumeroDoCanalDataGridViewTextBoxColumn"
        Me.NumeroDoCanalDataGridViewTextBoxColumn.ReadOnly = True
        '
        'grdArquivosEnviados
        '
        Me.grdArquivosEnviados.AllowUserToAddRows = False
        Me.grdArquivosEnviados.AllowUserToDeleteRows = False
        Me.grdArquivosEnviados.AllowUserToResizeColumns = False
        Me.grdArquivosEnviados.AllowUserToResizeRows = False
        Me.grdArquivosEnviados.AutoGenerateColumns = False
        Me.grdArquivosEnviados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdArquivosEnviados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NumeroDoCanalDataGridViewTextBoxColumn, Me.NumeroDaBinaDataGridViewTextBoxColumn, Me.SerialDoHardwareDataGridViewTextBoxColumn, Me.DataDeInicioLigacaoDataGridViewTextBoxColumn, Me.HoraInicioLigacao, Me.NomeDoArquivoDataGridViewTextBoxColumn})
        Me.grdArquivosEnviados.DataSource = Me.LigacaoBindingSource
        Me.grdArquivosEnviados.Location = New System.Drawing.Point(12, 130)
        Me.grdArquivosEnviados.Name = "grdArquivosEnviados"
        Me.grdArquivosEnviados.ReadOnly = True
        Me.grdArquivosEnviados.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdArquivosEnviados.Size = New System.Drawing.Size(851, 277)
        Me.grdArquivosEnviados.TabIndex = 4
        '
        'frmPreencheBancoDeDados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 417)
        Me.Controls.Add(Me.grdArquivosEnviados)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.msk)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreencheBancoDeDados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Preenche Banco de Dados"
        Me.msk.ResumeLayout(False)
        Me.msk.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.LigacaoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdArquivosEnviados, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LigacaoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtDiretorioGravacao As System.Windows.Forms.TextBox
    Friend WithEvents msk As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraInicioLigacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataDeInicioLigacaoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialDoHardwareDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDaBinaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumeroDoCanalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grdArquivosEnviados As System.Windows.Forms.DataGridView
End Class
