Namespace ObjetosDeNegocio

    Public Class LigacaoDeletada

        Public Sub New(ByVal NomeDoArquivo As String, ByVal NumeroDaBina As String, ByVal DataDeDeletado As Date, ByVal DataHoraDeletado As Date, ByVal DescricaoOcorrencia As String)
            Me.NomeDoArquivo = NomeDoArquivo
            Me.NumeroDaBina = NumeroDaBina
            Me.DataDeDeletado = DataDeDeletado
            Me.DataHoraDeletado = DataHoraDeletado
            Me.DescricaoOcorrencia = DescricaoOcorrencia
        End Sub

        Public Property NomeDoArquivo As String
        Public Property NumeroDaBina As String
        Public Property DataDeDeletado As Date
        Public Property DataHoraDeletado As Date
        Public Property DescricaoOcorrencia As String

    End Class

End Namespace
