Namespace Mascara

    Public Class UtilMascara

        Public Shared Function ObtenhaData(ByVal Campo As System.Windows.Forms.MaskedTextBox) As Nullable(Of Date)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
