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

        Public Shared Function ObtenhaLogs(ByVal DataInicio As Date, ByVal DataFim As Date, ByVal Produto As ProdutosLansaro) As List(Of LogDeSistema)
            Throw New NotImplementedException()
        End Function

    End Class

End Namespace
