' Runs a free-form SQL query typed on the screen and streams each result row into the screen's
' grid. ExecuteSql clears the grid, validates the text through SqlOk, opens a connection, builds
' the columns from the cursor, then feeds in the rows while advancing a shared progress bar.
Imports Lansaro_Componentes

Public Class ControladorDeTelaConsultaSQL
    Private _Tela As frmConsultasSQL = Nothing

    Public Sub New(Tela As frmConsultasSQL)
        _Tela = Tela
    End Sub

    Public Sub ExecuteSql()
        Try
            ' Runs before validation, so previous results disappear even when the query is
            ' rejected.
            _Tela.LimpeGrid()

            If SqlOk() = False Then Exit Sub

            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            Using Conexao As New ConexaoGenerica(False, "", "", "")
                ' Whitespace-only text passes SqlOk and reaches this line as an empty string after
                ' Trim.
                Dim Cursor As BancoDeDados.LansaroDBCursor = Conexao.ExecuteSql(_Tela.Sql.Trim())
                Dim VetColuna As New List(Of Object)
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                _Tela.AdicioneColunas(Cursor)
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                Do While Cursor.TemRegistro()
                    For I As Integer = 0 To Cursor.Reader.FieldCount - 1
                        VetColuna.Add(Cursor.Reader.GetValue(I))
                    Next

                    _Tela.AlimentaGrid(VetColuna)
                    ' One list is reused for every row and emptied right after AlimentaGrid, so
                    ' each call sees only the current row's values.
                    VetColuna.Clear()
                Loop
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            End Using
        Catch ex As Exception
            ' Finalized here as well, so a failed query does not leave the progress bar running.
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, _Tela.Sql)
            _Tela.ExibaMsgAdvertencia(ex.Message)
        End Try
    End Sub

    Private Function SqlOk() As Boolean
        If String.IsNullOrEmpty(_Tela.Sql) Then
            _Tela.ExibaMsgAdvertencia("A consulta SQL deve ser informada.")
            Return False
        End If

        Return True
    End Function


End Class
