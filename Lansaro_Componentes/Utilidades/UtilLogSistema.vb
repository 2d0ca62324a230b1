Imports Lansaro_Componentes.Enumeradores
Imports Lansaro_Componentes.ObjetosDeNegocio

Namespace Utilidades

    ''' <summary>
    ''' Logs do sistema: um arquivo por produto (pelo código) e por dia, em
    ''' CommonApplicationData\Lansaro\Logs\&lt;código&gt;\yyyyMMdd.log, uma linha
    ''' "dd/MM/yyyy HH:mm:ss Msg" por mensagem.
    ''' </summary>
    Public Class UtilLogSistema

        Private Shared ReadOnly _Trava As New Object

        Public Shared Function ObtenhaDiretorioDeLogs(ByVal Produto As ProdutosLansaro) As String
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Lansaro", "Logs", CInt(Produto).ToString())
        End Function

        Public Shared Sub GereLog(ByVal Msg As String, ByVal Produto As ProdutosLansaro)
            Dim Agora As Date = Now
            Dim Diretorio As String = ObtenhaDiretorioDeLogs(Produto)
            SyncLock _Trava
                Directory.CreateDirectory(Diretorio)
                File.AppendAllText(Path.Combine(Diretorio, Agora.ToString("yyyyMMdd") & ".log"), Agora.ToString("dd/MM/yyyy HH:mm:ss") & " " & Msg & Environment.NewLine)
            End SyncLock
        End Sub

        ''' <summary>
        ''' As linhas que GereLog escreveu para o produto (pelo código) nos dias de DataInicio a DataFim.
        ''' </summary>
        Public Shared Function ObtenhaLogs(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Produto As ProdutosLansaro) As List(Of LogDeSistema)
            Dim Lista As New List(Of LogDeSistema)
            Dim Dia As Date = DataInicio.Date
            Do While Dia <= DataFim.Date
                Dim Arquivo As String = Path.Combine(ObtenhaDiretorioDeLogs(Produto), Dia.ToString("yyyyMMdd") & ".log")
                If File.Exists(Arquivo) Then
                    For Each Linha As String In File.ReadAllLines(Arquivo)
                        If Linha.Length >= 20 Then Lista.Add(New LogDeSistema(Linha.Substring(0, 10), Linha.Substring(11, 8), Linha.Substring(20)))
                    Next
                End If
                Dia = Dia.AddDays(1)
            Loop
            Return Lista
        End Function

    End Class

End Namespace
