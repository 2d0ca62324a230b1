' Lets a user choose a date range and a recording directory and then fill the database, handing
' the actual work to a screen controller that is built from this form. On load the controller is
' asked to load recording settings, and the OK button asks it to fill the database. The public
' properties and methods expose the date fields, the path box, the result grid and the message
' boxes for that controller to use.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmPreencheBancoDeDados

    Private Sub frmPreencheBancoDeDados_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ObtenhaControladorDeTela.CarregueConfiguracoesDeGravacao()
    End Sub

    ''' <summary>
    ''' The setter reads CaminhoArquivoDeAudio from the value, so assigning Nothing would fail. It
    ''' copies the path into the text box once, so later edits in the box do not flow back into this
    ''' object.
    ''' </summary>
    Private _ConfiguracaoDeGravacao As ConfiguracaoGravacao
    Public Property ConfiguracaoDeGravacao() As ConfiguracaoGravacao
        Get
            Return _ConfiguracaoDeGravacao
        End Get
        Set(value As ConfiguracaoGravacao)
            _ConfiguracaoDeGravacao = value
            Me.CaminhoGravacao = value.CaminhoArquivoDeAudio
        End Set
    End Property

    ''' <summary>
    ''' Has no field of its own: the path text box is the only storage.
    ''' </summary>
    Public Property CaminhoGravacao() As String
        Get
            Return txtDiretorioGravacao.Text
        End Get
        Set(value As String)
            txtDiretorioGravacao.Text = value
        End Set
    End Property

    Public ReadOnly Property DataDeInicio() As Date?
        Get
            Return UtilMascara.ObtenhaData(mskDtInicio)
        End Get
    End Property

    Public ReadOnly Property DataDeFim() As Date?
        Get
            Return UtilMascara.ObtenhaData(mskDataFim)
        End Get
    End Property

    Public Sub CarregaGrid(Lista As List(Of Ligacao))
        grdArquivosEnviados.DataSource = Lista
    End Sub

    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    ''' <summary>
    ''' Only the start field takes focus, so focus ends on it rather than on the end date.
    ''' </summary>
    Private Sub LimpaTela()
        mskDataFim.Clear()
        LimpaDataInicio()
        grdArquivosEnviados.DataSource = Nothing
    End Sub

    Private _ControladorDeTela As ControladorDeTelaPreencheBanco
    ''' <summary>
    ''' Creates the controller on first use, so Load and OK share one instance that holds this form.
    ''' </summary>
    Private Function ObtenhaControladorDeTela() As ControladorDeTelaPreencheBanco
        If (_ControladorDeTela Is Nothing) Then
            _ControladorDeTela = New ControladorDeTelaPreencheBanco(Me)
        End If
        Return _ControladorDeTela
    End Function

    Public Sub ExibaMsgAdvertencia(Msg As String)
        MsgBox(Msg, MsgBoxStyle.Exclamation, "Lansaro - Gerenciador de Suporte.")
    End Sub

    ''' <summary>
    ''' Uses the same caption as the warning box, with only the icon differing.
    ''' </summary>
    Public Sub ExibaMsgSucesso(Msg As String)
        MsgBox(Msg, MsgBoxStyle.Information, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Private Sub btoOk_Click(sender As System.Object, e As System.EventArgs) Handles btoOk.Click
        Call ObtenhaControladorDeTela.PreenchaBancoDeDados()
    End Sub

    ''' <summary>
    ''' Each time the start field gains focus, both dates and the grid are wiped, so a new range is
    ''' always typed into empty fields.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        Me.LimpaTela()
    End Sub

End Class
