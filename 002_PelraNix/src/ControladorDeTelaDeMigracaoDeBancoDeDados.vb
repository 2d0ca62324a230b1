' Copies call recordings from a source folder tree into a destination folder and registers them in
' the chosen destination database. ExecuteMigracao validates the screen with TelaOk, which also
' tests the destination connection and, for Access, looks for the .mdb file. It then picks the
' database type and connection string and runs either the old-format or the new-format migration.
' Both migrations walk the source subfolders, copy each recognized recording into a day folder,
' collect the calls not yet in the destination database, register them in one pass after the scan,
' and finish with the service that moves data from the month table to the total table.
Imports System.IO
Imports Lansaro_Componentes.Utilidades
Imports Lansaro_Componentes.ObjetosDeNegocio

Public Class ControladorDeTelaDeMigracaoDeBancoDeDados

    ''' <summary>
    ''' The form supplies every input (paths, database choice, migration direction) and receives
    ''' every message. Apart from this form, the controller only keeps the services it creates on
    ''' first use.
    ''' </summary>
    Private _Tela As frmMigradorBancoDeDadosLansaro
    Private _ServicoDeLigacao As Lansaro_Componentes.Servicos.ServicoDeLigacao = Nothing
    Private _ServicoDePesquisaDeLigacao As Lansaro_Componentes.ServicoDePesquisaDeLigacao
    Private _MigracaoTabelaMesTabelaTotal As Lansaro_Componentes.Servicos.ServicoDeMigracaoDeLigacao

    Public Sub New(Tela As frmMigradorBancoDeDadosLansaro)
        _Tela = Tela
    End Sub

#Region "Métodos Públicos"

    Public Sub ExecuteMigracao()
        Try
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' TelaOk can stop at any of several checks. The progress bar is closed here because
            ' the Catch does not run on this path.
            If Not TelaOk() Then
                UtilBarraDeProgressao.FinalizeBarraDeProgressao()
                Exit Sub
            End If
            ' TelaOk has already guaranteed that one database is selected, so TipoBanco is not 0
            ' at this point.
            Dim TipoBanco As Integer = ObtenhaTipoBanco()
            Dim StrConexaoDestino As String = ObtenhaStrConexao(TipoBanco)
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ' The checkbox decides how recording names are parsed. Old-format names go through
            ' ehArquivoLansaroAntigo and the old-name parser. New-format names go through the
            ' plain name parser, with the origin path stripped.
            If _Tela.MigraBancoDeDadosAntigoParaNovo Then
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                MigraBancoDeDadosAntigoParaNovo(StrConexaoDestino)
            Else
                MigraBancoDeDadosNovoParaNovo(StrConexaoDestino)
            End If

            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
            ' This message is shown even if single files failed to copy, because
            ' RenomeieCopieArquivoParaDestino logs and swallows those errors.
            _Tela.ExibaMsgAdvertencia("Processo de Migração finalizado com Sucesso.")
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            ' Unlike the other controllers, only the exception message is shown, not the full
            ' ToString text.
            _Tela.ExibaMsgAdvertencia(ex.Message)
            UtilBarraDeProgressao.FinalizeBarraDeProgressao()
        End Try
    End Sub

#End Region

#Region "Métodos Privados"

    ''' <summary>
    ''' Type 1 (Access) builds an OLE DB string to Lansaro.mdb in the destination folder. It uses
    ''' the ACE provider on a 64-bit OS and Jet 4.0 otherwise. Other types take the string from the
    ''' stored database configuration.
    ''' </summary>
    Public Function ObtenhaStrConexao(TipoBanco As Integer) As String
        If TipoBanco = TipoDeBancoDeDados.Access Then
            If System.Environment.Is64BitOperatingSystem Then
                Return String.Format("Provider=Microsoft.ACE.OLEDB.12.0;Data Source={0};Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;", Path.Combine(_Tela.CaminhoDeDestino, "Lansaro.mdb"))
            Else
                Return String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;", Path.Combine(_Tela.CaminhoDeDestino, "Lansaro.mdb"))
            End If
        End If
        Return Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.ObtenhaStringDeConexao(TipoBanco)
    End Function

    Private Function ObtenhaTipoBanco() As Integer
        ' The checks run in a fixed order, so if more than one option were set, Access wins over
        ' MySql and MySql wins over SQL Server. Returns 0 when none is set; TelaOk rejects that
        ' case before any migration.
        If _Tela.ehAccess Then Return TipoDeBancoDeDados.Access
        If _Tela.EhMySql Then Return TipoDeBancoDeDados.MySql
        If _Tela.EhSqlServer Then Return TipoDeBancoDeDados.SqlServer
        Return 0
    End Function

    Private Function TelaOk() As Boolean
        ' The checks stop at the first failure. The string checks come before the directory
        ' checks, and the connection test and the Access file lookup come last, so a bad path
        ' never triggers a database round trip.
        If String.IsNullOrEmpty(_Tela.CaminhoDeOrigem) Then
            _Tela.ExibaMsgAdvertencia("O caminho de origem deve ser informado.")
            Return False
        End If
        If String.IsNullOrEmpty(_Tela.CaminhoDeDestino) Then
            _Tela.ExibaMsgAdvertencia("O caminho de destino deve ser informado.")
            Return False
        End If
        ' The comparison ignores case, so two paths that differ only in letter case count as the
        ' same folder.
        If String.Equals(_Tela.CaminhoDeOrigem, _Tela.CaminhoDeDestino, StringComparison.CurrentCultureIgnoreCase) Then
            _Tela.ExibaMsgAdvertencia("O caminho de origem é o mesmo caminho de destino.")
            Return False
        End If
        If Not UtilDiretorio.DiretorioEhValido(_Tela.CaminhoDeOrigem) Then
            _Tela.ExibaMsgAdvertencia("O caminho do banco de origem não foi informado ou é inválido.")
            _Tela.LimpaAtributoCaminhoOrigem()
            Return False
        End If
        If Not UtilDiretorio.DiretorioEhValido(_Tela.CaminhoDeDestino) Then
            _Tela.ExibaMsgAdvertencia("O caminho do banco de destino não foi informado ou é inválido.")
            _Tela.LimpaAtributoBancoDestino()
            Return False
        End If
        If Not _Tela.ehAccess AndAlso Not _Tela.EhMySql AndAlso Not _Tela.EhSqlServer Then
            _Tela.ExibaMsgAdvertencia("Pelo menos um banco de dados de destino deve ser selecionado.")
            Return False
        End If
        ' Tests the same connection string that ExecuteMigracao will build later, so a migration
        ' only starts against a database that answered.
        If Not CheckStringConexao() Then Return False
        ' For Access, the connection string points at Lansaro.mdb in the destination folder, so
        ' that file must already exist there. Any error while probing it is reported as a missing
        ' file.
        If _Tela.ehAccess Then
            Try
                Dim CaminhoDoBancoAccess As String = Path.Combine(_Tela.CaminhoDeDestino, "Lansaro.mdb")
                Dim bancoDeDados As FileInfo = New FileInfo(CaminhoDoBancoAccess)
                If Not bancoDeDados.Exists Then
                    _Tela.ExibaMsgAdvertencia("O arquivo Lansaro.mdb não foi encontrado no diretório de destino. Verifique!")
                    Return False
                End If
            Catch ex As Exception
                _Tela.ExibaMsgAdvertencia("O arquivo Lansaro.mdb não foi encontrado no diretório de destino. Verifique!")
                Return False
            End Try
        End If
        Return True
    End Function

    Private Function CheckStringConexao() As Boolean
        ' ObtenhaTipoBanco is recomputed for each comparison. It only reads the form, so every
        ' call returns the same value. The label stays empty only when no database is selected,
        ' which TelaOk rules out before calling this method.
        Dim StrConexao As String = ObtenhaStrConexao(ObtenhaTipoBanco())
        Dim TipoBanco As String = ""
        If ObtenhaTipoBanco() = TipoDeBancoDeDados.Access Then TipoBanco = "Access"
        If ObtenhaTipoBanco() = TipoDeBancoDeDados.MySql Then TipoBanco = "MySql"
        If ObtenhaTipoBanco() = TipoDeBancoDeDados.SqlServer Then TipoBanco = "Sql Server"
        If Not Lansaro_Componentes.Servicos.ServicoDeConfiguracaoBancoDeDados.TesteConexaoBancoDeDados(StrConexao) Then
            _Tela.ExibaMsgAdvertencia(String.Format("O banco de dados {0} ainda não foi configurado corretamente. È necessário executar a configuração deste banco para migração", TipoBanco))
            Return False
        End If
        Return True
    End Function

    Private Sub MigraBancoDeDadosAntigoParaNovo(StringConexaoDestino As String)
        Dim DiretorioDeSourceDb As New DirectoryInfo(_Tela.CaminhoDeOrigem)
        Dim Ligacao As Ligacao = Nothing
        ' The calls already in the destination database are read once, before the scan. The
        ' duplicate check below compares only against this snapshot, not against calls added
        ' during this run.
        Dim LstArquivosComDadosNoBanco As List(Of Ligacao) = ObtenhaListaDeArquivosBancoDestino(StringConexaoDestino)
        Dim LstLigacao As New List(Of Ligacao)
        ' Only files one level below the origin folder are visited. Files in the origin folder
        ' itself and in deeper subfolders are not scanned.
        For Each DiretorioFilhos As DirectoryInfo In DiretorioDeSourceDb.GetDirectories()
            For Each Arquivo As FileInfo In DiretorioFilhos.GetFiles()
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                If ehArquivoLansaroAntigo(Arquivo) Then
                    Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoNomeArquivoLansaroAntigo(Arquivo.FullName)
                    If Ligacao IsNot Nothing Then
                        ' Ligacao is passed ByRef and set to Nothing when the file is not copied,
                        ' which is why it is tested again before the duplicate check. A file
                        ' skipped because it already exists at the destination keeps its Ligacao,
                        ' so it is still registered when the database does not have it.
                        RenomeieCopieArquivoParaDestino(Arquivo, Ligacao)
                        If Ligacao IsNot Nothing AndAlso Not ListaContemArquivo(LstArquivosComDadosNoBanco, Ligacao.NomeDoArquivo) Then
                            LstLigacao.Add(Ligacao)
                        End If
                    End If
                End If
            Next
        Next
        ' Registration runs only after the whole scan, so every copy is finished before the first
        ' database write. Each call is written with the destination connection string rather than
        ' the configured default.
        For Each Ligacao In LstLigacao
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ObtenhaServicoDeLigacao.CadastreLigacao(0, Ligacao, StringConexaoDestino)
        Next
        ' Runs once, after all calls are registered, against the same destination connection.
        ObtenhaServicoDeMigracaoTabelaMesTotal.EnvieDaTabelaMesParaTabelaTotalPreencheBanco(StringConexaoDestino)
    End Sub

    Private Sub MigraBancoDeDadosNovoParaNovo(StringConexaoDestino As String)
        Dim DiretorioDeSourceDb As New DirectoryInfo(_Tela.CaminhoDeOrigem)
        Dim Ligacao As Ligacao = Nothing
        Dim LstArquivosComDadosNoBanco As List(Of Ligacao) = ObtenhaListaDeArquivosBancoDestino(StringConexaoDestino)
        Dim LstLigacao As New List(Of Ligacao)
        For Each DiretorioFilhos As DirectoryInfo In DiretorioDeSourceDb.GetDirectories()
            For Each Arquivo As FileInfo In DiretorioFilhos.GetFiles()
                UtilBarraDeProgressao.AtualizeBarraDeProgressao()
                ' New-format names are parsed directly. Unlike the old-format path there is no
                ' name-length filter, and a file the parser rejects yields Nothing and is skipped.
                Ligacao = UtilArquivoWavLansaro.ObtenhaObjetoLigacaoPeloNomeDoArquivo(Arquivo.FullName)
                If Ligacao IsNot Nothing Then
                    ' Removes the origin path plus a path separator from the stored name. The remaining
                    ' relative name is used both for the destination path and for the duplicate
                    ' check. The replacement is case-sensitive.
                    Ligacao.NomeDoArquivo = Trim(Ligacao.NomeDoArquivo.Replace(_Tela.CaminhoDeOrigem.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar, ""))
                    RenomeieCopieArquivoParaDestino(Arquivo, Ligacao)
                    If Ligacao IsNot Nothing AndAlso Not ListaContemArquivo(LstArquivosComDadosNoBanco, Ligacao.NomeDoArquivo) Then
                        LstLigacao.Add(Ligacao)
                    End If
                End If
            Next
        Next
        For Each Ligacao In LstLigacao
            UtilBarraDeProgressao.AtualizeBarraDeProgressao()
            ObtenhaServicoDeLigacao.CadastreLigacao(0, Ligacao, StringConexaoDestino)
        Next
        ObtenhaServicoDeMigracaoTabelaMesTotal.EnvieDaTabelaMesParaTabelaTotalPreencheBanco(StringConexaoDestino)
    End Sub

    Private Function ListaContemArquivo(Lista As List(Of Ligacao), Arquivo As String) As Boolean
        For Each Ligacao As Ligacao In Lista
            ' Both names are reduced by ObtenhaNomeDoArquivoSemExtensao, so a .wav and a .mp3 of
            ' the same recording count as one. For example, day\rec.wav matches day\rec.mp3, since
            ' both become day\rec. The comparison is ordinal and case-sensitive, and the whole
            ' list is scanned for each file.
            If String.Equals(ObtenhaNomeDoArquivoSemExtensao(Ligacao.NomeDoArquivo), ObtenhaNomeDoArquivoSemExtensao(Arquivo)) Then Return True
        Next
        Return False
    End Function

    Private Function ObtenhaNomeDoArquivoSemExtensao(Nome As String) As String
        ' Replace removes the text anywhere in the name, not only at the end. It is
        ' case-sensitive, so an upper-case extension is kept. A null name throws.
        Return Nome.Replace(".wav", "").Replace(".mp3", "").Trim
    End Function

    ''' <summary>
    ''' Copies one recording to the destination under Ligacao.NomeDoArquivo, plus its WAV or MP3
    ''' companion when one exists. It skips the copy if the target already exists or is the same
    ''' file. Errors are logged and swallowed, so one failed file does not stop the migration; Ligacao
    ''' then becomes Nothing, as for a file that is neither .mp3 nor .wav (such as an unfinished
    ''' .rec), so the call of a file that was not copied is not registered.
    ''' </summary>
    Private Sub RenomeieCopieArquivoParaDestino(Arquivo As FileInfo, ByRef Ligacao As Ligacao)
        Try
            Dim DiretorioLocal As DirectoryInfo = Nothing
            ' Contains matches the text anywhere in the name, not only as the final extension.
            If Arquivo.Name.Contains(".mp3") Then
                Dim ArquivoLocal As New FileInfo(Path.Combine(_Tela.CaminhoDeDestino, Ligacao.NomeDoArquivo))
                ' An existing target is treated as already migrated, so nothing is copied,
                ' including the companion file.
                If ArquivoLocal.Exists Then
                    Exit Sub
                End If
                ' The day folder is named from the call's start date in yyyy_MM_dd form, the same
                ' layout the WAV deletion screen walks.
                DiretorioLocal = New DirectoryInfo(Path.Combine(_Tela.CaminhoDeDestino, Ligacao.DataDeInicioLigacao.ToString("yyyy_MM_dd")))
                If Not DiretorioLocal.Exists Then DiretorioLocal.Create()
                ' Prevents copying a file onto itself when source and destination resolve to the
                ' same path, ignoring case.
                If String.Equals(Arquivo.FullName, ArquivoLocal.FullName, StringComparison.CurrentCultureIgnoreCase) Then
                    Exit Sub
                End If
                FileCopy(Arquivo.FullName, ArquivoLocal.FullName)
                If UtilArquivoWavLansaro.ExisteArquivoWavDoArquivoMp3(Arquivo.FullName) Then
                    ' ArquivoLocal.FullName is an absolute path, so Path.Combine returns it
                    ' unchanged and the companion WAV lands next to the copied MP3.
                    FileCopy(Arquivo.FullName.Replace(".mp3", ".wav"), Path.Combine(_Tela.CaminhoDeDestino, ArquivoLocal.FullName.Replace(".mp3", ".wav")))
                End If
            ElseIf Arquivo.Name.Contains(".wav") Then
                Dim ArquivoLocal As New FileInfo(Path.Combine(_Tela.CaminhoDeDestino, Ligacao.NomeDoArquivo))
                If ArquivoLocal.Exists Then
                    Exit Sub
                End If
                DiretorioLocal = New DirectoryInfo(Path.Combine(_Tela.CaminhoDeDestino, Ligacao.DataDeInicioLigacao.ToString("yyyy_MM_dd")))
                If Not DiretorioLocal.Exists Then DiretorioLocal.Create()
                If String.Equals(Arquivo.FullName, ArquivoLocal.FullName, StringComparison.CurrentCultureIgnoreCase) Then
                    Exit Sub
                End If
                FileCopy(Arquivo.FullName, ArquivoLocal.FullName)
                ' Mirrors the MP3 branch: the MP3 produced from this WAV, if there is one, is
                ' copied next to the copied WAV.
                If UtilArquivoWavLansaro.ArquivoJaFoiConvertidoParaMp3(Arquivo.FullName) Then
                    FileCopy(Arquivo.FullName.Replace(".wav", ".mp3"), Path.Combine(_Tela.CaminhoDeDestino, ArquivoLocal.FullName.Replace(".wav", ".mp3")))
                End If
            Else
                Ligacao = Nothing
            End If
        Catch ex As Exception
            Lansaro_Componentes.Excessoes.LansaroGerenciadorDeExcessoes.RegistreExcessao(ex, "")
            Ligacao = Nothing
        End Try
    End Sub

    Private Function ObtenhaListaDeArquivosBancoDestino(StrConexaoBancoDest As String) As List(Of Ligacao)
        Dim ServicoDePesquisaLigacao As New Lansaro_Componentes.ServicoDePesquisaDeLigacao
        ' Reads every matching call from the destination database, whose connection string is
        ' passed explicitly, using the broad filter from ObtenhaFiltroDePesquisa.
        Dim LstFull As List(Of Ligacao) = ServicoDePesquisaLigacao.ObtenhaListaLigacoes(0, ObtenhaFiltroDePesquisa, False, StrConexaoBancoDest)
        Dim LstTratada As New List(Of Ligacao)
        For Each Ligacao As Ligacao In LstFull
            ' Only calls with occurrence code 150 are kept for the duplicate check. Calls with any
            ' other code are not treated as already present.
            If Ligacao.CodigoOcorrenciaDuranteGravacao.Equals(150) Then
                LstTratada.Add(Ligacao)
            End If
        Next
        Return LstTratada
    End Function

    Private Function ObtenhaFiltroDePesquisa() As DadosPesquisaDeLigacao
        Dim ExibirTransferidas As Boolean = False
        Dim ExibirRejeitadas As Boolean = False
        Dim ExibirRegistrosComAudio As Boolean = True
        Dim CodigoEmpresa As Integer = 0
        Dim CodigoOperador As Integer = 0
        Dim CodigoSupervisor As Integer = 0
        Dim CodigoStatus As Integer = 0
        Dim CodigoGrupo As Integer = 0
        Dim CodigoLocutor As Integer = 0
        Dim RealizarFiltroPeloNumeroDeTelefone As Boolean = False
        Dim NumeroDeFone As String = ""
        Dim NomecampanhaEou As String = ""
        ' The range runs from a fixed start to the current moment, so every stored call up to now
        ' falls inside it.
        Dim DataInicio As Date = New Date(2000, 1, 1)
        Dim DataFim As Date = Now
        Dim ExibirRegistroExcluido As Boolean = False
        ' The constructor is positional. Each local names one argument, and the order must match
        ' the one used with literals in the audio occurrence controller.
        Return New DadosPesquisaDeLigacao(ExibirTransferidas, ExibirRejeitadas, ExibirRegistrosComAudio, _
                                                                 CodigoEmpresa, _
                                                                 CodigoOperador, _
                                                                 CodigoSupervisor, _
                                                                 CodigoStatus, _
                                                                 CodigoGrupo, _
                                                                 CodigoLocutor, _
                                                                 RealizarFiltroPeloNumeroDeTelefone, _
                                                                 NumeroDeFone, _
                                                                 NomecampanhaEou, _
                                                                 DataInicio, DataFim, ExibirRegistroExcluido)
    End Function

    Private Function ehArquivoLansaroAntigo(Nome As FileInfo) As Boolean
        If Nome.Name.Contains(".mp3") OrElse Nome.Name.Contains(".wav") Then
            ' Example: ABCDEFGHIJKLM.wav has 17 characters and passes, while a.wav has 5 and is
            ' skipped. Only the length and the extension text are checked, not the name's content.
            If Nome.Name.Length >= 17 Then
                Return True
            End If
        End If
        Return False
    End Function

    Private Function ObtenhaServicoDeLigacao() As Lansaro_Componentes.Servicos.ServicoDeLigacao
        ' Created once and reused for every CadastreLigacao call in a run.
        If _ServicoDeLigacao Is Nothing Then
            _ServicoDeLigacao = New Lansaro_Componentes.Servicos.ServicoDeLigacao()
        End If
        Return _ServicoDeLigacao
    End Function

    Private Function ObtenhaServicoDePesquisaDeLigacao() As Lansaro_Componentes.ServicoDePesquisaDeLigacao
        If _ServicoDePesquisaDeLigacao Is Nothing Then
            _ServicoDePesquisaDeLigacao = New Lansaro_Componentes.ServicoDePesquisaDeLigacao
        End If
        Return _ServicoDePesquisaDeLigacao
    End Function

    Private Function ObtenhaServicoDeMigracaoTabelaMesTotal() As Lansaro_Componentes.Servicos.ServicoDeMigracaoDeLigacao
        If _MigracaoTabelaMesTabelaTotal Is Nothing Then
            _MigracaoTabelaMesTabelaTotal = New Lansaro_Componentes.Servicos.ServicoDeMigracaoDeLigacao
        End If
        Return _MigracaoTabelaMesTabelaTotal
    End Function

#End Region

End Class
