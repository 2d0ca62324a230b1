Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Uma gravação deletada: o arquivo, a bina, quando foi deletada, o motivo e quem deletou.
    ''' </summary>
    Public Class LigacaoDeletada

        ''' <summary>
        ''' DataDeDeletado and DataHoraDeletado are two separate values. The formatted date reads
        ''' only the first, and the formatted time only the second.
        ''' </summary>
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
        ''' <summary>
        ''' Not set by the constructor, and starts as an empty string rather than Nothing.
        ''' </summary>
        Public Property UsuarioLogado As String = ""

        Public ReadOnly Property Bina As String
            Get
                ' Same value as NumeroDaBina, under another name.
                Return NumeroDaBina
            End Get
        End Property

        Public ReadOnly Property DataFormatada As String
            Get
                ' In a custom format, "/" becomes the current culture's date separator, so the
                ' output is not always slash-separated.
                Return DataDeDeletado.ToString("dd/MM/yyyy")
            End Get
        End Property

        Public ReadOnly Property HoraFormatada As String
            Get
                ' HH is the 24-hour clock. As with the date, ":" becomes the culture's time
                ' separator.
                Return DataHoraDeletado.ToString("HH:mm:ss")
            End Get
        End Property

    End Class

End Namespace
