<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaLog))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdGerenciadorServico = New System.Windows.Forms.RadioButton()
        Me.rdDecodeFsk = New System.Windows.Forms.RadioButton()
        Me.rdMonolinha = New System.Windows.Forms.RadioButton()
        Me.rdAnalogico = New System.Windows.Forms.RadioButton()
        Me.rdE1 = New System.Windows.Forms.RadioButton()
        Me.rdVoip = New System.Windows.Forms.RadioButton()
        Me.rdMultilinhas = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdlog = New System.Windows.Forms.DataGridView()
        Me.DataDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MsgDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LogDeSistemaBindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogDeSistemaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LogDeSistemaBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdlog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDeSistemaBindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDeSistemaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LogDeSistemaBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdGerenciadorServico)
        Me.GroupBox1.Controls.Add(Me.rdDecodeFsk)
        Me.GroupBox1.Controls.Add(Me.rdMonolinha)
        Me.GroupBox1.Controls.Add(Me.rdAnalogico)
        Me.GroupBox1.Controls.Add(Me.rdE1)
        Me.GroupBox1.Controls.Add(Me.rdVoip)
        Me.GroupBox1.Controls.Add(Me.rdMultilinhas)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1012, 85)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selecione o Log a Ser Consultado"
        '
        'rdGerenciadorServico
        '
        Me.rdGerenciadorServico.AutoSize = True
        Me.rdGerenciadorServico.Location = New System.Drawing.Point(426, 29)
        Me.rdGerenciadorServico.Name = "rdGerenciadorServico"
        Me.rdGerenciadorServico.Size = New System.Drawing.Size(142, 17)
        Me.rdGerenciadorServico.TabIndex = 6
        Me.rdGerenciadorServico.Text = "Gerenciador de Serviços"
        Me.rdGerenciadorServico.UseVisualStyleBackColor = True
        '
        'rdDecodeFsk
        '
        Me.rdDecodeFsk.AutoSize = True
        Me.rdDecodeFsk.Location = New System.Drawing.Point(293, 52)
        Me.rdDecodeFsk.Name = "rdDecodeFsk"
        Me.rdDecodeFsk.Size = New System.Drawing.Size(114, 17)
        Me.rdDecodeFsk.TabIndex = 5
        Me.rdDecodeFsk.Text = "Decodificador FSK"
        Me.rdDecodeFsk.UseVisualStyleBackColor = True
        '
        'rdMonolinha
        '
        Me.rdMonolinha.AutoSize = True
        Me.rdMonolinha.Location = New System.Drawing.Point(148, 29)
        Me.rdMonolinha.Name = "rdMonolinha"
        Me.rdMonolinha.Size = New System.Drawing.Size(121, 17)
        Me.rdMonolinha.TabIndex = 4
        Me.rdMonolinha.Text = "Gravador Monolinha"
        Me.rdMonolinha.UseVisualStyleBackColor = True
        '
        'rdAnalogico
        '
        Me.rdAnalogico.AutoSize = True
        Me.rdAnalogico.Location = New System.Drawing.Point(148, 52)
        Me.rdAnalogico.Name = "rdAnalogico"
        Me.rdAnalogico.Size = New System.Drawing.Size(119, 17)
        Me.rdAnalogico.TabIndex = 3
        Me.rdAnalogico.Text = "Gravador Analógico"
        Me.rdAnalogico.UseVisualStyleBackColor = True
        '
        'rdE1
        '
        Me.rdE1.AutoSize = True
        Me.rdE1.Location = New System.Drawing.Point(293, 29)
        Me.rdE1.Name = "rdE1"
        Me.rdE1.Size = New System.Drawing.Size(85, 17)
        Me.rdE1.TabIndex = 2
        Me.rdE1.Text = "Gravador E1"
        Me.rdE1.UseVisualStyleBackColor = True
        '
        'rdVoip
        '
        Me.rdVoip.AutoSize = True
        Me.rdVoip.Location = New System.Drawing.Point(6, 52)
        Me.rdVoip.Name = "rdVoip"
        Me.rdVoip.Size = New System.Drawing.Size(93, 17)
        Me.rdVoip.TabIndex = 1
        Me.rdVoip.Text = "Gravador Voip"
        Me.rdVoip.UseVisualStyleBackColor = True
        '
        'rdMultilinhas
        '
        Me.rdMultilinhas.AutoSize = True
        Me.rdMultilinhas.Checked = True
        Me.rdMultilinhas.Location = New System.Drawing.Point(6, 29)
        Me.rdMultilinhas.Name = "rdMultilinhas"
        Me.rdMultilinhas.Size = New System.Drawing.Size(121, 17)
        Me.rdMultilinhas.TabIndex = 0
        Me.rdMultilinhas.TabStop = True
        Me.rdMultilinhas.Text = "Gravador Multilinhas"
        Me.rdMultilinhas.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 94)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1012, 67)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(367, 24)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 5
        Me.btoOk.Text = "&Consultar"
        Me.btoOk.UseVisualStyleBackColor = True
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(261, 26)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 4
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
        Me.mskDtInicio.TabIndex = 3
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.grdlog)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 167)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1012, 347)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Log"
        '
        'grdlog
        '
        Me.grdlog.AllowUserToAddRows = False
        Me.grdlog.AllowUserToDeleteRows = False
        Me.grdlog.AllowUserToResizeColumns = False
        Me.grdlog.AllowUserToResizeRows = False
        Me.grdlog.AutoGenerateColumns = False
        Me.grdlog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdlog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataDataGridViewTextBoxColumn, Me.HoraDataGridViewTextBoxColumn, Me.MsgDataGridViewTextBoxColumn})
        Me.grdlog.DataSource = Me.LogDeSistemaBindingSource2
        Me.grdlog.Location = New System.Drawing.Point(9, 19)
        Me.grdlog.Name = "grdlog"
        Me.grdlog.ReadOnly = True
        Me.grdlog.Size = New System.Drawing.Size(996, 322)
        Me.grdlog.TabIndex = 0
        '
        'DataDataGridViewTextBoxColumn
        '
        Me.DataDataGridViewTextBoxColumn.DataPropertyName = "Data"
        Me.DataDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataDataGridViewTextBoxColumn.Name = "DataDataGridViewTextBoxColumn"
        Me.DataDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HoraDataGridViewTextBoxColumn
        '
        Me.HoraDataGridViewTextBoxColumn.DataPropertyName = "Hora"
        Me.HoraDataGridViewTextBoxColumn.HeaderText = "Hora"
        Me.HoraDataGridViewTextBoxColumn.Name = "HoraDataGridViewTextBoxColumn"
        Me.HoraDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MsgDataGridViewTextBoxColumn
        '
        Me.MsgDataGridViewTextBoxColumn.DataPropertyName = "Msg"
        Me.MsgDataGridViewTextBoxColumn.HeaderText = "Msg"
        Me.MsgDataGridViewTextBoxColumn.Name = "MsgDataGridViewTextBoxColumn"
        Me.MsgDataGridViewTextBoxColumn.ReadOnly = True
        Me.MsgDataGridViewTextBoxColumn.Width = 750
        '
        'LogDeSistemaBindingSource2
        '
        Me.LogDeSistemaBindingSource2.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.LogDeSistema)
        '
        'LogDeSistemaBindingSource
        '
        Me.LogDeSistemaBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.LogDeSistema)
        '
        'LogDeSistemaBindingSource1
        '
        Me.LogDeSistemaBindingSource1.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.LogDeSistema)
        '
        'frmConsultaLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1020, 523)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsultaLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta Logs"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdlog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDeSistemaBindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDeSistemaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LogDeSistemaBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdGerenciadorServico As System.Windows.Forms.RadioButton
    Friend WithEvents rdDecodeFsk As System.Windows.Forms.RadioButton
    Friend WithEvents rdMonolinha As System.Windows.Forms.RadioButton
    Friend WithEvents rdAnalogico As System.Windows.Forms.RadioButton
    Friend WithEvents rdE1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdVoip As System.Windows.Forms.RadioButton
    Friend WithEvents rdMultilinhas As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btoOk As System.Windows.Forms.Button
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LogDeSistemaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents grdlog As System.Windows.Forms.DataGridView
    Friend WithEvents DataDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MsgDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LogDeSistemaBindingSource2 As System.Windows.Forms.BindingSource
    Friend WithEvents LogDeSistemaBindingSource1 As System.Windows.Forms.BindingSource
End Class
