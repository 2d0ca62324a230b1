Namespace Utilidades

    Public Class UtilBina

        Public Shared Function ObtenhaBinaMultiLinhas(ByVal ListaDeBinas As List(Of ObjetosDeNegocio.BinaMultiLinha), ByVal TipoLigacao As Enumeradores.TipoDeLigacao) As String
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
