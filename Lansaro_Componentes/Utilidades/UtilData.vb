Imports System.Globalization

Namespace Utilidades

    Public Class UtilData

        ''' <summary>
        ''' True quando Data1 cai num dia depois de Data2 (as horas não contam).
        ''' </summary>
        Public Shared Function DataEhMaior(ByVal Data1 As Date, ByVal Data2 As Date) As Boolean
            Return Data1.Date > Data2.Date
        End Function

        ''' <summary>
        ''' A data de um texto (ou número) yyyyMMdd; Nothing (01/01/0001) quando não é uma data.
        ''' </summary>
        Public Shared Function ObtenhaData(ByVal DataAnoMesDia As String) As Date
            Dim Data As Date
            Date.TryParseExact(DataAnoMesDia, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, Data)
            Return Data
        End Function

    End Class

End Namespace
