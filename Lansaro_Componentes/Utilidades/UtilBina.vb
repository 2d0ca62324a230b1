Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Utilidades

    Public Class UtilBina

        ''' <summary>
        ''' O número formado pelos dígitos recebidos, cada um na sua posição (1 a 16); um dígito que
        ''' chega de novo numa posição substitui o anterior.
        ''' </summary>
        Public Shared Function ObtenhaBinaMultiLinhas(ByVal ListaDeBinas As List(Of BinaMultiLinha), ByVal TipoLigacao As TipoDeLigacao) As String
            Dim Digitos As New SortedDictionary(Of Integer, Char)
            For Each Bina As BinaMultiLinha In ListaDeBinas
                Digitos(CInt(Bina.Posicao)) = Chr(Bina.Digito)
            Next
            Return New String(Digitos.Values.ToArray())
        End Function

    End Class

End Namespace
