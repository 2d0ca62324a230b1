Imports System.Windows.Forms.DataVisualization.Charting
Imports Lansaro_Componentes.ObjetosDeNegocio
Imports Lansaro_Componentes.Servicos

''' <summary>
''' As telas de gráfico de ocorrências (Multilinhas, Monolinha USB, Liner), sobre ocorrências de
''' 2019 com serial "T4-" registradas pelo ServicoDeOcorrencia.
''' </summary>
Public Class OcorrenciasTests
    Implements IDisposable

    Public Sub New()
        ' Clears T4- occurrences left by earlier runs; Dispose repeats this after each test.
        ExecuteNoBanco("DELETE FROM ocorrencia WHERE serial_hardware LIKE 'T4-%'")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ExecuteNoBanco("DELETE FROM ocorrencia WHERE serial_hardware LIKE 'T4-%'")
    End Sub

    ''' <summary>
    ''' Codigo é o código do tipo marcado (Tipo) no produto da tela; OutroCodigo, o de outro tipo.
    ''' </summary>
    <Theory>
    <InlineData("MenuOcorrênciaMultilinhas", 2, "rdPercaConexaoGrv", 2, 1, "grdOcorMultilinhas", "Perca de Conexão com o Gravador.")>
    <InlineData("MenuOcorrenciasMonolinhas", 1, "rdConGravador", 2, 1, "grdOcorMonolinhaUSB", "Conexão com o Gravador.")>
    <InlineData("OcorrênciasGravadorLinerToolStripMenuItem", 5, "rdPerdaConexaoCentral", 5, 4, "grdOcorLiner", "Perda de Conexão com a Central.")>
    Public Sub TelaMostraAsOcorrenciasDoTipoNoIntervaloEQuantasCaemEmCadaDia(Menu As String, Produto As Integer, Tipo As String, Codigo As Integer, OutroCodigo As Integer, NomeDaGrade As String, Descricao As String)
        Dim Servico As New ServicoDeOcorrencia()
        ' Every occurrence gets the serial "T4-" plus the product number and the same start and
        ' end time; only the code, product, date and channel vary below.
        Dim Registre = Sub(Cod As Integer, Prod As Integer, Data As Date, Canal As Integer) Servico.RegistreOcorrencia(New Ocorrencia(Cod, CType(Prod, ProdutosLansaro), "T4-" & Prod, Data, Data, Canal))
        ' The three rows expected below: two on 5 March and one at 23:59 on 31 March, which checks
        ' that the end date includes its last minute. VB date literals are month first.
        Registre(Codigo, Produto, #3/5/2019 8:15:00 AM#, 1)
        Registre(Codigo, Produto, #3/5/2019 5:40:00 PM#, 2)
        Registre(Codigo, Produto, #3/31/2019 11:59:00 PM#, 3)
        ' Same day and product but another type, so it must be left out.
        Registre(OutroCodigo, Produto, #3/5/2019 9:00:00 AM#, 1)
        ' The same type on another product: 2 maps to 1, while 1 and 5 map to 2, so this product
        ' never matches the screen's own.
        Registre(Codigo, If(Produto = 2, 1, 2), #3/5/2019 10:00:00 AM#, 1)
        ' Midnight on 1 April falls just after the range, and 23:00 on 28 February just before it.
        Registre(Codigo, Produto, #4/1/2019#, 1)
        Registre(Codigo, Produto, #2/28/2019 11:00:00 PM#, 1)

        Dim Tela As Form = AbraPeloMenu(Of Form)(Menu)
        Marque(Tela, Tipo, True)
        Escreva(Tela, "mskDtInicio", "01/03/2019")
        Escreva(Tela, "mskDataFim", "31/03/2019")
        ' Valid input shows no message at all.
        Assert.Empty(Clique(Tela, "btoOk"))

        Dim Grade As DataGridView = CType(Campo(Tela, NomeDaGrade), DataGridView)
        ' Rows come ordered by date and time, with the channel and the type's description. The
        ' date cell is formatted here because it holds a date.
        Assert.Equal({$"T4-{Produto}|05/03/2019|08:15:00|1|{Descricao}", $"T4-{Produto}|05/03/2019|17:40:00|2|{Descricao}", $"T4-{Produto}|31/03/2019|23:59:00|3|{Descricao}"},
                     Linhas(Grade).Select(Function(L) $"{L.Cells(0).Value}|{CDate(L.Cells(1).Value):dd/MM/yyyy}|{L.Cells(2).Value}|{L.Cells(3).Value}|{L.Cells(4).Value}"))
        Dim Grafico As Chart = CType(Campo(Tela, "GraficoOcorrencias"), Chart)
        ' One point per day of March, with X the day and Y the count: day 5 has 2 (08:15 and
        ' 17:40), day 31 has 1, and every other day has 0.
        Assert.Equal(Enumerable.Range(1, 31).Select(Function(Dia) $"{Dia}:{If(Dia = 5, 2, If(Dia = 31, 1, 0))}"),
                     Grafico.Series(0).Points.Select(Function(P) $"{P.XValue}:{P.YValues(0)}"))
    End Sub

    <Theory>
    <InlineData("MenuOcorrênciaMultilinhas")>
    <InlineData("MenuOcorrenciasMonolinhas")>
    <InlineData("OcorrênciasGravadorLinerToolStripMenuItem")>
    Public Sub DatasFaltandoInvalidasInvertidasOuEmDoisMesesSaoRecusadas(Menu As String)
        Dim Tela As Form = AbraPeloMenu(Of Form)(Menu)
        ' Each case breaks exactly one rule: a missing start, an impossible 31 February, a start
        ' after the end, and a range crossing from March into April.
        For Each Caso In {("", "10/03/2019", "A data de inicio não foi informada ou é inválida."),
                          ("10/03/2019", "31/02/2019", "A data de fim não foi informada ou é inválida."),
                          ("12/03/2019", "10/03/2019", "A data de Inicio deve ser menor que a data de fim."),
                          ("20/03/2019", "05/04/2019", "Para esta operação a data de inicio e a data de fim devem ser no mes mês.")}
            Escreva(Tela, "mskDtInicio", Caso.Item1)
            Escreva(Tela, "mskDataFim", Caso.Item2)
            ' Assert.Single requires exactly one message per click, so the screen must stop at the
            ' first rule that fails.
            Assert.Contains(Caso.Item3, Assert.Single(Clique(Tela, "btoOk")))
        Next
    End Sub

End Class
