''' <summary>
''' Lets the user choose a source file and start a contact migration that a controller carries out.
''' The form creates that controller on first use and passes itself to it. It exposes the chosen
''' path through ArquivoOrigem and has public methods for error and success messages and for
''' clearing the path.
''' </summary>
Public Class frmMigraContato
    Private _Controlador As ControladorDeTelaDeMigracaoDeContatos

    Public Property ArquivoOrigem() As String
        Get
            Return txtOrigem.Text
        End Get
        Set(ByVal value As String)
            txtOrigem.Text = value
        End Set
    End Property
    Private Sub btoSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoSair.Click
        Me.Close()
    End Sub

    Private Sub btoMigrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoMigrar.Click
        ObtenhaControlador.ExecuteMigracao()
    End Sub

    Private Sub btoOrigem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoOrigem.Click
        MostreFolderBrowser()
    End Sub
    ''' <summary>
    ''' Opens a file-open dialog and copies its FileName into the source box through ArquivoOrigem,
    ''' without checking how the dialog was closed.
    ''' </summary>
    Private Sub MostreFolderBrowser()
        Dim folder As New OpenFileDialog

        folder.ShowDialog()

        ArquivoOrigem = folder.FileName
    End Sub

    Private Function ObtenhaControlador() As ControladorDeTelaDeMigracaoDeContatos
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeMigracaoDeContatos(Me)
        End If

        Return _Controlador
    End Function
    Public Sub ExibaMsgErro(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Critical, "Lansaro - Gerenciador de suporte")
    End Sub

    Public Sub ExibaMsgSucesso(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de suporte")
    End Sub

    ''' <summary>
    ''' Empties the path through the property, which writes the text box, then puts the cursor there
    ''' for a new entry.
    ''' </summary>
    Public Sub ColocaFocoArquivoOrigem()
        ArquivoOrigem = ""
        txtOrigem.Focus()
    End Sub
End Class
