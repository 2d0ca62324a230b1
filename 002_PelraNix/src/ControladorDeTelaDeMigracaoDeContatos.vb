' Copies contacts from a user-chosen Access (.mdb) or SQL Server (.mdf) database into the current
' contact store. ExecuteMigracao first validates the chosen file. It then reads every row of the
' source contatos table and loads the existing contacts through ServicoDeContato. It keeps only
' the source contacts that have no matching existing contact, gives each kept contact a
' consecutive code and saves them one at a time. The form in _Tela supplies the file path and
' shows the messages, and each method that needs the path reads it from the form.
Imports Lansaro_Componentes.Servicos
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports System.IO
Imports System.Text
Imports Lansaro_Componentes.Excessoes
Imports Lansaro_Componentes
Imports Lansaro_Componentes.BancoDeDados


Public Class ControladorDeTelaDeMigracaoDeContatos
    Private _Tela As frmMigraContato = Nothing


    Public Sub New(ByVal Tela As frmMigraContato)
        _Tela = Tela
    End Sub



    Public Sub ExecuteMigracao()

        Try

            ' Validation must come first, because ObtenhaTipoBanco builds a FileInfo from the
            ' path, which throws on an empty path, and the connection string depends on the
            ' extension checked there.
            If Not MigracaoOk() Then Exit Sub
            Dim ListaIP As List(Of Contato) = ObtenhaListaDeContatosGravadorIP()
            Dim ListaEvo As List(Of Contato) = ObtenhaListaDeContatosEvo()

            ' Source contacts are compared only with existing ones, not with each other, so a
            ' contact repeated in the source is inserted once per copy.
            Dim ListaParaInsercao As List(Of Contato) = ObtenhaListaDeContatosParaInsercao(ListaIP, ListaEvo)
            Dim Servico As New ServicoDeContato
            ' An exception stops the loop at that contact and the catch below reports it; contacts
            ' already passed to CadastreContato are not revisited.
            For Each Contato As Contato In ListaParaInsercao
                Servico.CadastreContato(1, Contato)
            Next

            _Tela.ExibaMsgSucesso("Migração efetuada com sucesso..")

        Catch ex As Exception
            ' The user sees the full exception text, stack trace included, before it is logged.
            _Tela.ExibaMsgErro(ex.ToString)
            LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
        End Try

    End Sub


    ''' <summary>
    ''' Codes start at the next code the service reports and advance only for kept contacts.
    ''' Example: if the service returns 10 and the second of three source contacts already exists,
    ''' the first gets 10 and the third gets 11.
    ''' </summary>
    Private Function ObtenhaListaDeContatosParaInsercao(ByVal ListaIP As List(Of Contato), ByVal ListaEvo As List(Of Contato)) As List(Of Contato)
        Dim Lista As New List(Of Contato)

        Dim Servico As New ServicoDeContato
        Dim CodigoContato As Integer = Servico.ObtenhaNovoCodigoDeContato()

        For Each Contato As Contato In ListaIP
            If Not ContatoJaFoiInserido(Contato, ListaEvo) Then
                AtualizeCodigoContato(Contato, CodigoContato)
                Lista.Add(Contato)
                CodigoContato += 1
            End If
        Next

        Return Lista

    End Function

    ''' <summary>
    ''' Each phone carries its contact's code in CodigoDoUsuario, so the two are set together before
    ''' saving.
    ''' </summary>
    Private Sub AtualizeCodigoContato(ByVal Contato As Contato, ByVal Codigo As Integer)
        Contato.CodigoDoContato = Codigo
        For Each Telefone As Telefone In Contato.Telefone
            Telefone.CodigoDoUsuario = Codigo
        Next
    End Sub

    ''' <summary>
    ''' A match needs name, address, email and observation all equal, ignoring case under the
    ''' current culture; phones are not compared. Two Nothing values are equal, but Nothing and an
    ''' empty string are not.
    ''' </summary>
    Private Function ContatoJaFoiInserido(ByVal Contato As Contato, ByVal ListaEvo As List(Of Contato)) As Boolean
        For Each C As Contato In ListaEvo
            If String.Equals(C.NomeDoContato, Contato.NomeDoContato, StringComparison.CurrentCultureIgnoreCase) _
            AndAlso String.Equals(C.EnderecoDoUsuario, Contato.EnderecoDoUsuario, StringComparison.CurrentCultureIgnoreCase) _
            AndAlso String.Equals(C.EmailDoUsuario, Contato.EmailDoUsuario, StringComparison.CurrentCultureIgnoreCase) _
            AndAlso String.Equals(C.Observacao, Contato.Observacao, StringComparison.CurrentCultureIgnoreCase) Then
                Return True
            End If


        Next
        Return False
    End Function

    Private Function ObtenhaListaDeContatosEvo() As List(Of Contato)
        Dim Servico As New ServicoDeContato
        Return Servico.ObtenhaListaDeContatos

    End Function


    ''' <summary>
    ''' Reads every source row without a filter. Each contact starts with code 0, which
    ''' AtualizeCodigoContato replaces later, and gets one Telefone for each non-empty column from
    ''' fone1 to fone4, in column order.
    ''' </summary>
    Private Function ObtenhaListaDeContatosGravadorIP() As List(Of Contato)
        Dim sb As New StringBuilder
        Dim ListaContato As New List(Of Contato)
        Dim Contato As Contato = Nothing
        With sb
            .AppendLine("Select nome,fone1,fone2,fone3,fone4,email,endereco,observacao from contatos")
        End With

        Dim StrConexao As String = ObtenhaStrConexaoOrigem()
        Using Conexao As New ConexaoGenerica(StrConexao)
            Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql(sb.ToString)
            While Cursor.TemRegistro
                Contato = New Contato(0, Cursor.ObtenhaString("nome"), "", _
                                      New List(Of Telefone), _
                                      Cursor.ObtenhaString("endereco"), "", _
                                      "", "", "", "", Cursor.ObtenhaString("email"), _
                                      "", "", 0, Cursor.ObtenhaString("observacao"))
                Dim fone1 As String = Cursor.ObtenhaString("fone1")
                Dim fone2 As String = Cursor.ObtenhaString("fone2")
                Dim fone3 As String = Cursor.ObtenhaString("fone3")
                Dim fone4 As String = Cursor.ObtenhaString("fone4")
                If Not String.IsNullOrEmpty(fone1) Then Contato.Telefone.Add(New Telefone(0, 0, Cursor.ObtenhaString("fone1"), 3, ""))
                If Not String.IsNullOrEmpty(fone2) Then Contato.Telefone.Add(New Telefone(0, 0, Cursor.ObtenhaString("fone2"), 3, ""))
                If Not String.IsNullOrEmpty(fone3) Then Contato.Telefone.Add(New Telefone(0, 0, Cursor.ObtenhaString("fone3"), 3, ""))
                If Not String.IsNullOrEmpty(fone4) Then Contato.Telefone.Add(New Telefone(0, 0, Cursor.ObtenhaString("fone4"), 3, ""))
                ListaContato.Add(Contato)
            End While
        End Using

        Return ListaContato
    End Function

    Private Function MigracaoOk() As Boolean
        Dim Arquivo As String = _Tela.ArquivoOrigem

        If String.IsNullOrEmpty(Arquivo) Then
            _Tela.ExibaMsgErro("O arquivo de banco de dados de origem deve ser informado.")
            _Tela.ColocaFocoArquivoOrigem()
            Return False
        End If

        Dim fi As New FileInfo(Arquivo)
        If Not fi.Exists Then
            _Tela.ExibaMsgErro("O arquivo de banco de dados de origem informado não é válido.")
            _Tela.ColocaFocoArquivoOrigem()
            Return False
        End If

        ' The comparison ignores case, so both .mdb and .MDF pass.
        If Not String.Equals(fi.Extension, ".MDB", StringComparison.CurrentCultureIgnoreCase) AndAlso Not String.Equals(fi.Extension, ".MDF", StringComparison.CurrentCultureIgnoreCase) Then
            _Tela.ExibaMsgErro("Arquivo de banco de dados informado deve ser access ou Sql Server.")
            _Tela.ColocaFocoArquivoOrigem()
            Return False
        End If

        Return True
    End Function


    ''' <summary>
    ''' For Access, the connection opens the chosen file. For .mdf, the string comes from
    ''' ServicoDeConfiguracaoBancoDeDados for that database type, and the chosen path is not part of
    ''' it.
    ''' </summary>
    Private Function ObtenhaStrConexaoOrigem() As String
        Dim Tipo As Integer = ObtenhaTipoBanco()

        If Tipo = TipoDeBancoDeDados.Access Then
            ' The Jet 4.0 provider exists only for 32-bit processes, so 64-bit processes use ACE 12.0 instead.
            If Environment.Is64BitProcess Then
                Return String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Jet OLEDB:Database Password=<database-password>;", _Tela.ArquivoOrigem)
            Else
                Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<database-password>;", _Tela.ArquivoOrigem)
            End If
        Else
            Return ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(Tipo)
        End If
    End Function


    ''' <summary>
    ''' Maps the upper-cased extension to a TipoDeBancoDeDados value. Any other extension yields 0,
    ''' but on the ExecuteMigracao path MigracaoOk has already rejected such files.
    ''' </summary>
    Private Function ObtenhaTipoBanco() As Integer
        Dim Arquivo As String = _Tela.ArquivoOrigem

        Dim Fi As New FileInfo(Arquivo)

        Select Case Fi.Extension.ToUpper
            Case ".MDB"
                Return TipoDeBancoDeDados.Access
            Case ".MDF"
                Return TipoDeBancoDeDados.SqlServer
            Case Else
                Return 0
        End Select
    End Function
End Class
