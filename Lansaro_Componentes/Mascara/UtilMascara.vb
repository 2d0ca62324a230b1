Imports System.Globalization
Imports System.Windows.Forms

Namespace Mascara

    Public Class UtilMascara

        ''' <summary>
        ''' A data de uma caixa "##/##/####" (dd/MM/yyyy); Nothing quando vazia ou inválida.
        ''' </summary>
        Public Shared Function ObtenhaData(ByVal Campo As MaskedTextBox) As Nullable(Of Date)
            Dim Data As Date
            If Date.TryParseExact(Campo.Text, "dd/MM/yyyy", CultureInfo.InvariantCulture, DateTimeStyles.None, Data) Then Return Data
            Return Nothing
        End Function

    End Class

End Namespace
