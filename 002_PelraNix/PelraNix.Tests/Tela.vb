Imports System.Reflection
Imports Lansaro_Componentes

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Apoio dos testes: abre as telas como o MDIParent1 as abre, preenche seus campos pelo nome do
''' controle, clica nos botões e recolhe as mensagens (MsgBox) que elas mostram, fechando-as.
''' </summary>
Public Module Tela

    ''' <summary>
    ''' Relogio_Tick fills this list while a click is running. Clique clears it first and returns a
    ''' copy. The list is shared by every test in the module, which the assembly attribute above
    ''' allows by turning off parallel test runs.
    ''' </summary>
    Public ReadOnly Mensagens As New List(Of String)
    Private _Principal As MDIParent1
    ''' <summary>
    ''' The Tick event (EventArgs signature) runs on the UI message loop. A modal MsgBox keeps
    ''' pumping messages, so Tick still fires while PerformClick is blocked. Only Clique starts and
    ''' stops the timer.
    ''' </summary>
    Private WithEvents _Relogio As New Timer With {.Interval = 50}

    ''' <summary>
    ''' Creates and shows the MDI window on first use. It creates it again when a test has disposed
    ''' the earlier one, so callers always get a live window. UtilBarraDeProgressao finds this
    ''' window through Application.OpenForms, so it has to be shown.
    ''' </summary>
    Public Function Principal() As MDIParent1
        If _Principal Is Nothing OrElse _Principal.IsDisposed Then
            _Principal = New MDIParent1()
            _Principal.Show()
        End If
        Return _Principal
    End Function

    ''' <summary>
    ''' Abre pelo item de menu do MDIParent1, como o usuário.
    ''' </summary>
    Public Function AbraPeloMenu(Of T As Form)(ByVal NomeDoItem As String) As T
        ' Closes every open child first. UtilDesktop.AbraJanela would otherwise bring back an
        ' existing screen with its old field values, and the First() below could return that
        ' screen.
        For Each Filha As Form In Principal().MdiChildren
            Filha.Close()
        Next
        ' The menu item is found through Campo, using the "_" field or the property with the given
        ' name.
        Dim Item As ToolStripMenuItem = CType(Campo(Principal(), NomeDoItem), ToolStripMenuItem)
        Item.PerformClick()
        ' Processes the window messages left pending by the click before the list of children is
        ' read.
        Application.DoEvents()
        ' First throws InvalidOperationException when the click opened no child of type T.
        Dim Aberta As T = Principal().MdiChildren.OfType(Of T)().First()
        Return Aberta
    End Function

    ''' <summary>
    ''' Walks from the object's type up through its base types. At each level it tries the field
    ''' "_"+Nome (the backing field VB makes for WithEvents controls), then a property declared at
    ''' that level. For example, Nome "btnOk" finds field "_btnOk". When nothing matches up to
    ''' Object, it throws ArgumentException carrying the name.
    ''' </summary>
    Public Function Campo(ByVal Objeto As Object, ByVal Nome As String) As Object
        Dim Tipo As Type = Objeto.GetType()
        Do While Tipo IsNot Nothing
            Dim F As FieldInfo = Tipo.GetField("_" & Nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            If F IsNot Nothing Then Return F.GetValue(Objeto)
            Dim P As PropertyInfo = Tipo.GetProperty(Nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.DeclaredOnly)
            If P IsNot Nothing Then Return P.GetValue(Objeto)
            Tipo = Tipo.BaseType
        Loop
        Throw New ArgumentException(Nome)
    End Function

    Public Sub Escreva(ByVal Janela As Form, ByVal NomeDoControle As String, ByVal Texto As String)
        CType(Campo(Janela, NomeDoControle), Control).Text = Texto
    End Sub

    Public Sub Marque(ByVal Janela As Form, ByVal NomeDoControle As String, ByVal Marcado As Boolean)
        Dim Controle As Object = Campo(Janela, NomeDoControle)
        ' Anything that is not a CheckBox is cast to RadioButton, so any other control type raises
        ' InvalidCastException.
        If TypeOf Controle Is CheckBox Then CType(Controle, CheckBox).Checked = Marcado Else CType(Controle, RadioButton).Checked = Marcado
    End Sub

    ''' <summary>
    ''' Clica no botão e devolve as mensagens mostradas durante o clique.
    ''' </summary>
    Public Function Clique(ByVal Janela As Form, ByVal NomeDoBotao As String) As List(Of String)
        ' The timer has to start before PerformClick, because a MsgBox opened by the click handler
        ' blocks until Tick records it and closes it.
        Mensagens.Clear()
        _Relogio.Start()
        CType(Campo(Janela, NomeDoBotao), Button).PerformClick()
        Application.DoEvents()
        _Relogio.Stop()
        ' Returns a copy so the next Clique, which clears Mensagens, does not change the result
        ' already handed out.
        Return New List(Of String)(Mensagens)
    End Function

    Public Function Linhas(ByVal Grade As DataGridView) As List(Of DataGridViewRow)
        ' Leaves out the placeholder row the grid shows for adding new lines.
        Return Grade.Rows.Cast(Of DataGridViewRow)().Where(Function(L) Not L.IsNewRow).ToList()
    End Function

    ''' <summary>
    ''' Executa o SQL no banco padrão (para preparar e conferir os dados dos testes).
    ''' </summary>
    Public Sub ExecuteNoBanco(ByVal Sql As String, ByVal ParamArray Valores() As Object)
        ' An empty connection string makes ConexaoGenerica use the default database. Valores are
        ' bound as @p0, @p1… in order, and Dispose closes the cursor.
        Using Conexao As New ConexaoGenerica("")
            Conexao.ExecuteSql(Sql, Valores)
        End Using
    End Sub

    Private Sub Relogio_Tick(sender As Object, e As EventArgs) Handles _Relogio.Tick
        ' ToList takes a snapshot, because Close removes forms from OpenForms during the loop.
        For Each Janela As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Janela.Modal AndAlso Janela.GetType().Name.Contains("MessageBox") Then
                ' The recorded text is the child controls' texts, then the caption, then
                ' msgbox_text when that field exists.
                Mensagens.Add(String.Join(" ", Janela.Controls.Cast(Of Control)().Select(Function(C) C.Text)) & " " & Janela.Text & ObtenhaTextoDaMensagem(Janela))
                Janela.Close()
            End If
        Next
    End Sub

    Private Function ObtenhaTextoDaMensagem(ByVal Janela As Form) As String
        Dim F As FieldInfo = Janela.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' Reads the private msgbox_text field when the dialog's type has one; otherwise only the
        ' control texts and caption are recorded.
        Return If(F Is Nothing, "", " " & CStr(F.GetValue(Janela)))
    End Function

End Module
