Namespace ObjetosDeNegocio

    Public Class ProdutoLansaro

        ''' <summary>
        ''' Stores the values as given. DescricaoDoProduto comes from the caller and is independent
        ''' of the fixed texts in Ligacao.DescricaoSoftwareGerador.
        ''' </summary>
        Public Sub New(ByVal Produto As Enumeradores.ProdutosLansaro, ByVal DescricaoDoProduto As String, ByVal EstaInstalado As Boolean)
            Me.Produto = Produto
            Me.DescricaoDoProduto = DescricaoDoProduto
            Me.EstaInstalado = EstaInstalado
        End Sub

        Public Property Produto As Enumeradores.ProdutosLansaro
        Public Property DescricaoDoProduto As String
        Public Property EstaInstalado As Boolean

    End Class

End Namespace
