''' <summary>
''' Abre as telas do gerenciador como janelas filhas da janela MDI.
''' </summary>
Public Class UtilDesktop

    ''' <summary>
    ''' Uma tela do tipo já aberta é trazida à frente; senão uma nova é criada e mostrada.
    ''' </summary>
    Public Shared Function AbraJanela(ByVal Pai As Form, ByVal Tipo As Type) As Form
        For Each Filha As Form In Pai.MdiChildren
            If Filha.GetType() Is Tipo Then
                Filha.Activate()
                Return Filha
            End If
        Next
        Dim Janela As Form = CType(Activator.CreateInstance(Tipo), Form)
        Janela.MdiParent = Pai
        Janela.Show()
        Return Janela
    End Function

End Class
