' A Windows form for deleting WAV recordings: it shows the recording folder and a start and end
' date range, and passes the actual work to a screen controller. On load the controller loads the
' recording configuration, and the delete button asks it to delete the files. Both go through one
' lazily created controller that is given this form. The folder and dates are read straight from
' the text and mask boxes, and public methods show warning or information message boxes.
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class frmDeleteArquivoWav

#Region " Propriedades "
    Private _ConfiguracaoDeGravacao As ConfiguracaoGravacao
    ''' <summary>
    ''' Setting the configuration also copies its audio file path into the folder text box, so the
    ''' value must not be Nothing.
    ''' </summary>
    Public Property ConfiguracaoDeGravacao() As ConfiguracaoGravacao
        Get
            Return _ConfiguracaoDeGravacao
        End Get
        Set(ByVal value As ConfiguracaoGravacao)
            _ConfiguracaoDeGravacao = value
            CaminhoGravacao = value.CaminhoArquivoDeAudio
        End Set
    End Property
#End Region

#Region " Métodos "

#Region " Métodos públicos "

    ''' <summary>
    ''' No field backs this property; the text box holds the value, so a user's edit is what callers
    ''' read.
    ''' </summary>
    Public Property CaminhoGravacao() As String
        Get
            Return txtDiretorioGravacao.Text
        End Get
        Set(ByVal value As String)
            txtDiretorioGravacao.Text = value
        End Set
    End Property

    ''' <summary>
    ''' This is read from the mask box on every call, so it reflects the current input; the nullable
    ''' result means callers must handle the case where there is no date.
    ''' </summary>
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

    Public Sub CarregaGrid(ByVal Lista As List(Of Ligacao))

    End Sub

#End Region

#Region " Métodos privados "

    Public Sub LimpaDataInicio()
        mskDtInicio.Clear()
        mskDtInicio.Focus()
    End Sub

    Public Sub LimpaDatafim()
        mskDataFim.Clear()
        mskDataFim.Focus()
    End Sub

    Private Sub LimpaTela()
        ' Only the start date takes focus, so focus ends on the start box without leaving it.
        mskDataFim.Clear()
        LimpaDataInicio()
    End Sub

    Private _ControladorDeTela As ControladorDeTelaDeletaArquivoWav
    ''' <summary>
    ''' The controller is created on first use and then reused, so Load and the delete click share
    ''' one controller tied to this form.
    ''' </summary>
    Private Function ObtenhaControladorDeTela() As ControladorDeTelaDeletaArquivoWav
        If _ControladorDeTela Is Nothing Then
            _ControladorDeTela = New ControladorDeTelaDeletaArquivoWav(Me)
        End If
        Return _ControladorDeTela
    End Function

#End Region

#End Region


#Region " Override "

    Public Sub ExibaMsgAdvertencia(ByVal Msg As String)
        MsgBox(Msg, vbExclamation, "Lansaro - Gerenciador de Suporte.")
    End Sub

    Public Sub ExibaMsgSucesso(ByVal Msg As String)
        MsgBox(Msg, vbInformation, "Lansaro - Gerenciador de Suporte.")
    End Sub

#End Region

#Region " Delegates "

    ''' <summary>
    ''' Entering the start box clears both dates, so a new range is typed from scratch.
    ''' </summary>
    Private Sub mskDtInicio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDtInicio.GotFocus
        LimpaTela()
    End Sub

#End Region

#Region " Eventos "

    Private Sub btoDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btoDeletar.Click
        ObtenhaControladorDeTela.DeleteArquivosWav()
    End Sub

    Private Sub frmDeleteArquivoWav_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ObtenhaControladorDeTela.CarregueConfiguracoesDeGravacao()
    End Sub

#End Region

End Class
