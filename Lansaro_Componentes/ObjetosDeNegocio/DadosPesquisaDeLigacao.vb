Namespace ObjetosDeNegocio

    ''' <summary>
    ''' Filtros da pesquisa de ligações.
    ''' </summary>
    Public Class DadosPesquisaDeLigacao

        ''' <summary>
        ''' Stores every filter as given. ServicoDePesquisaDeLigacao turns some of them into SQL
        ''' conditions, and the query always passes NumeroDeFone as a parameter even when the phone
        ''' filter is off.
        ''' </summary>
        Public Sub New(ByVal ExibirTransferidas As Boolean, ByVal ExibirRejeitadas As Boolean, ByVal ExibirRegistrosComAudio As Boolean,
                       ByVal CodigoEmpresa As Integer, ByVal CodigoOperador As Integer, ByVal CodigoSupervisor As Integer, ByVal CodigoStatus As Integer,
                       ByVal CodigoGrupo As Integer, ByVal CodigoLocutor As Integer, ByVal RealizarFiltroPeloNumeroDeTelefone As Boolean,
                       ByVal NumeroDeFone As String, ByVal NomeCampanha As String, ByVal DataInicio As Date, ByVal DataFim As Date,
                       ByVal ExibirRegistroExcluido As Boolean)
            Me.ExibirTransferidas = ExibirTransferidas
            Me.ExibirRejeitadas = ExibirRejeitadas
            Me.ExibirRegistrosComAudio = ExibirRegistrosComAudio
            Me.CodigoEmpresa = CodigoEmpresa
            Me.CodigoOperador = CodigoOperador
            Me.CodigoSupervisor = CodigoSupervisor
            Me.CodigoStatus = CodigoStatus
            Me.CodigoGrupo = CodigoGrupo
            Me.CodigoLocutor = CodigoLocutor
            Me.RealizarFiltroPeloNumeroDeTelefone = RealizarFiltroPeloNumeroDeTelefone
            Me.NumeroDeFone = NumeroDeFone
            Me.NomeCampanha = NomeCampanha
            Me.DataInicio = DataInicio
            Me.DataFim = DataFim
            Me.ExibirRegistroExcluido = ExibirRegistroExcluido
        End Sub

        Public Property ExibirTransferidas As Boolean
        Public Property ExibirRejeitadas As Boolean
        ''' <summary>
        ''' When True, the query adds nome_arquivo &lt;&gt; '', which drops calls whose file name is
        ''' empty.
        ''' </summary>
        Public Property ExibirRegistrosComAudio As Boolean
        Public Property CodigoEmpresa As Integer
        Public Property CodigoOperador As Integer
        Public Property CodigoSupervisor As Integer
        Public Property CodigoStatus As Integer
        Public Property CodigoGrupo As Integer
        Public Property CodigoLocutor As Integer
        ''' <summary>
        ''' Gates the phone filter. Only when True is NumeroDeFone matched as a substring of
        ''' numero_bina with LIKE '%valor%'.
        ''' </summary>
        Public Property RealizarFiltroPeloNumeroDeTelefone As Boolean
        ''' <summary>
        ''' The query matches any part of the number. For example, 3344 finds both 1133445566 and
        ''' 3344.
        ''' </summary>
        Public Property NumeroDeFone As String
        Public Property NomeCampanha As String
        ''' <summary>
        ''' The query uses only the date part, with data_inicio &gt;= DataInicio.Date.
        ''' </summary>
        Public Property DataInicio As Date
        ''' <summary>
        ''' The query makes this day inclusive: it compares data_inicio &lt; DataFim.Date + 1 day,
        ''' so a call at 23:59 on DataFim is still found.
        ''' </summary>
        Public Property DataFim As Date
        Public Property ExibirRegistroExcluido As Boolean

    End Class

End Namespace
