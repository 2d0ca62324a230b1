Imports System.Net.Sockets

''' <summary>
''' Mensagens UDP ao parceiro de integração cujo endereço e porta estão no elemento Integracao do
''' arquivo de configurações Lansaro.config. Cada mensagem é um texto ASCII
''' "produto;MENSAGEM[;canal[;dado]]".
''' </summary>
Public Class ServicoDeIntegracao

    Private ReadOnly _Produto As Enumeradores.ProdutosLansaro
    Private ReadOnly _Endereco As String
    Private ReadOnly _Porta As Integer
    ''' <summary>
    ''' A single client shared by every send. SyncLock in Envie serializes its use across threads.
    ''' </summary>
    Private ReadOnly _Udp As New UdpClient()

    Public Sub New(ByVal Produto As Enumeradores.ProdutosLansaro)
        ' The configuration is read once, here. A missing Integracao element or attribute throws
        ' NullReferenceException, and a non-numeric Porta makes CInt throw.
        Dim Integracao As XElement = Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaConfiguracoes().Element("Integracao")
        _Produto = Produto
        _Endereco = Integracao.Attribute("Endereco").Value
        _Porta = CInt(Integracao.Attribute("Porta").Value)
    End Sub

    Public Sub EnvieMsgErro()
        Envie("ERRO")
    End Sub

    Public Sub EnvieMsgGravacaoIniciada(ByVal Canal As Integer)
        Envie("GRAVACAO_INICIADA", Canal)
    End Sub

    Public Sub EnvieMsgBinaRecebida(ByVal Canal As Integer, ByVal Bina As String)
        Envie("BINA_RECEBIDA", Canal, Bina)
    End Sub

    Public Sub EnvieMsgChamadaFinalizada(ByVal Canal As Integer, ByVal Arquivo As String)
        Envie("CHAMADA_FINALIZADA", Canal, Arquivo)
    End Sub

    Private Sub Envie(ByVal ParamArray Partes() As Object)
        ' For example, product 2, channel 3 and bina 1234 give 2;BINA_RECEBIDA;3;1234. ASCII turns
        ' any non-ASCII character, such as an accented file name, into ?.
        Dim Mensagem() As Byte = Text.Encoding.ASCII.GetBytes(CInt(_Produto) & ";" & String.Join(";", Partes))
        SyncLock _Udp
            ' Given a host name, Send resolves it on each call.
            _Udp.Send(Mensagem, Mensagem.Length, _Endereco, _Porta)
        End SyncLock
    End Sub

End Class
