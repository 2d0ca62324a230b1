''' <summary>
''' A Windows Forms screen collects a source folder, a destination folder, a migration direction and
''' a target database kind. It hands the run to a controller that is created on first use with the
''' form itself, and the controller is expected to read these choices back through the public
''' properties. The database group is enabled only while both path boxes hold text, and each path
''' change clears the three database options. Checking a database option tests its connection string
''' and, on failure, warns the user and unchecks it, so an option stays checked only after a
''' successful test.
''' </summary>
Public Class frmMigradorBancoDeDadosLansaro
    ''' <summary>
    ''' One controller instance, created by ObtenhaControlador, serves both the migrate button and
    ''' the Access connection check.
    ''' </summary>
    Private _Controlador As ControladorDeTelaDeMigracaoDeBancoDeDados = Nothing

    Public Property CaminhoDeOrigem() As String
        Get
            Return Me.txtDiretorioOrigem.Text
        End Get
        Set(ByVal value As String)
            Me.txtDiretorioOrigem.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Writing this property (the browse button) re-checks the target choice, as leaving the box does.
    ''' </summary>
    Public Property CaminhoDeDestino() As String
        Get
            Return Me.txtDiretorioDestino.Text
        End Get
        Set(ByVal value As String)
            Me.txtDiretorioDestino.Text = value
            ' The destination box only re-evaluates on Leave, so this call makes a path chosen
            ' with the browse button reset and enable the database options too.
            Me.HabiliteSelecaoBancoDados()
        End Set
    End Property

    Public ReadOnly Property MigraBancoDeDadosAntigoParaNovo()
        Get
            Return Me.rdAntigoNovo.Checked
        End Get
    End Property

    Public ReadOnly Property MigraBancoDeDadosNovoParaNovo()
        Get
            Return Me.rdNovo.Checked
        End Get
    End Property

    Public ReadOnly Property ehAccess() As Boolean
        Get
            Return Me.rdAccess.Checked
        End Get
    End Property

    Public ReadOnly Property EhMySql() As Boolean
        Get
            Return Me.rdMySql.Checked
        End Get
    End Property

    Public ReadOnly Property EhSqlServer() As Boolean
        Get
            Return Me.RdSqlServer.Checked
        End Get
    End Property

    Public Sub New()

        'Isto chama o InicializeComponent
        InitializeComponent()

    End Sub

    Public Sub LimpaAtributoCaminhoOrigem()
        ' Clearing fires TextChanged, which disables the database group and unchecks every option.
        Me.txtDiretorioOrigem.Clear()
        Me.txtDiretorioOrigem.Focus()
    End Sub

    Public Sub LimpaAtributoBancoDestino()
        Me.txtDiretorioDestino.Clear()
    End Sub

    Public Sub LimpaTela()
        Me.LimpaAtributoCaminhoOrigem()
        ' No Leave fires here, but the group is already disabled by the origin box being cleared
        ' just before.
        Me.txtDiretorioDestino.Clear()
    End Sub

    Private Sub btoDirOrigem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btoDirOrigem.Click
        Dim Dialog As New FolderBrowserDialog
        Dim Seleciona As DialogResult

        ' Passing Me makes the form the dialog's owner; only OK writes the path, so Cancel keeps
        ' the current text.
        Seleciona = Dialog.ShowDialog(Me)

        If Seleciona = Windows.Forms.DialogResult.OK Then
            Me.CaminhoDeOrigem = Dialog.SelectedPath
        End If
    End Sub

    Private Sub btoDestino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoDestino.Click
        Dim Dialog As New FolderBrowserDialog
        Dim Seleciona As DialogResult

        Seleciona = Dialog.ShowDialog(Me)

        If Seleciona = Windows.Forms.DialogResult.OK Then
            Me.CaminhoDeDestino = Dialog.SelectedPath
        End If
    End Sub

    Private Sub btoMigrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoMigrar.Click
        ' The controller reads paths and options from this form through its properties.
        Me.ObtenhaControlador.ExecuteMigracao()
    End Sub

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    ''' <summary>
    ''' Lazy creation, so the controller is built only when migration or the Access check first
    ''' needs it.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaDeMigracaoDeBancoDeDados
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaDeMigracaoDeBancoDeDados(Me)
        End If
        Return _Controlador
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub rdAccess_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdAccess.CheckedChanged

        ' CheckedChanged fires on uncheck as well, including the unchecks done below and in
        ' HabiliteSelecaoBancoDados, so only a new check runs the test.
        If Not Me.rdAccess.Checked Then Exit Sub

        Dim StrConexao As String
        ' The Access string comes from the controller, not from the configuration service like
        ' MySql and Sql Server; the warning below names the destination folder.
        StrConexao = Me.ObtenhaControlador().ObtenhaStrConexao(TipoDeBancoDeDados.Access)

        Dim SemErros As Boolean = Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(StrConexao)

        If Not SemErros Then
            Me.ExibaMsgAdvertencia(String.Format("O Banco de dados Access ainda não foi configurado para este ambiente,verifique se o arquivo Lansaro.mdb existe no diretório de destino {0}.", Me.CaminhoDeDestino))
            ' This raises CheckedChanged again, which returns at the guard above without testing.
            Me.rdAccess.Checked = False
        End If

    End Sub

    Private Sub rdMySql_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdMySql.CheckedChanged
        ' Same guard as the Access handler: unchecking skips the connection test.
        If Not Me.rdMySql.Checked Then Exit Sub

        Dim StrConexao As String
        StrConexao = Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoDeBancoDeDados.MySql)

        Dim SemErros As Boolean = Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(StrConexao)

        If Not SemErros Then
            Me.ExibaMsgAdvertencia("O Banco de dados MySql ainda não foi configurado para este ambiente,entre em contato com o suporte da Lansaro para efetuar esta configuração.")
            Me.rdMySql.Checked = False
        End If

    End Sub

    Private Sub RdSqlServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdSqlServer.CheckedChanged
        ' Same guard as the Access handler: unchecking skips the connection test.
        If Not Me.RdSqlServer.Checked Then Exit Sub

        Dim StrConexao As String
        StrConexao = Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoDeBancoDeDados.SqlServer)

        Dim SemErros As Boolean = Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(StrConexao)

        If Not SemErros Then
            Me.ExibaMsgAdvertencia("O Banco de dados Sql Server ainda não foi configurado para este ambiente,entre em contato com o suporte da Lansaro para efetuar esta configuração.")
            Me.RdSqlServer.Checked = False
        End If
    End Sub

    Private Sub txtDiretorioOrigem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiretorioOrigem.TextChanged
        Me.HabiliteSelecaoBancoDados()
    End Sub

    Private Sub txtDiretorioDestino_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiretorioDestino.Leave
        Me.HabiliteSelecaoBancoDados()
    End Sub

    ''' <summary>
    ''' Exactly one branch runs because the conditions are opposites; both uncheck all options and
    ''' differ only in Enabled. Example: origin "C:\a" with destination empty disables the group,
    ''' and filling both enables it with nothing checked, forcing a fresh connection test.
    ''' </summary>
    Private Sub HabiliteSelecaoBancoDados()
        If String.IsNullOrEmpty(Me.CaminhoDeDestino) OrElse String.IsNullOrEmpty(Me.CaminhoDeOrigem) Then
            Me.rdAccess.Checked = False
            Me.rdMySql.Checked = False
            Me.RdSqlServer.Checked = False
            Me.grpBanco.Enabled = False
        End If

        If Not String.IsNullOrEmpty(Me.CaminhoDeDestino) AndAlso Not String.IsNullOrEmpty(Me.CaminhoDeOrigem) Then
            Me.rdAccess.Checked = False
            Me.rdMySql.Checked = False
            Me.RdSqlServer.Checked = False
            Me.grpBanco.Enabled = True
        End If
    End Sub

End Class
