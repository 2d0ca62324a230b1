Imports System.Data.Common
Imports Lansaro_Componentes.BancoDeDados

''' <summary>
''' Conexão com o banco de dados. Uma string de conexão vazia usa o banco padrão do arquivo de
''' configurações; uma string "Provider=..." é OLE DB (Access), as demais são MySql/MariaDB.
''' </summary>
Public Class ConexaoGenerica
    Implements IDisposable

    Private _Conexao As DbConnection
    Private _Transacao As DbTransaction
    Private _Cursor As LansaroDBCursor

    Public Sub New(ByVal StringDeConexao As String)
        Me.New(False, StringDeConexao, "", "")
    End Sub

    Public Sub New(ByVal ComTransacao As Boolean, ByVal StringDeConexao As String, ByVal Provedor As String, ByVal NomeDoBanco As String)
        If String.IsNullOrEmpty(StringDeConexao) Then StringDeConexao = Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(Servicos.ServicoDeConfiguracaoBancoDeDados.TipoPadrao)
        If String.IsNullOrEmpty(Provedor) Then Provedor = If(StringDeConexao.StartsWith("Provider=", StringComparison.OrdinalIgnoreCase), "System.Data.OleDb", "MySqlConnector")
        If Provedor = "System.Data.OleDb" Then
            ' No Mono o construtor do OleDbConnection falha e o finalizador do objeto derruba o processo.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then Throw New PlatformNotSupportedException("OLE DB (Access) só existe no Windows.")
            _Conexao = New OleDb.OleDbConnection(StringDeConexao)
        Else
            _Conexao = New MySqlConnector.MySqlConnection(StringDeConexao)
        End If
        _Conexao.Open()
        If Not String.IsNullOrEmpty(NomeDoBanco) Then _Conexao.ChangeDatabase(NomeDoBanco)
        If ComTransacao Then _Transacao = _Conexao.BeginTransaction()
    End Sub

    ''' <summary>
    ''' Executa o comando; os valores de Parametros entram como @p0, @p1... O cursor anterior é
    ''' fechado antes.
    ''' </summary>
    Public Function ExecuteSql(ByVal Sql As String, ByVal ParamArray Parametros() As Object) As LansaroDBCursor
        If _Cursor IsNot Nothing Then _Cursor.Feche()
        Dim Comando As DbCommand = _Conexao.CreateCommand()
        Comando.CommandText = Sql
        Comando.Transaction = _Transacao
        For I As Integer = 0 To Parametros.Length - 1
            Dim Parametro As DbParameter = Comando.CreateParameter()
            Parametro.ParameterName = "@p" & I
            Parametro.Value = If(Parametros(I), DBNull.Value)
            Comando.Parameters.Add(Parametro)
        Next
        _Cursor = New LansaroDBCursor(Comando.ExecuteReader())
        Return _Cursor
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Cursor IsNot Nothing Then _Cursor.Feche()
        If _Transacao IsNot Nothing Then _Transacao.Commit()
        _Conexao.Dispose()
    End Sub

End Class
