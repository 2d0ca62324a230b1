Namespace Utilidades

    Public Class UtilData

        Public Shared Function DataEhMaior(ByVal Data1 As Date, ByVal Data2 As Date) As Boolean
            Throw New NotImplementedException()
        End Function

        Public Shared Function ObtenhaData(ByVal DataAnoMesDia As String) As Date
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
