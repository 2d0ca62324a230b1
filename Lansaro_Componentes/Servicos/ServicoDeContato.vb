Imports Lansaro_Componentes.BancoDeDados
Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Servicos

    ''' <summary>
    ''' Os contatos do sistema (tabela contato) e seus telefones (tabela telefone), no banco padrão.
    ''' </summary>
    Public Class ServicoDeContato

        ''' <summary>
        ''' O código seguinte ao maior já cadastrado (1 quando não há contatos).
        ''' </summary>
        Public Function ObtenhaNovoCodigoDeContato() As Integer
            ' TemRegistro is called once, without testing its result, to move onto the one row an
            ' aggregate query always returns.
            Using Conexao As New ConexaoGenerica("")
                ' COALESCE turns the NULL that MAX gives on an empty table into 0, so the result
                ' is 1; with a highest code of 7 it is 8.
                Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT COALESCE(MAX(codigo), 0) + 1 AS codigo FROM contato")
                Cursor.TemRegistro()
                Return Cursor.ObtenhaInteiro("codigo")
            End Using
        End Function

        ''' <summary>
        ''' Todos os contatos, em ordem de código, com seus telefones.
        ''' </summary>
        Public Function ObtenhaListaDeContatos() As List(Of Contato)
            Dim Lista As New List(Of Contato)
            Using Conexao As New ConexaoGenerica("")
                ' Contacts are loaded first, each with an empty phone list, because the phone loop
                ' below attaches phones by searching this list.
                Dim Cursor As LansaroDBCursor = Conexao.ExecuteSql("SELECT * FROM contato ORDER BY codigo")
                Do While Cursor.TemRegistro()
                    Lista.Add(New Contato(Cursor.ObtenhaInteiro("codigo"), Cursor.ObtenhaString("nome"), Cursor.ObtenhaString("empresa"), New List(Of Telefone),
                                          Cursor.ObtenhaString("endereco"), Cursor.ObtenhaString("bairro"), Cursor.ObtenhaString("cidade"), Cursor.ObtenhaString("estado"),
                                          Cursor.ObtenhaString("cep"), Cursor.ObtenhaString("complemento"), Cursor.ObtenhaString("email"), Cursor.ObtenhaString("site"),
                                          Cursor.ObtenhaString("cargo"), Cursor.ObtenhaInteiro("codigo_grupo"), Cursor.ObtenhaString("observacao")))
                Loop
                ' The same connection runs a second query, and Cursor now points at the phone
                ' rows.
                Cursor = Conexao.ExecuteSql("SELECT * FROM telefone ORDER BY codigo")
                Do While Cursor.TemRegistro()
                    ' The phone's codigo_contato column is stored in Telefone.CodigoDoUsuario,
                    ' which is the value matched against CodigoDoContato below.
                    Dim Telefone As New Telefone(Cursor.ObtenhaInteiro("codigo"), Cursor.ObtenhaInteiro("codigo_contato"), Cursor.ObtenhaString("numero"),
                                                 Cursor.ObtenhaInteiro("tipo"), Cursor.ObtenhaString("ramal"))
                    ' Each phone costs a linear search over the contacts; a phone whose contact is
                    ' not in the list matches nothing and is dropped.
                    Dim Dono As Contato = Lista.Find(Function(C) C.CodigoDoContato = Telefone.CodigoDoUsuario)
                    If Dono IsNot Nothing Then Dono.Telefone.Add(Telefone)
                Loop
            End Using
            Return Lista
        End Function

        ''' <summary>
        ''' Grava o contato com o código que ele traz, como contato do usuário informado, e seus
        ''' telefones, cada um ligado ao contato pelo seu CodigoDoUsuario.
        ''' </summary>
        Public Sub CadastreContato(ByVal CodigoDoUsuario As Integer, ByVal Contato As Contato)
            Using Conexao As New ConexaoGenerica("")
                ' Parameters bind by position, @p0 being the first value after the SQL, so the
                ' value list must keep the column order. The contact's code is inserted as given,
                ' so the caller picks it, for example with ObtenhaNovoCodigoDeContato.
                Conexao.ExecuteSql("INSERT INTO contato (codigo, codigo_usuario, nome, empresa, endereco, bairro, cidade, estado, cep, complemento, email, site, cargo, codigo_grupo, observacao) " &
                                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13, @p14)",
                                   Contato.CodigoDoContato, CodigoDoUsuario, Contato.NomeDoContato, Contato.Empresa, Contato.EnderecoDoUsuario, Contato.Bairro,
                                   Contato.Cidade, Contato.Estado, Contato.Cep, Contato.Complemento, Contato.EmailDoUsuario, Contato.Site, Contato.Cargo,
                                   Contato.CodigoDoGrupo, Contato.Observacao)
                ' Phones are inserted without a codigo, so that column gets whatever the telefone
                ' table assigns; a contact with no phones inserts only the contact row.
                For Each Telefone As Telefone In Contato.Telefone
                    Conexao.ExecuteSql("INSERT INTO telefone (codigo_contato, numero, tipo, ramal) VALUES (@p0, @p1, @p2, @p3)",
                                       Telefone.CodigoDoUsuario, Telefone.NumeroDoTelefone, Telefone.TipoDoTelefone, Telefone.Ramal)
                Next
            End Using
        End Sub

    End Class

End Namespace
