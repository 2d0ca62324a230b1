''' <summary>
''' A window where the user types an SQL statement and sees the results in a grid. The Execute
''' button hands the work to a controller that is created on first use and given this form. The
''' form's public members are what that controller can use: Sql for the statement text, LimpeGrid,
''' AdicioneColunas and AlimentaGrid for the grid, and ExibaMsgAdvertencia for messages.
''' </summary>
Public Class frmConsultasSQL

    Dim _Controlador As ControladorDeTelaConsultaSQL = Nothing

    Public ReadOnly Property Sql As String
        Get
            Sql = txtSql.Text
        End Get
    End Property


    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Sub btoSair_Click(sender As Object, e As EventArgs) Handles btoSair.Click
        Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ObtenhaControlador.ExecuteSql()
    End Sub

    ''' <summary>
    ''' Builds one grid row by calling ToString on each value in list order, so the values must
    ''' follow the column order set by AdicioneColunas.
    ''' </summary>
    Public Sub AlimentaGrid(ByVal Lista As List(Of Object))

        Dim I As Integer
        Dim NovaLinha As String()

        ReDim NovaLinha(Lista.Count - 1)

        For I = 0 To Lista.Count - 1
            NovaLinha(I) = Lista.Item(I).ToString
        Next

        grdSQL.Rows.Add(NovaLinha)

    End Sub

    Public Sub AdicioneColunas(ByVal Cursor As Lansaro_Componentes.BancoDeDados.LansaroDBCursor)

        Dim I As Integer

        ' Setting ColumnCount first creates the columns, so Columns.Item(I) exists inside the
        ' loop.
        grdSQL.ColumnCount = Cursor.Reader.FieldCount

        For I = 0 To Cursor.Reader.FieldCount - 1
            grdSQL.Columns.Item(I).Name = Cursor.Reader.GetName(I)
            grdSQL.Columns.Item(I).Width = 150
        Next
    End Sub

    Public Sub LimpeGrid()
        grdSQL.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Creates the controller lazily, so the form keeps one controller for its whole life.
    ''' </summary>
    Private Function ObtenhaControlador() As ControladorDeTelaConsultaSQL
        If _Controlador Is Nothing Then
            _Controlador = New ControladorDeTelaConsultaSQL(Me)
        End If
        ObtenhaControlador = _Controlador
    End Function
End Class
