Imports Lansaro_Componentes.Enumeradores

Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Index 0 is empty in every product's list. Product 1 also has an empty code 3, and product 5
    ''' an empty code 1.
    ''' </summary>
    Public Class Ocorrencia

        ''' <summary>
        ''' O texto de cada código, por código de produto (1 Monolinha USB, 2 Multilinhas, 5 Liner):
        ''' a posição na lista é o código; um mesmo código tem sentidos diferentes em cada produto.
        ''' </summary>
        Private Shared ReadOnly Descricoes As New Dictionary(Of Integer, String()) From {
            {1, {"", "Perca de Conexão com o Gravador.", "Conexão com o Gravador.", "", "Estouro do Tempo Máximo de Gravação.", "Abertura do Software de Gravação.", "Fechamento do Software de Gravação."}},
            {2, {"", "Conexão com o Gravador.", "Perca de Conexão com o Gravador.", "Abertura do Software de Gravação.", "Fechamento do Software de Gravação.", "Linha Desconectada ou Baixa Tensão.", "Erro no Sistema.", "Estouro do Tempo Máximo de Gravação."}},
            {5, {"", "", "Fechamento do Software de Gravação.", "Encerramento do Software de Gravação por Excessão.", "Perda de Conexão com a Rede.", "Perda de Conexão com a Central.", "Interrupção Recebimento de Pacotes.", "Estouro do Tempo Máximo de Gravação."}}}

        ''' <summary>
        ''' Stores the values as given. The description is not stored but looked up each time from
        ''' Produto and CodigoOcorrencia.
        ''' </summary>
        Public Sub New(ByVal CodigoOcorrencia As Integer, ByVal Produto As ProdutosLansaro, ByVal SerialHardware As String,
                       ByVal DataInicioOcorrencia As Date, ByVal HoraOcorrencia As Date, ByVal NumeroDoCanal As Integer)
            Me.CodigoOcorrencia = CodigoOcorrencia
            Me.Produto = Produto
            Me.SerialHardware = SerialHardware
            Me.DataInicioOcorrencia = DataInicioOcorrencia
            Me.HoraOcorrencia = HoraOcorrencia
            Me.NumeroDoCanal = NumeroDoCanal
        End Sub

        Public Property CodigoOcorrencia As Integer
        Public Property Produto As ProdutosLansaro
        Public Property SerialHardware As String
        Public Property DataInicioOcorrencia As Date
        Public Property HoraOcorrencia As Date
        Public Property NumeroDoCanal As Integer

        Public ReadOnly Property HoraOcorrenciaFormatada As String
            Get
                ' HH gives the 24-hour clock, for example 14:05:09.
                Return HoraOcorrencia.ToString("HH:mm:ss")
            End Get
        End Property

        Public ReadOnly Property DescricaoOcorrencia As String
            Get
                Return ObtenhaDescricao(Produto, CodigoOcorrencia)
            End Get
        End Property

        ''' <summary>
        ''' O texto do código no produto; vazio para um código que o produto não tem.
        ''' </summary>
        Public Shared Function ObtenhaDescricao(ByVal Produto As ProdutosLansaro, ByVal CodigoOcorrencia As Integer) As String
            Dim Textos() As String = Nothing
            ' OrElse short-circuits, so Textos is only read after a successful lookup. For
            ' example, product 2 with code 5 gives "Linha Desconectada ou Baixa Tensão."; product
            ' 1 with code 7 (list length 7) gives "". A product missing from the table also gives
            ' "".
            If Not Descricoes.TryGetValue(Produto, Textos) OrElse CodigoOcorrencia < 0 OrElse CodigoOcorrencia >= Textos.Length Then Return ""
            Return Textos(CodigoOcorrencia)
        End Function

    End Class

End Namespace
