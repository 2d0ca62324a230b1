Imports Lansaro_Componentes.Enumeradores

Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Uma ligação em curso num canal, como o gravador a registra para os supervisores.
    ''' </summary>
    Public Class LigacaoEmAndamento

        ''' <summary>
        ''' Dates and times arrive already as strings and are stored unparsed, so their format is
        ''' whatever the caller produced.
        ''' </summary>
        Public Sub New(ByVal NumeroDoCanal As Integer, ByVal DataInicioLigacao As String, ByVal DataFimLigacao As String, ByVal HoraInicioLigacao As String,
                       ByVal HoraFimLigacao As String, ByVal Produto As ProdutosLansaro, ByVal Bina As String, ByVal NomeDoArquivo As String)
            Me.NumeroDoCanal = NumeroDoCanal
            Me.DataInicioLigacao = DataInicioLigacao
            Me.DataFimLigacao = DataFimLigacao
            Me.HoraInicioLigacao = HoraInicioLigacao
            Me.HoraFimLigacao = HoraFimLigacao
            Me.Produto = Produto
            Me.Bina = Bina
            Me.NomeDoArquivo = NomeDoArquivo
        End Sub

        Public Property NumeroDoCanal As Integer
        ''' <summary>
        ''' Plain text. Nothing here keeps it consistent with HoraInicioLigacao or turns it into a
        ''' Date.
        ''' </summary>
        Public Property DataInicioLigacao As String
        Public Property DataFimLigacao As String
        Public Property HoraInicioLigacao As String
        Public Property HoraFimLigacao As String
        Public Property Produto As ProdutosLansaro
        Public Property Bina As String
        ''' <summary>
        ''' Stored as given; this class does not tie it to any Ligacao file path.
        ''' </summary>
        Public Property NomeDoArquivo As String

    End Class

End Namespace
