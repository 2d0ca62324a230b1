Imports Lansaro_Componentes.Enumeradores

Namespace Servicos

    ''' <summary>
    ''' Lê do arquivo de configurações Lansaro.config (ao lado da biblioteca) o provedor e a string
    ''' de conexão de cada TipoDeBancoDeDados, e o tipo do banco padrão.
    ''' </summary>
    Public Class ServicoDeConfiguracaoBancoDeDados

        Public Shared Function ObtenhaConfiguracoes() As XElement
            Return XElement.Load(Path.Combine(Path.GetDirectoryName(GetType(ServicoDeConfiguracaoBancoDeDados).Assembly.Location), "Lansaro.config"))
        End Function

        Public Shared ReadOnly Property TipoPadrao As TipoDeBancoDeDados
            Get
                Return CType(CInt(ObtenhaConfiguracoes().Element("BancosDeDados").Attribute("Padrao").Value), TipoDeBancoDeDados)
            End Get
        End Property

        Public Shared Function ObtenhaStringDeConexao(ByVal Tipo As Integer) As String
            For Each Banco As XElement In ObtenhaConfiguracoes().Element("BancosDeDados").Elements("BancoDeDados")
                If CInt(Banco.Attribute("Tipo").Value) = Tipo Then Return Banco.Attribute("StringDeConexao").Value
            Next
            Return ""
        End Function

        ''' <summary>
        ''' True quando a conexão abre com a string informada.
        ''' </summary>
        Public Shared Function TesteConexaoBancoDeDados(ByVal StringDeConexao As String) As Boolean
            If String.IsNullOrEmpty(StringDeConexao) Then Return False
            Try
                Using Conexao As New ConexaoGenerica(StringDeConexao)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
