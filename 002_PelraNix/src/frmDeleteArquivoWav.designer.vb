<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteArquivoWav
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btoDeletar = New System.Windows.Forms.Button()
        Me.mskDataFim = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskDtInicio = New System.Windows.Forms.MaskedTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.msk = New System.Windows.Forms.GroupBox()
        Me.txtDiretorioGravacao = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.msk.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btoDeletar)
        Me.GroupBox2.Controls.Add(Me.mskDataFim)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.mskDtInicio)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 68)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(449, 54)
        Me.GroupBox2.TabIndex = 13
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Intervalo"
        '
        'btoDeletar
        '
        Me.btoDeletar.Location = New System.Drawing.Point(364, 21)
        Me.btoDeletar.Name = "btoDeletar"
        Me.btoDeletar.Size = New System.Drawing.Size(75, 22)
        Me.btoDeletar.TabIndex = 3
        Me.btoDeletar.Text = "Excluir"
        Me.btoDeletar.UseVisualStyleBackColor = True
        '
        'mskDataFim
        '
        Me.mskDataFim.Location = New System.Drawing.Point(258, 23)
        Me.mskDataFim.Mask = "##/##/####"
        Me.mskDataFim.Name = "mskDataFim"
        Me.mskDataFim.Size = New System.Drawing.Size(100, 20)
        Me.mskDataFim.TabIndex = 2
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
        Me.mskDtInicio.TabIndex = 1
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
        'msk
        '
        Me.msk.Controls.Add(Me.txtDiretorioGravacao)
        Me.msk.Controls.Add(Me.Label3)
        Me.msk.Enabled = False
        Me.msk.Location = New System.Drawing.Point(9, 10)
        Me.msk.Name = "msk"
        Me.msk.Size = New System.Drawing.Size(449, 52)
        Me.msk.TabIndex = 12
        Me.msk.TabStop = False
        Me.msk.Text = "Diretório"
        '
        'txtDiretorioGravacao
        '
        Me.txtDiretorioGravacao.Location = New System.Drawing.Point(123, 22)
        Me.txtDiretorioGravacao.Name = "txtDiretorioGravacao"
        Me.txtDiretorioGravacao.Size = New System.Drawing.Size(316, 20)
        Me.txtDiretorioGravacao.TabIndex = 0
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
        'frmDeleteArquivoWav
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 131)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.msk)
        Me.Name = "frmDeleteArquivoWav"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excluir Arquivos Wav"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.msk.ResumeLayout(False)
        Me.msk.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btoDeletar As System.Windows.Forms.Button
    Friend WithEvents mskDataFim As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents mskDtInicio As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents msk As System.Windows.Forms.GroupBox
    Friend WithEvents txtDiretorioGravacao As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
