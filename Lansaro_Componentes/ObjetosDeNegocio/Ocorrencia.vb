Imports Lansaro_Componentes.Enumeradores

Namespace ObjetosDeNegocio

    Public Class Ocorrencia

        Public Sub New(ByVal CodigoOcorrencia As Integer, ByVal Produto As ProdutosLansaro, ByVal SeriaHardware As String,
                       ByVal DataInicioOcorrencia As Date, ByVal HoraOcorrencia As Date, ByVal NumeroDoCanal As Integer)
            Me.CodigoOcorrencia = CodigoOcorrencia
            Me.Produto = Produto
            Me.SeriaHardware = SeriaHardware
            Me.DataInicioOcorrencia = DataInicioOcorrencia
            Me.HoraOcorrencia = HoraOcorrencia
            Me.NumeroDoCanal = NumeroDoCanal
        End Sub

        Public Property CodigoOcorrencia As Integer
        Public Property Produto As ProdutosLansaro
        Public Property SeriaHardware As String
        Public Property DataInicioOcorrencia As Date
        Public Property HoraOcorrencia As Date
        Public Property NumeroDoCanal As Integer

        Public ReadOnly Property HoraOcorrenciaFormatada As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

        Public ReadOnly Property DescricaoOcorrencia As String
            Get
                Throw New NotImplementedException()
            End Get
        End Property

    End Class

End Namespace
