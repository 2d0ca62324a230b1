''' <summary>
''' Um alarme da placa E1: o código (1, 2, 4, 8, 16, 64, 128, 256, ou 255 e 999 erro geral), o status,
''' quando ocorreu e o arquivo que estava sendo gravado.
''' </summary>
Public Class AlarmeE1

    Public Sub New(ByVal CodigoAlarme As Integer, ByVal StatusAlarme As String, ByVal DataAlarme As Date, ByVal ArquivoEmGravacao As String)
        Me.CodigoAlarme = CodigoAlarme
        Me.StatusAlarme = StatusAlarme
        Me.DataAlarme = DataAlarme
        Me.ArquivoEmGravacao = ArquivoEmGravacao
    End Sub

    Public Property CodigoAlarme As Integer
    Public Property StatusAlarme As String
    Public Property DataAlarme As Date
    Public Property ArquivoEmGravacao As String

    Public ReadOnly Property DataAlarmeFormatada As String
        Get
            Return DataAlarme.ToString("dd/MM/yyyy")
        End Get
    End Property

    Public ReadOnly Property HoraAlarmeFormatada As String
        Get
            Return DataAlarme.ToString("HH:mm:ss")
        End Get
    End Property

    ''' <summary>
    ''' O nome do alarme, como nas opções da tela de alarmes.
    ''' </summary>
    Public ReadOnly Property DescricaoOcorrencia As String
        Get
            Select Case CodigoAlarme
                Case 1 : Return "Escorregamento (problema de sincronismo)"
                Case 2 : Return "Alarme remoto"
                Case 4 : Return "Indicação de alarme"
                Case 8 : Return "Indicação de alarme canal 16"
                Case 16 : Return "Perda de sinal"
                Case 64 : Return "Sincronismo de multiquadro"
                Case 128 : Return "Sincronismo de quadro"
                Case 256 : Return "Sincronismo do protocolo ISDN"
                Case Else : Return "Erro geral"
            End Select
        End Get
    End Property

End Class
