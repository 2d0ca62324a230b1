' Stand-in do controle de gráficos System.Windows.Forms.DataVisualization (Chart): o do Mono lança
' NotImplementedException em ChartAreas.Add, e as telas de gráfico de ocorrências não abrem. Traz só
' os membros que os designers dessas telas e Lansaro_Componentes.Grafico.UtilGrafico chamam, e
' desenha ele mesmo o gráfico de colunas (eixo Y com grade, uma coluna por ponto, legenda).

Namespace System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Tipos de gráfico; só o de colunas é desenhado (o valor é o do controle original).
    ''' </summary>
    Public Enum SeriesChartType
        Column = 10
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    ''' <summary>
    ''' Os pontos de uma série; toda mudança redesenha o gráfico.
    ''' </summary>
    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Friend Serie As Series

        Public Function AddXY(ByVal XValue As Double, ByVal YValue As Double) As Integer
            Add(New DataPoint With {.XValue = XValue, .YValues = {YValue}})
            Return Count - 1
        End Function

        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As DataPoint)
            MyBase.InsertItem(Index, Item)
            Serie.Redesenhe()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Serie.Redesenhe()
        End Sub

    End Class

    Public Class Series

        Friend Grafico As Chart

        Public Sub New()
            Points = New DataPointCollection With {.Serie = Me}
        End Sub

        Public Property Name As String
        ''' <summary>
        ''' ChartArea and Legend are stored but never read when painting. Every series is drawn into
        ''' the single plot area and listed in the legend. The library's Chart, by contrast, places
        ''' each series in the chart area and legend whose names it holds.
        ''' </summary>
        Public Property ChartArea As String
        Public Property Legend As String
        ''' <summary>
        ''' ChartType is not read either, so OnPaint draws every series as columns, whereas the
        ''' library's Chart draws the type set here.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As DataPointCollection

        Friend Sub Redesenhe()
            If Grafico IsNot Nothing Then Grafico.Invalidate()
        End Sub

    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Friend Grafico As Chart

        Protected Overrides Sub InsertItem(ByVal Index As Integer, ByVal Item As Series)
            MyBase.InsertItem(Index, Item)
            Item.Grafico = Grafico
            Grafico.Invalidate()
        End Sub

    End Class

    ''' <summary>
    ''' O gráfico: as colunas de cada série lado a lado por ponto, sobre uma grade de 0 ao topo do
    ''' eixo Y, com os valores X embaixo e a legenda (nome e cor de cada série) à direita.
    ''' </summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Cores() As Color = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65), Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146)}

        Public Sub New()
            Series = New SeriesCollection With {.Grafico = Me}
            BackColor = Color.White
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ChartAreas.Count = 0 OrElse Series.Count = 0 Then Exit Sub
            Dim G As Graphics = e.Graphics
            Dim Altura As Integer = Font.Height

            Dim LarguraLegenda As Single = 0
            If Legends.Count > 0 Then LarguraLegenda = Series.Max(Function(S) G.MeasureString(S.Name, Font).Width) + 34
            Dim MaiorY As Double = Series.SelectMany(Function(S) S.Points).Select(Function(P) P.YValues(0)).DefaultIfEmpty(0).Max()
            Dim Passo As Double = 1
            Do While MaiorY / Passo > 5
                Passo *= If(CStr(Passo).StartsWith("2"), 2.5, 2)
            Loop
            Dim Topo As Double = Passo * Math.Max(1, Math.Ceiling(MaiorY / Passo))
            Dim LarguraY As Single = G.MeasureString(Topo.ToString(), Font).Width + 6
            Dim Area As New RectangleF(10 + LarguraY, 10, Width - 30 - LarguraY - LarguraLegenda, Height - 26 - Altura)
            If Area.Width <= 0 OrElse Area.Height <= 0 Then Exit Sub

            Using Grade As New Pen(Color.Gainsboro), Texto As New SolidBrush(ForeColor)
                For Valor As Double = 0 To Topo Step Passo
                    Dim Y As Single = CSng(Area.Bottom - Valor / Topo * Area.Height)
                    G.DrawLine(Grade, Area.Left, Y, Area.Right, Y)
                    G.DrawString(Valor.ToString(), Font, Texto, Area.Left - G.MeasureString(Valor.ToString(), Font).Width - 3, Y - Altura / 2.0F)
                Next
                G.DrawLine(Pens.Black, Area.Left, Area.Top, Area.Left, Area.Bottom)
                G.DrawLine(Pens.Black, Area.Left, Area.Bottom, Area.Right, Area.Bottom)

                Dim Pontos As Integer = Series.Max(Function(S) S.Points.Count)
                If Pontos > 0 Then
                    Dim Faixa As Single = Area.Width / Pontos
                    Dim LarguraColuna As Single = Faixa * 0.8F / Series.Count
                    Dim Salto As Integer = CInt(Math.Max(1, Math.Ceiling((G.MeasureString("00", Font).Width + 4) / Faixa)))
                    For I As Integer = 0 To Pontos - 1
                        For S As Integer = 0 To Series.Count - 1
                            If I >= Series(S).Points.Count Then Continue For
                            Dim AlturaColuna As Single = CSng(Series(S).Points(I).YValues(0) / Topo * Area.Height)
                            Using Pincel As New SolidBrush(Cores(S Mod Cores.Length))
                                G.FillRectangle(Pincel, Area.Left + I * Faixa + Faixa * 0.1F + S * LarguraColuna, Area.Bottom - AlturaColuna, LarguraColuna, AlturaColuna)
                            End Using
                        Next
                        If I Mod Salto = 0 Then
                            Dim Rotulo As String = Series(0).Points(I).XValue.ToString()
                            G.DrawString(Rotulo, Font, Texto, Area.Left + (I + 0.5F) * Faixa - G.MeasureString(Rotulo, Font).Width / 2, Area.Bottom + 3)
                        End If
                    Next
                End If

                If LarguraLegenda > 0 Then
                    For S As Integer = 0 To Series.Count - 1
                        Dim Y As Single = Area.Top + S * (Altura + 4)
                        Using Pincel As New SolidBrush(Cores(S Mod Cores.Length))
                            G.FillRectangle(Pincel, Area.Right + 14, Y + 2, 10, 10)
                        End Using
                        G.DrawString(Series(S).Name, Font, Texto, Area.Right + 28, Y)
                    Next
                End If
            End Using
        End Sub

    End Class

End Namespace
