<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlarmesE1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlarmesE1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkErroGeral = New System.Windows.Forms.CheckBox()
        Me.chkSincronismoIsdn = New System.Windows.Forms.CheckBox()
        Me.chkSincronismoDeQuadro = New System.Windows.Forms.CheckBox()
        Me.chkSincronismoMultiquadro = New System.Windows.Forms.CheckBox()
        Me.chkPercaSinal = New System.Windows.Forms.CheckBox()
        Me.chkIndicaAlarme16 = New System.Windows.Forms.CheckBox()
        Me.chkIndicaAlarme = New System.Windows.Forms.CheckBox()
        Me.chkAlarmeRemoto = New System.Windows.Forms.CheckBox()
        Me.chkEscorregamento = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtBina = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.grdAlarmes = New System.Windows.Forms.DataGridView()
        Me.btoSair = New System.Windows.Forms.Button()
        Me.btoObter = New System.Windows.Forms.Button()
        Me.AlarmeE1BindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.CodigoAlarmeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusAlarmeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataAlarmeFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.grdAlarmes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AlarmeE1BindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkTodos)
        Me.GroupBox1.Controls.Add(Me.chkErroGeral)
        Me.GroupBox1.Controls.Add(Me.chkSincronismoIsdn)
        Me.GroupBox1.Controls.Add(Me.chkSincronismoDeQuadro)
        Me.GroupBox1.Controls.Add(Me.chkSincronismoMultiquadro)
        Me.GroupBox1.Controls.Add(Me.chkPercaSinal)
        Me.GroupBox1.Controls.Add(Me.chkIndicaAlarme16)
        Me.GroupBox1.Controls.Add(Me.chkIndicaAlarme)
        Me.GroupBox1.Controls.Add(Me.chkAlarmeRemoto)
        Me.GroupBox1.Controls.Add(Me.chkEscorregamento)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 141)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alarmes"
        '
        'chkErroGeral
        '
        Me.chkErroGeral.AutoSize = True
        Me.chkErroGeral.Location = New System.Drawing.Point(247, 91)
        Me.chkErroGeral.Name = "chkErroGeral"
        Me.chkErroGeral.Size = New System.Drawing.Size(73, 17)
        Me.chkErroGeral.TabIndex = 8
        Me.chkErroGeral.Text = "Erro Geral"
        Me.chkErroGeral.UseVisualStyleBackColor = True
        '
        'chkSincronismoIsdn
        '
        Me.chkSincronismoIsdn.AutoSize = True
        Me.chkSincronismoIsdn.Location = New System.Drawing.Point(247, 68)
        Me.chkSincronismoIsdn.Name = "chkSincronismoIsdn"
        Me.chkSincronismoIsdn.Size = New System.Drawing.Size(174, 17)
        Me.chkSincronismoIsdn.TabIndex = 7
        Me.chkSincronismoIsdn.Text = "Sincronismo do protocolo ISDN"
        Me.chkSincronismoIsdn.UseVisualStyleBackColor = True
        '
        'chkSincronismoDeQuadro
        '
        Me.chkSincronismoDeQuadro.AutoSize = True
        Me.chkSincronismoDeQuadro.Location = New System.Drawing.Point(247, 45)
        Me.chkSincronismoDeQuadro.Name = "chkSincronismoDeQuadro"
        Me.chkSincronismoDeQuadro.Size = New System.Drawing.Size(134, 17)
        Me.chkSincronismoDeQuadro.TabIndex = 6
        Me.chkSincronismoDeQuadro.Text = "Sincronismo de quadro"
        Me.chkSincronismoDeQuadro.UseVisualStyleBackColor = True
        '
        'chkSincronismoMultiquadro
        '
        Me.chkSincronismoMultiquadro.AutoSize = True
        Me.chkSincronismoMultiquadro.Location = New System.Drawing.Point(247, 22)
        Me.chkSincronismoMultiquadro.Name = "chkSincronismoMultiquadro"
        Me.chkSincronismoMultiquadro.Size = New System.Drawing.Size(155, 17)
        Me.chkSincronismoMultiquadro.TabIndex = 5
        Me.chkSincronismoMultiquadro.Text = "Sincronismo de multiquadro"
        Me.chkSincronismoMultiquadro.UseVisualStyleBackColor = True
        '
        'chkPercaSinal
        '
        Me.chkPercaSinal.AutoSize = True
        Me.chkPercaSinal.Location = New System.Drawing.Point(6, 114)
        Me.chkPercaSinal.Name = "chkPercaSinal"
        Me.chkPercaSinal.Size = New System.Drawing.Size(97, 17)
        Me.chkPercaSinal.TabIndex = 4
        Me.chkPercaSinal.Text = "Perca De Sinal"
        Me.chkPercaSinal.UseVisualStyleBackColor = True
        '
        'chkIndicaAlarme16
        '
        Me.chkIndicaAlarme16.AutoSize = True
        Me.chkIndicaAlarme16.Location = New System.Drawing.Point(6, 91)
        Me.chkIndicaAlarme16.Name = "chkIndicaAlarme16"
        Me.chkIndicaAlarme16.Size = New System.Drawing.Size(166, 17)
        Me.chkIndicaAlarme16.TabIndex = 3
        Me.chkIndicaAlarme16.Text = "Indicação de alarme canal 16"
        Me.chkIndicaAlarme16.UseVisualStyleBackColor = True
        '
        'chkIndicaAlarme
        '
        Me.chkIndicaAlarme.AutoSize = True
        Me.chkIndicaAlarme.Location = New System.Drawing.Point(6, 68)
        Me.chkIndicaAlarme.Name = "chkIndicaAlarme"
        Me.chkIndicaAlarme.Size = New System.Drawing.Size(122, 17)
        Me.chkIndicaAlarme.TabIndex = 2
        Me.chkIndicaAlarme.Text = "Indicação de alarme"
        Me.chkIndicaAlarme.UseVisualStyleBackColor = True
        '
        'chkAlarmeRemoto
        '
        Me.chkAlarmeRemoto.AutoSize = True
        Me.chkAlarmeRemoto.Location = New System.Drawing.Point(6, 45)
        Me.chkAlarmeRemoto.Name = "chkAlarmeRemoto"
        Me.chkAlarmeRemoto.Size = New System.Drawing.Size(95, 17)
        Me.chkAlarmeRemoto.TabIndex = 1
        Me.chkAlarmeRemoto.Text = "AlarmeRemoto"
        Me.chkAlarmeRemoto.UseVisualStyleBackColor = True
        '
        'chkEscorregamento
        '
        Me.chkEscorregamento.AutoSize = True
        Me.chkEscorregamento.Location = New System.Drawing.Point(6, 22)
        Me.chkEscorregamento.Name = "chkEscorregamento"
        Me.chkEscorregamento.Size = New System.Drawing.Size(226, 17)
        Me.chkEscorregamento.TabIndex = 0
        Me.chkEscorregamento.Text = "Escorregamento(Problema de sincronismo)"
        Me.chkEscorregamento.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 85)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(87, 42)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Data de Fim:"
        '
        'mskDtInicio
        '
        Me.mskDtInicio.Location = New System.Drawing.Point(87, 19)
        Me.mskDtInicio.Mask = "##/##/####"
        Me.mskDtInicio.Name = "mskDtInicio"
        Me.mskDtInicio.Size = New System.Drawing.Size(100, 20)
        Me.mskDtInicio.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Data de Inicio:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtBina)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(448, 94)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(258, 50)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Número da Bina"
        '
        'txtBina
        '
        Me.txtBina.Location = New System.Drawing.Point(41, 20)
        Me.txtBina.Name = "txtBina"
        Me.txtBina.Size = New System.Drawing.Size(146, 20)
        Me.txtBina.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Bina:"
        '
        'grdAlarmes
        '
        Me.grdAlarmes.AutoGenerateColumns = False
        Me.grdAlarmes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdAlarmes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodigoAlarmeDataGridViewTextBoxColumn, Me.StatusAlarmeDataGridViewTextBoxColumn, Me.DataAlarmeFormatadaDataGridViewTextBoxColumn, Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn, Me.DescricaoOcorrenciaDataGridViewTextBoxColumn, Me.ArquivoEmGravacaoDataGridViewTextBoxColumn})
        Me.grdAlarmes.DataSource = Me.AlarmeE1BindingSource
        Me.grdAlarmes.Location = New System.Drawing.Point(12, 160)
        Me.grdAlarmes.Name = "grdAlarmes"
        Me.grdAlarmes.Size = New System.Drawing.Size(694, 205)
        Me.grdAlarmes.TabIndex = 3
        '
        'btoSair
        '
        Me.btoSair.Location = New System.Drawing.Point(631, 371)
        Me.btoSair.Name = "btoSair"
        Me.btoSair.Size = New System.Drawing.Size(75, 23)
        Me.btoSair.TabIndex = 4
        Me.btoSair.Text = "Sair"
        Me.btoSair.UseVisualStyleBackColor = True
        '
        'btoObter
        '
        Me.btoObter.Location = New System.Drawing.Point(550, 371)
        Me.btoObter.Name = "btoObter"
        Me.btoObter.Size = New System.Drawing.Size(75, 23)
        Me.btoObter.TabIndex = 5
        Me.btoObter.Text = "Obter"
        Me.btoObter.UseVisualStyleBackColor = True
        '
        'AlarmeE1BindingSource
        '
        Me.AlarmeE1BindingSource.DataSource = GetType(Lansaro_Componentes.AlarmeE1)
        '
        'CodigoAlarmeDataGridViewTextBoxColumn
        '
        Me.CodigoAlarmeDataGridViewTextBoxColumn.DataPropertyName = "CodigoAlarme"
        Me.CodigoAlarmeDataGridViewTextBoxColumn.HeaderText = "Código"
        Me.CodigoAlarmeDataGridViewTextBoxColumn.Name = "CodigoAlarmeDataGridViewTextBoxColumn"
        Me.CodigoAlarmeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CodigoAlarmeDataGridViewTextBoxColumn.Width = 60
        '
        'StatusAlarmeDataGridViewTextBoxColumn
        '
        Me.StatusAlarmeDataGridViewTextBoxColumn.DataPropertyName = "StatusAlarme"
        Me.StatusAlarmeDataGridViewTextBoxColumn.HeaderText = "Status"
        Me.StatusAlarmeDataGridViewTextBoxColumn.Name = "StatusAlarmeDataGridViewTextBoxColumn"
        Me.StatusAlarmeDataGridViewTextBoxColumn.ReadOnly = True
        Me.StatusAlarmeDataGridViewTextBoxColumn.Width = 60
        '
        'DataAlarmeFormatadaDataGridViewTextBoxColumn
        '
        Me.DataAlarmeFormatadaDataGridViewTextBoxColumn.DataPropertyName = "DataAlarmeFormatada"
        Me.DataAlarmeFormatadaDataGridViewTextBoxColumn.HeaderText = "Data"
        Me.DataAlarmeFormatadaDataGridViewTextBoxColumn.Name = "DataAlarmeFormatadaDataGridViewTextBoxColumn"
        Me.DataAlarmeFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'HoraAlarmeFormatadaDataGridViewTextBoxColumn
        '
        Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn.DataPropertyName = "HoraAlarmeFormatada"
        Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn.HeaderText = "Hora"
        Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn.Name = "HoraAlarmeFormatadaDataGridViewTextBoxColumn"
        Me.HoraAlarmeFormatadaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DescricaoOcorrenciaDataGridViewTextBoxColumn
        '
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.DataPropertyName = "DescricaoOcorrencia"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.HeaderText = "Descrição"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.Name = "DescricaoOcorrenciaDataGridViewTextBoxColumn"
        Me.DescricaoOcorrenciaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'ArquivoEmGravacaoDataGridViewTextBoxColumn
        '
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn.DataPropertyName = "ArquivoEmGravacao"
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn.HeaderText = "Arquivo"
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn.Name = "ArquivoEmGravacaoDataGridViewTextBoxColumn"
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn.ReadOnly = True
        Me.ArquivoEmGravacaoDataGridViewTextBoxColumn.Width = 230
        '
        'chkTodos
        '
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Location = New System.Drawing.Point(247, 113)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(110, 17)
        Me.chkTodos.TabIndex = 9
        Me.chkTodos.Text = "Todos os Alarmes"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'frmAlarmesE1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 402)
        Me.Controls.Add(Me.btoObter)
        Me.Controls.Add(Me.btoSair)
        Me.Controls.Add(Me.grdAlarmes)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAlarmesE1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ocorrências Gravador E1(Alarmes)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.grdAlarmes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AlarmeE1BindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkIndicaAlarme As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlarmeRemoto As System.Windows.Forms.CheckBox
    Friend WithEvents chkEscorregamento As System.Windows.Forms.CheckBox
    Friend WithEvents chkIndicaAlarme16 As System.Windows.Forms.CheckBox
    Friend WithEvents chkErroGeral As System.Windows.Forms.CheckBox
    Friend WithEvents chkSincronismoIsdn As System.Windows.Forms.CheckBox
    Friend WithEvents chkSincronismoDeQuadro As System.Windows.Forms.CheckBox
    Friend WithEvents chkSincronismoMultiquadro As System.Windows.Forms.CheckBox
    Friend WithEvents chkPercaSinal As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBina As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grdAlarmes As System.Windows.Forms.DataGridView
    Friend WithEvents btoSair As System.Windows.Forms.Button
    Friend WithEvents btoObter As System.Windows.Forms.Button
    Friend WithEvents AlarmeE1BindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents CodigoAlarmeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusAlarmeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataAlarmeFormatadaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HoraAlarmeFormatadaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescricaoOcorrenciaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ArquivoEmGravacaoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkTodos As System.Windows.Forms.CheckBox
End Class
