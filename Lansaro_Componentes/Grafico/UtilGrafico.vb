Namespace Grafico

    Public Class UtilGrafico

        Public Shared Sub InicializaGrafico(ByVal Grafico As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal Titulo As String, ByVal Exibir3D As Boolean, ByVal Tipo As System.Windows.Forms.DataVisualization.Charting.SeriesChartType)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub SetEixoX(ByVal Dados() As Double)
            Throw New NotImplementedException()
        End Sub

        Public Shared Sub LimpeGrafico()
            Throw New NotImplementedException()
        End Sub

    End Class

End Namespace
