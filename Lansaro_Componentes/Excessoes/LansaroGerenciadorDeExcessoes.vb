Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.Utilidades

Namespace Excessoes

    ''' <summary>
    ''' Registra as exceções no log do sistema (produto Indefinido), numa linha só.
    ''' </summary>
    Public Class LansaroGerenciadorDeExcessoes

        Public Shared Sub RegistreExcessao(ByVal Excessao As Exception, Optional ByVal Complemento As String = "")
            Dim Msg As String = "Excessão: " & Excessao.ToString() & If(String.IsNullOrEmpty(Complemento), "", " - " & Complemento)
            UtilLogSistema.GereLog(Msg.Replace(vbCrLf, " | ").Replace(vbLf, " | "), ProdutosLansaro.Indefinido)
        End Sub

    End Class

End Namespace
