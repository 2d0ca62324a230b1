<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMigradorBancoDeDadosLansaro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMigradorBancoDeDadosLansaro))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdNovo = New System.Windows.Forms.RadioButton
        Me.rdAntigoNovo = New System.Windows.Forms.RadioButton
        Me.grpBanco = New System.Windows.Forms.GroupBox
        Me.RdSqlServer = New System.Windows.Forms.RadioButton
        Me.rdMySql = New System.Windows.Forms.RadioButton
        Me.rdAccess = New System.Windows.Forms.RadioButton
        Me.btoMigrar = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btoDestino = New System.Windows.Forms.Button
        Me.btoDirOrigem = New System.Windows.Forms.Button
        Me.txtDiretorioDestino = New System.Windows.Forms.TextBox
        Me.txtDiretorioOrigem = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.grpBanco.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdNovo)
        Me.GroupBox1.Controls.Add(Me.rdAntigoNovo)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 70)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Filtro"
        '
        'rdNovo
        '
        Me.rdNovo.AutoSize = True
        Me.rdNovo.Location = New System.Drawing.Point(6, 42)
        Me.rdNovo.Name = "rdNovo"
        Me.rdNovo.Size = New System.Drawing.Size(278, 17)
        Me.rdNovo.TabIndex = 1
        Me.rdNovo.Text = "Migrar Banco de Dados Nova Arquitetura(Framework)"
        Me.rdNovo.UseVisualStyleBackColor = True
        '
        'rdAntigoNovo
        '
        Me.rdAntigoNovo.AutoSize = True
        Me.rdAntigoNovo.Checked = True
        Me.rdAntigoNovo.Location = New System.Drawing.Point(6, 19)
        Me.rdAntigoNovo.Name = "rdAntigoNovo"
        Me.rdAntigoNovo.Size = New System.Drawing.Size(364, 17)
        Me.rdAntigoNovo.TabIndex = 0
        Me.rdAntigoNovo.TabStop = True
        Me.rdAntigoNovo.Text = "Migrar Banco de Dados Antigo para Novo Banco de Dados(Framework)"
        Me.rdAntigoNovo.UseVisualStyleBackColor = True
        '
        'grpBanco
        '
        Me.grpBanco.Controls.Add(Me.RdSqlServer)
        Me.grpBanco.Controls.Add(Me.rdMySql)
        Me.grpBanco.Controls.Add(Me.rdAccess)
        Me.grpBanco.Enabled = False
        Me.grpBanco.Location = New System.Drawing.Point(1, 181)
        Me.grpBanco.Name = "grpBanco"
        Me.grpBanco.Size = New System.Drawing.Size(380, 90)
        Me.grpBanco.TabIndex = 1
        Me.grpBanco.TabStop = False
        Me.grpBanco.Text = "Banco de Dados de Destino"
        '
        'RdSqlServer
        '
        Me.RdSqlServer.AutoSize = True
        Me.RdSqlServer.Location = New System.Drawing.Point(11, 65)
        Me.RdSqlServer.Name = "RdSqlServer"
        Me.RdSqlServer.Size = New System.Drawing.Size(74, 17)
        Me.RdSqlServer.TabIndex = 2
        Me.RdSqlServer.TabStop = True
        Me.RdSqlServer.Text = "Sql Server"
        Me.RdSqlServer.UseVisualStyleBackColor = True
        '
        'rdMySql
        '
        Me.rdMySql.AutoSize = True
        Me.rdMySql.Location = New System.Drawing.Point(9, 42)
        Me.rdMySql.Name = "rdMySql"
        Me.rdMySql.Size = New System.Drawing.Size(54, 17)
        Me.rdMySql.TabIndex = 1
        Me.rdMySql.TabStop = True
        Me.rdMySql.Text = "MySql"
        Me.rdMySql.UseVisualStyleBackColor = True
        '
        'rdAccess
        '
        Me.rdAccess.AutoSize = True
        Me.rdAccess.Location = New System.Drawing.Point(9, 19)
        Me.rdAccess.Name = "rdAccess"
        Me.rdAccess.Size = New System.Drawing.Size(60, 17)
        Me.rdAccess.TabIndex = 0
        Me.rdAccess.TabStop = True
        Me.rdAccess.Text = "Access"
        Me.rdAccess.UseVisualStyleBackColor = True
        '
        'btoMigrar
        '
        Me.btoMigrar.Location = New System.Drawing.Point(225, 277)
        Me.btoMigrar.Name = "btoMigrar"
        Me.btoMigrar.Size = New System.Drawing.Size(75, 23)
        Me.btoMigrar.TabIndex = 6
        Me.btoMigrar.Text = "Migrar"
        Me.btoMigrar.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(306, 277)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Sair"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btoDestino)
        Me.GroupBox3.Controls.Add(Me.btoDirOrigem)
        Me.GroupBox3.Controls.Add(Me.txtDiretorioDestino)
        Me.GroupBox3.Controls.Add(Me.txtDiretorioOrigem)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Location = New System.Drawing.Point(1, 85)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(380, 90)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Diretórios"
        '
        'btoDestino
        '
        Me.btoDestino.Location = New System.Drawing.Point(341, 57)
        Me.btoDestino.Name = "btoDestino"
        Me.btoDestino.Size = New System.Drawing.Size(28, 23)
        Me.btoDestino.TabIndex = 5
        Me.btoDestino.Text = "..."
        Me.btoDestino.UseVisualStyleBackColor = True
        '
        'btoDirOrigem
        '
        Me.btoDirOrigem.Location = New System.Drawing.Point(342, 22)
        Me.btoDirOrigem.Name = "btoDirOrigem"
        Me.btoDirOrigem.Size = New System.Drawing.Size(28, 23)
        Me.btoDirOrigem.TabIndex = 3
        Me.btoDirOrigem.Text = "..."
        Me.btoDirOrigem.UseVisualStyleBackColor = True
        '
        'txtDiretorioDestino
        '
        Me.txtDiretorioDestino.Location = New System.Drawing.Point(151, 59)
        Me.txtDiretorioDestino.Name = "txtDiretorioDestino"
        Me.txtDiretorioDestino.Size = New System.Drawing.Size(184, 20)
        Me.txtDiretorioDestino.TabIndex = 4
        '
        'txtDiretorioOrigem
        '
        Me.txtDiretorioOrigem.Location = New System.Drawing.Point(150, 22)
        Me.txtDiretorioOrigem.Name = "txtDiretorioOrigem"
        Me.txtDiretorioOrigem.Size = New System.Drawing.Size(186, 20)
        Me.txtDiretorioOrigem.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Diretório de Audio - Destino:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 25)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(138, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Diretório De Audio - Origem:"
        '
        'frmMigradorBancoDeDadosLansaro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(399, 306)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btoMigrar)
        Me.Controls.Add(Me.grpBanco)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMigradorBancoDeDadosLansaro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Migrador De Banco De Dados."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpBanco.ResumeLayout(False)
        Me.grpBanco.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdNovo As System.Windows.Forms.RadioButton
    Friend WithEvents rdAntigoNovo As System.Windows.Forms.RadioButton
    Friend WithEvents grpBanco As System.Windows.Forms.GroupBox
    Friend WithEvents btoMigrar As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btoDestino As System.Windows.Forms.Button
    Friend WithEvents btoDirOrigem As System.Windows.Forms.Button
    Friend WithEvents txtDiretorioDestino As System.Windows.Forms.TextBox
    Friend WithEvents txtDiretorioOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RdSqlServer As System.Windows.Forms.RadioButton
    Friend WithEvents rdMySql As System.Windows.Forms.RadioButton
    Friend WithEvents rdAccess As System.Windows.Forms.RadioButton
End Class
