<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultasSQL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultasSQL))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtSql = New System.Windows.Forms.TextBox()
        Me.grdSQL = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btoSair = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtSql)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1142, 157)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Query"
        '
        'txtSql
        '
        Me.txtSql.Location = New System.Drawing.Point(6, 19)
        Me.txtSql.Multiline = True
        Me.txtSql.Name = "txtSql"
        Me.txtSql.Size = New System.Drawing.Size(1130, 132)
        Me.txtSql.TabIndex = 1
        '
        'grdSQL
        '
        Me.grdSQL.AllowUserToAddRows = False
        Me.grdSQL.AllowUserToDeleteRows = False
        Me.grdSQL.AllowUserToResizeColumns = False
        Me.grdSQL.AllowUserToResizeRows = False
        Me.grdSQL.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSQL.Location = New System.Drawing.Point(6, 184)
        Me.grdSQL.Name = "grdSQL"
        Me.grdSQL.ReadOnly = True
        Me.grdSQL.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.grdSQL.Size = New System.Drawing.Size(1142, 464)
        Me.grdSQL.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(986, 654)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Executar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btoSair
        '
        Me.btoSair.Location = New System.Drawing.Point(1067, 654)
        Me.btoSair.Name = "btoSair"
        Me.btoSair.Size = New System.Drawing.Size(75, 23)
        Me.btoSair.TabIndex = 3
        Me.btoSair.Text = "Sair"
        Me.btoSair.UseVisualStyleBackColor = True
        '
        'frmConsultasSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1156, 680)
        Me.Controls.Add(Me.btoSair)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.grdSQL)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConsultasSQL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consultas SQL"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.grdSQL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSql As System.Windows.Forms.TextBox
    Friend WithEvents grdSQL As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btoSair As System.Windows.Forms.Button
End Class
