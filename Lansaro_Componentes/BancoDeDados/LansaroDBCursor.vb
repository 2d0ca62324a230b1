Imports System.Data.Common

Namespace BancoDeDados

    ''' <summary>
    ''' Cursor sobre o resultado de ConexaoGenerica.ExecuteSql.
    ''' </summary>
    Public Class LansaroDBCursor

        ''' <summary>
        ''' The reader is closed by Feche. ConexaoGenerica calls Feche before its next ExecuteSql
        ''' and on Dispose, so a cursor stops being usable after the next command on the same
        ''' connection.
        ''' </summary>
        Private _Reader As DbDataReader

        Public Sub New(ByVal Reader As DbDataReader)
            _Reader = Reader
        End Sub

        Public ReadOnly Property Reader As DbDataReader
            Get
                Return _Reader
            End Get
        End Property

        ''' <summary>
        ''' Avança para o próximo registro; False quando não há mais.
        ''' </summary>
        Public Function TemRegistro() As Boolean
            ' Must be called once before reading the first record; each call moves one record
            ' forward.
            Return _Reader.Read()
        End Function

        ''' <summary>
        ''' O valor do campo como texto; vazio quando nulo.
        ''' </summary>
        Public Function ObtenhaString(ByVal Campo As String) As String
            Dim Valor As Object = _Reader.Item(Campo)
            If IsDBNull(Valor) Then Return ""
            Return Valor.ToString()
        End Function

        Public Function ObtenhaInteiro(ByVal Campo As String) As Integer
            Dim Valor As Object = _Reader.Item(Campo)
            If IsDBNull(Valor) Then Return 0
            ' A database NULL and a stored 0 both return 0. CInt rounds fractional values and
            ' throws on text that is not numeric.
            Return CInt(Valor)
        End Function

        Public Function ObtenhaData(ByVal Campo As String) As Date
            Dim Valor As Object = _Reader.Item(Campo)
            ' For a Date, Nothing is Date.MinValue, so callers cannot tell a NULL from that value.
            If IsDBNull(Valor) Then Return Nothing
            Return CDate(Valor)
        End Function

        Public Function ObtenhaBooleano(ByVal Campo As String) As Boolean
            Dim Valor As Object = _Reader.Item(Campo)
            If IsDBNull(Valor) Then Return False
            ' CBool turns any nonzero number into True, so numeric flag columns read as booleans.
            Return CBool(Valor)
        End Function

        Friend Sub Feche()
            ' The IsClosed check makes repeated calls harmless; Friend keeps closing inside the
            ' library.
            If Not _Reader.IsClosed Then _Reader.Close()
        End Sub

    End Class

End Namespace
