Public Class ServicoDeAlarmeE1

    Public Function ObtenhaAlarmeE1(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Bina As String, ByVal CodigosDeAlarme As List(Of Integer)) As List(Of AlarmeE1)
        Throw New NotImplementedException()
    End Function

End Class
