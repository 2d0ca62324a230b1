<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConverteMp3ToWav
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConverteMp3ToWav))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btoConverter = New System.Windows.Forms.Button()
        Me.btoDiretorio = New System.Windows.Forms.Button()
        Me.txtArquivo = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Arquivo:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btoConverter)
        Me.GroupBox1.Controls.Add(Me.btoDiretorio)
        Me.GroupBox1.Controls.Add(Me.txtArquivo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(654, 58)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Arquivo Para Conversão"
        '
        'btoConverter
        '
        Me.btoConverter.Location = New System.Drawing.Point(580, 24)
        Me.btoConverter.Name = "btoConverter"
        Me.btoConverter.Size = New System.Drawing.Size(64, 22)
        Me.btoConverter.TabIndex = 2
        Me.btoConverter.Text = "Converter"
        Me.btoConverter.UseVisualStyleBackColor = True
        '
        'btoDiretorio
        '
        Me.btoDiretorio.Location = New System.Drawing.Point(541, 24)
        Me.btoDiretorio.Name = "btoDiretorio"
        Me.btoDiretorio.Size = New System.Drawing.Size(33, 22)
        Me.btoDiretorio.TabIndex = 1
        Me.btoDiretorio.Text = "..."
        Me.btoDiretorio.UseVisualStyleBackColor = True
        '
        'txtArquivo
        '
        Me.txtArquivo.Location = New System.Drawing.Point(62, 26)
        Me.txtArquivo.Name = "txtArquivo"
        Me.txtArquivo.Size = New System.Drawing.Size(473, 20)
        Me.txtArquivo.TabIndex = 0
        '
        'frmConverteMp3ToWav
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.PageTabList
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 70)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConverteMp3ToWav"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Conversor Arquivos Mp3 para Wav."
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btoConverter As System.Windows.Forms.Button
    Friend WithEvents btoDiretorio As System.Windows.Forms.Button
    Friend WithEvents txtArquivo As System.Windows.Forms.TextBox
End Class
