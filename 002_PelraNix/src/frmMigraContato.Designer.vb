<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMigraContato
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btoOrigem = New System.Windows.Forms.Button
        Me.txtOrigem = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btoSair = New System.Windows.Forms.Button
        Me.btoMigrar = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btoOrigem)
        Me.GroupBox1.Controls.Add(Me.txtOrigem)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(363, 76)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Banco de dados"
        '
        'btoOrigem
        '
        Me.btoOrigem.Location = New System.Drawing.Point(326, 41)
        Me.btoOrigem.Name = "btoOrigem"
        Me.btoOrigem.Size = New System.Drawing.Size(29, 23)
        Me.btoOrigem.TabIndex = 4
        Me.btoOrigem.Text = "..."
        Me.btoOrigem.UseVisualStyleBackColor = True
        '
        'txtOrigem
        '
        Me.txtOrigem.Location = New System.Drawing.Point(9, 43)
        Me.txtOrigem.Name = "txtOrigem"
        Me.txtOrigem.Size = New System.Drawing.Size(311, 20)
        Me.txtOrigem.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Banco de dados de origem"
        '
        'btoSair
        '
        Me.btoSair.Location = New System.Drawing.Point(300, 94)
        Me.btoSair.Name = "btoSair"
        Me.btoSair.Size = New System.Drawing.Size(75, 23)
        Me.btoSair.TabIndex = 1
        Me.btoSair.Text = "Sair"
        Me.btoSair.UseVisualStyleBackColor = True
        '
        'btoMigrar
        '
        Me.btoMigrar.Location = New System.Drawing.Point(220, 94)
        Me.btoMigrar.Name = "btoMigrar"
        Me.btoMigrar.Size = New System.Drawing.Size(75, 23)
        Me.btoMigrar.TabIndex = 2
        Me.btoMigrar.Text = "Migrar"
        Me.btoMigrar.UseVisualStyleBackColor = True
        '
        'frmMigraContato
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(382, 125)
        Me.Controls.Add(Me.btoMigrar)
        Me.Controls.Add(Me.btoSair)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.Name = "frmMigraContato"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Migrador de Contatos(IP para EVO)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btoOrigem As System.Windows.Forms.Button
    Friend WithEvents txtOrigem As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btoSair As System.Windows.Forms.Button
    Friend WithEvents btoMigrar As System.Windows.Forms.Button
End Class
