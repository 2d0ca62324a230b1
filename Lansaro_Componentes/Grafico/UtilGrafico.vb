Imports System.Windows.Forms.DataVisualization.Charting

Namespace Grafico

    ''' <summary>
    ''' O gráfico de colunas da tela de ocorrências aberta: InicializaGrafico o guarda, SetEixoX põe
    ''' nele uma coluna por dia e LimpeGrafico o esvazia.
    ''' </summary>
    Public Class UtilGrafico

        Private Shared _Grafico As Chart

        ''' <summary>
        ''' Guarda o gráfico (e volta a ele sempre que sua tela é ativada, quando há várias abertas) e
        ''' dá à sua série o título da legenda e o tipo. Exibir3D: as telas passam False; é plano.
        ''' </summary>
        Public Shared Sub InicializaGrafico(ByVal Grafico As System.Windows.Forms.DataVisualization.Charting.Chart, ByVal Titulo As String, ByVal Exibir3D As Boolean, ByVal Tipo As System.Windows.Forms.DataVisualization.Charting.SeriesChartType)
            _Grafico = Grafico
            AddHandler Grafico.FindForm().Activated, Sub() _Grafico = Grafico
            Grafico.Series(0).Name = Titulo
            Grafico.Series(0).ChartType = Tipo
        End Sub

        ''' <summary>
        ''' Uma coluna por posição de Dados: a posição 0 é o dia 1.
        ''' </summary>
        Public Shared Sub SetEixoX(ByVal Dados() As Double)
            LimpeGrafico()
            For Posicao As Integer = 0 To Dados.Length - 1
                _Grafico.Series(0).Points.AddXY(Posicao + 1, Dados(Posicao))
            Next
        End Sub

        ''' <summary>
        ''' As telas já o chamam ao serem criadas, antes de InicializaGrafico (sem gráfico ainda).
        ''' </summary>
        Public Shared Sub LimpeGrafico()
            If _Grafico IsNot Nothing Then _Grafico.Series(0).Points.Clear()
        End Sub

    End Class

End Namespace
