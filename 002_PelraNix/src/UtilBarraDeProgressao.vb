''' <summary>
''' Barra de progresso na barra de status da janela MDI: cada atualização avança um passo, a
''' finalização a esconde.
''' </summary>
Public Class UtilBarraDeProgressao

    ''' <summary>
    ''' One bar shared by every screen; ObtenhaBarra replaces it when the MDI window changes.
    ''' </summary>
    Private Shared _Barra As ToolStripProgressBar

    Public Shared Sub AtualizeBarraDeProgressao()
        Dim Barra As ToolStripProgressBar = ObtenhaBarra()
        If Barra Is Nothing Then Exit Sub
        Barra.Visible = True
        ' Wraps around instead of going past Maximum, which ToolStripProgressBar rejects. With
        ' Maximum 100, a value of 100 becomes 101 Mod 101 = 0.
        Barra.Value = (Barra.Value + 1) Mod (Barra.Maximum + 1)
        Cursor.Current = Cursors.WaitCursor
        ' Lets the window repaint during long loops that run on the UI thread.
        Application.DoEvents()
    End Sub

    Public Shared Sub FinalizeBarraDeProgressao()
        Dim Barra As ToolStripProgressBar = ObtenhaBarra()
        If Barra Is Nothing Then Exit Sub
        Barra.Value = 0
        Barra.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Shared Function ObtenhaBarra() As ToolStripProgressBar
        Dim Principal As MDIParent1 = Application.OpenForms.OfType(Of MDIParent1)().FirstOrDefault()
        If Principal Is Nothing Then Return Nothing
        ' A bar left on a disposed window's StatusStrip has a different Owner, so a new one is
        ' added to the current strip. When no MDIParent1 is open this returns Nothing and both
        ' public methods do nothing.
        If _Barra Is Nothing OrElse _Barra.Owner IsNot Principal.StatusStrip Then
            _Barra = New ToolStripProgressBar With {.Maximum = 100, .Visible = False}
            Principal.StatusStrip.Items.Add(_Barra)
        End If
        Return _Barra
    End Function

End Class
