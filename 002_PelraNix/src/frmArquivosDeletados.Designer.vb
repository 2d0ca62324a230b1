<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmArquivosDeletados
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
    'Pode ser modificado usando o Windows Form Designer.  Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArquivosDeletados))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtBina = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkVerificaLog = New System.Windows.Forms.CheckBox()
        Me.chkVerificaBanco = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoOk = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.grdArquivosDeletados = New System.Windows.Forms.DataGridView()
        Me.BinaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UsuarioLogadoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeDoArquivoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LigacaoDeletadaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdArquivosDeletados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LigacaoDeletadaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtBina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkVerificaLog)
        Me.GroupBox1.Controls.Add(Me.chkVerificaBanco)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(788, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Obter Arquivos Deletados"
        '
        'txtBina
        '
        Me.txtBina.Location = New System.Drawing.Point(40, 62)
        Me.txtBina.Name = "txtBina"
        Me.txtBina.Size = New System.Drawing.Size(145, 20)
        Me.txtBina.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bina:"
        '
        'chkVerificaLog
        '
        Me.chkVerificaLog.AutoSize = True
        Me.chkVerificaLog.Location = New System.Drawing.Point(6, 42)
        Me.chkVerificaLog.Name = "chkVerificaLog"
        Me.chkVerificaLog.Size = New System.Drawing.Size(163, 17)
        Me.chkVerificaLog.TabIndex = 1
        Me.chkVerificaLog.Text = "Verificar No Arquivo De Logs"
        Me.chkVerificaLog.UseVisualStyleBackColor = True
        '
        'chkVerificaBanco
        '
        Me.chkVerificaBanco.AutoSize = True
        Me.chkVerificaBanco.Location = New System.Drawing.Point(6, 19)
        Me.chkVerificaBanco.Name = "chkVerificaBanco"
        Me.chkVerificaBanco.Size = New System.Drawing.Size(165, 17)
        Me.chkVerificaBanco.TabIndex = 0
        Me.chkVerificaBanco.Text = "Verificar no Banco de Dados."
        Me.chkVerificaBanco.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoOk)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 108)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(788, 67)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'btoOk
        '
        Me.btoOk.Location = New System.Drawing.Point(367, 24)
        Me.btoOk.Name = "btoOk"
        Me.btoOk.Size = New System.Drawing.Size(75, 22)
        Me.btoOk.TabIndex = 5
        Me.btoOk.Text = "&Obter"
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
        Me.GroupBox3.Controls.Add(Me.grdArquivosDeletados)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 181)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(788, 274)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Arquivos Deletados"
        '
        'grdArquivosDeletados
        '
        Me.grdArquivosDeletados.AllowUserToAddRows = False
        Me.grdArquivosDeletados.AllowUserToDeleteRows = False
        Me.grdArquivosDeletados.AllowUserToResizeColumns = False
        Me.grdArquivosDeletados.AllowUserToResizeRows = False
        Me.grdArquivosDeletados.AutoGenerateColumns = False
        Me.grdArquivosDeletados.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdArquivosDeletados.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BinaDataGridViewTextBoxColumn, Me.UsuarioLogadoDataGridViewTextBoxColumn, Me.DataFormatadaDataGridViewTextBoxColumn, Me.HoraFormatadaDataGridViewTextBoxColumn, Me.NomeDoArquivoDataGridViewTextBoxColumn})
        Me.grdArquivosDeletados.DataSource = Me.LigacaoDeletadaBindingSource
        Me.grdArquivosDeletados.Location = New System.Drawing.Point(6, 19)
        Me.grdArquivosDeletados.Name = "grdArquivosDeletados"
        Me.grdArquivosDeletados.ReadOnly = True
        Me.grdArquivosDeletados.Size = New System.Drawing.Size(776, 249)
        Me.grdArquivosDeletados.TabIndex = 6
        '
        'BinaDataGridViewTextBoxColumn
        '
        Me.BinaDataGridViewTextBoxColumn.DataPropertyName = "Bina"
        Me.BinaDataGridViewTextBoxColumn.HeaderText = "Bina"
        Me.BinaDataGridViewTextBoxColumn.Name = "BinaDataGridViewTextBoxColumn"
        Me.BinaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UsuarioLogadoDataGridViewTextBoxColumn
        '
        Me.UsuarioLogadoDataGridViewTextBoxColumn.DataPropertyName = "UsuarioLogado"
        Me.UsuarioLogadoDataGridViewTextBoxColumn.HeaderText = "Usuário Logado"
        Me.UsuarioLogadoDataGridViewTextBoxColumn.Name = "UsuarioLogadoDataGridViewTextBoxColumn"
        Me.UsuarioLogadoDataGridViewTextBoxColumn.ReadOnly = True
        Me.UsuarioLogadoDataGridViewTextBoxColumn.Width = 150
        '
        'DataFormatadaDataGridViewTextBoxColumn
        '
        Me.DataFormatadaDataGridViewTextBoxColumn.DataPropertyName = "DataFormatada"
        Me.DataFormatadaDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataFormatadaDataGridViewTextBoxColumn.Name = "DataFormatadaDataGridViewTextBoxColumn"
        Me.DataFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HoraFormatadaDataGridViewTextBoxColumn
        '
        Me.HoraFormatadaDataGridViewTextBoxColumn.DataPropertyName = "HoraFormatada"
        Me.HoraFormatadaDataGridViewTextBoxColumn.HeaderText = "Hora"
        Me.HoraFormatadaDataGridViewTextBoxColumn.Name = "HoraFormatadaDataGridViewTextBoxColumn"
        Me.HoraFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NomeDoArquivoDataGridViewTextBoxColumn
        '
        Me.NomeDoArquivoDataGridViewTextBoxColumn.DataPropertyName = "NomeDoArquivo"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.HeaderText = "Arquivo Deletado"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Name = "NomeDoArquivoDataGridViewTextBoxColumn"
        Me.NomeDoArquivoDataGridViewTextBoxColumn.ReadOnly = True
        Me.NomeDoArquivoDataGridViewTextBoxColumn.Width = 250
        '
        'LigacaoDeletadaBindingSource
        '
        Me.LigacaoDeletadaBindingSource.DataSource = GetType(Lansaro_Componentes.ObjetosDeNegocio.LigacaoDeletada)
        '
        'frmArquivosDeletados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(804, 460)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmArquivosDeletados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Verificação de Arquivos de Gravação Deletados."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.grdArquivosDeletados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LigacaoDeletadaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents chkVerificaBanco As CheckBox
    Friend WithEvents chkVerificaLog As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btoOk As Button
    Friend WithEvents mskDataFim As MaskedTextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents mskDtInicio As MaskedTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents grdArquivosDeletados As DataGridView
    Friend WithEvents BinaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents UsuarioLogadoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents DataFormatadaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents HoraFormatadaDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents NomeDoArquivoDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents LigacaoDeletadaBindingSource As BindingSource
    Friend WithEvents txtBina As TextBox
    Friend WithEvents Label3 As Label
End Class
