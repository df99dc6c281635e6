' Records user logins and logouts for the current session, reacts to maintenance-stop events, and
' runs the main window's startup, shutdown, layout and input handling. RegistraLoginLogout packs
' user, machine, session and folder data into a string array, encodes it with GeraChave and sends
' it to a primary SOAP client, trying a second client if the first throws. The maintenance
' handlers and FormClosing call it, and the end-of-maintenance handler calls it on a background
' thread. Form1_Load picks file locations from where the executable runs, applies settings
' upgrades and file syncs, and only then starts Timer1. The handlers share form state such as
' LocalExe, MetodoAcesso and the Ge monitor, and NovoItemLog moves log entries raised on any
' thread onto the UI thread.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Cassia
Imports System.Math

Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as either endpoint accepts the call, and False only when both endpoints
    ''' fail or building the payload throws; missing session data is logged but does not stop the
    ''' call.
    ''' </summary>
    Private Function RegistraLoginLogout(Opcao As OpcaoLoginLogout, Modo As ModoLoginLogout) As Boolean
        Try
            Dim Dados = SessionInfo.DadosSessao()
            ' OrElse short-circuits, so a Nothing result never reaches ClientName; a blank client
            ' name is only logged and the call still goes ahead.
            If Dados Is Nothing OrElse Dados.ClientName.Trim().Length = 0 Then
                Log.Add("Erro ao obter dados da sessão do usuário " & Environment.UserName, clsLog.TiposLog.Erro)
            End If

            ' The receiver reads these values by position, so the order is the payload layout.
            ' Non-string values become text through the String array, so Now becomes a
            ' culture-formatted date. Missing session data gives "", "" and -1, and a non-numeric
            ' CodigoCliente gives -1.
            Dim param() As String = New String() _
            {
                Environment.UserName,
                Environment.MachineName,
                CType(Opcao, Integer),
                Now,
                CType(Modo, Integer),
                MetodoAcesso.ToString,
                VersaoAtalhoConnect,
                IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & " " & Application.ProductVersion,
                If(Dados IsNot Nothing, Dados.ClientName, ""),
                If(Dados IsNot Nothing, Dados.ClientIPAddress.ToString, ""),
                If(Dados IsNot Nothing, Dados.SessionId, -1),
                Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory),
                Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments),
                APIFuncs.GetDownloadsPath(),
                If(IsNumeric(CodigoCliente), CodigoCliente, -1)
            }

            ' The same encoded string goes to both endpoints, so the fallback sends identical
            ' data.
            Dim param1 As String = GeraChave(param, 0)

            Try
                ' Any exception from the primary client, including construction or transport
                ' errors, falls through to the second client.
                Dim dralalio1 As New webservice.dralalio1SoapClient
                dralalio1.RegistraLoginLogout(param1)
                Return True
            Catch ex As Exception
                Try
                    Dim dralalio2 As New webservice2.dralalio1SoapClient
                    dralalio2.RegistraLoginLogout(param1)
                    Return True
                Catch e2 As Exception
                    ' The two messages are joined with " | " so the log shows why each endpoint
                    ' failed.
                    Log.Add("Erro ao tentar registrar o " & Opcao.ToString.ToLower & " do usuário " &
                            Environment.UserName & ": " & ex.Message & " | " & e2.Message, clsLog.TiposLog.Erro)
                    Return False
                End Try
            End Try
        Catch ex As Exception
            ' Catches failures while building the payload, such as the session lookup or the
            ' folder queries, before any endpoint is tried.
            Log.Add(ex.Message, clsLog.TiposLog.Erro)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes an access row straight to the database instead of using the web service, and only on
    ''' the terminal server without a debugger. It makes up to five attempts, and success sets the
    ''' counter to 999 to leave the loop.
    ''' </summary>
    Private Sub RegistraLoginOLD2()
        If System.Diagnostics.Debugger.IsAttached OrElse LocalExe <> LocalExecutavel.ServidorTS Then Exit Sub

        Dim NumeroTentativas As Integer = 0
        Do
            NumeroTentativas += 1
            Try
                Log.Add("Registrando o login...", clsLog.TiposLog.BaixaRelevancia)

                Dim Dados = SessionInfo.DadosSessao()
                If Dados Is Nothing OrElse Dados.ClientName.Trim().Length = 0 Then
                    Log.Add("Erro ao obter dados da sessão do usuário " & Environment.UserName, clsLog.TiposLog.Erro)
                End If

                ' Doubling single quotes keeps a login containing an apostrophe inside the SQL
                ' literal. The query loads this login's open rows, but only the new row built
                ' below is added to the table.
                Dim instrucaoSQL = "select * from DralaLioAcessos" &
                            " where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null"
                Dim tabela As DataTable = BancoDados.AbreTabela("DralaLioAcessos", instrucaoSQL)
                Dim row As DataRow = tabela.NewRow
                row("Login") = Environment.UserName
                row("Servidor") = Environment.MachineName()
                row("DataLogin") = Now
                row("ModoLogin") = ModosLogin.Normal.ToString
                row("Tag1") = MetodoAcesso.ToString
                row("Tag2") = VersaoAtalhoConnect
                row("Tag3") = IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) & " " & Application.ProductVersion
                If Dados IsNot Nothing Then 'sem os dados da sessão o login é registrado sem eles
                    row("NomeComputador") = Dados.ClientName
                    row("EnderecoIP") = Dados.ClientIPAddress
                    row("SessionId") = Dados.SessionId
                End If
                row("DesktopFolder") = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                row("DocumentsFolder") = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                row("DownloadsFolder") = APIFuncs.GetDownloadsPath()
                If IsNumeric(CodigoCliente) Then
                    row("CodigoCliente") = CodigoCliente
                End If
                tabela.Rows.Add(row)
                BancoDados.Grava(tabela)

                Log.Add("Login registrado com sucesso.", clsLog.TiposLog.BaixaRelevancia)
                ' 999 is simply any value at or above the loop limit of 5, so the loop ends after
                ' the first success.
                NumeroTentativas = 999
            Catch ex As Exception
                Log.Add("Erro ao registrar o login: " & ex.Message, clsLog.TiposLog.Erro)
            End Try

        Loop Until (NumeroTentativas >= 5)
    End Sub

    ''' <summary>
    ''' Closes every open access row for the login. Normal limits this to rows on this server,
    ''' Relogin closes them on any server, and any other mode throws, which is logged and counts as
    ''' a failed attempt.
    ''' </summary>
    Private Function RegistraLogoutOLD2(ModoLogout As ModosLogout) As Boolean
        If System.Diagnostics.Debugger.IsAttached OrElse LocalExe <> LocalExecutavel.ServidorTS Then Return True

        Dim NumeroTentativas As Integer = 0
        Dim result As Boolean = False
        Do
            NumeroTentativas += 1
            Try
                Dim instrucao As String = String.Empty
                If ModoLogout = ModosLogout.Normal Then
                    instrucao = "select * from DralaLioAcessos" &
                                    " where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null" &
                                    " and Servidor = '" & Environment.MachineName.Replace("'", "''") & "'"
                ElseIf ModoLogout = ModosLogout.Relogin Then
                    instrucao = "select * from DralaLioAcessos" &
                                    " where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null"
                Else
                    Throw New Exception("Modo de logout não configurado.")
                End If

                Dim tabela As DataTable = BancoDados.AbreTabela("DralaLioAcessos", instrucao)
                For Each row As DataRow In tabela.Rows
                    row("DataLogout") = Now
                    row("ModoLogout") = ModoLogout.ToString
                Next

                ' When no open rows match, GetChanges returns Nothing, nothing is saved and the
                ' loop runs again without a pause. So a login with no open rows costs five queries
                ' and returns False.
                If tabela.GetChanges() IsNot Nothing Then
                    result = BancoDados.Grava(tabela)
                    Log.Add("Logout registrado com sucesso.", clsLog.TiposLog.BaixaRelevancia)
                    Thread.Sleep(500)
                    NumeroTentativas = 999
                End If

            Catch ex As Exception
                Log.Add("Erro ao registrar o logout: " & ex.Message, clsLog.TiposLog.Erro)
                ' A failed attempt pauses 500 ms before the next try, up to five attempts in all.
                Thread.Sleep(500)
            End Try

        Loop Until (NumeroTentativas >= 5)

        Return result
    End Function

    ''' <summary>
    ''' Sends the session id, login and product version through the same encode-then-fallback path
    ''' as RegistraLoginLogout. Failures are only logged, and the caller gets no result. SessionId
    ''' becomes text through the String array.
    ''' </summary>
    Private Sub AtualizaDadosAcesso(SessionId As Integer, Login As String)
        Dim param() As String = New String() {
                SessionId,
                Login,
                Application.ProductVersion
            }
        Dim param1 As String = GeraChave(param, 0)

        Try
            Dim dralalio1 As New webservice.dralalio1SoapClient
            dralalio1.AtualizaDadosAcesso(param1)
        Catch ex As Exception
            Try
                Dim dralalio2 As New webservice2.dralalio1SoapClient
                dralalio2.AtualizaDadosAcesso(param1)
            Catch ex2 As Exception
                Log.Add("Erro ao tentar atualizar os dados de acesso, session id " & SessionId & " / login " & Login & ":  " & ex.Message & " | " & ex2.Message, clsLog.TiposLog.Erro)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' On the terminal server it records a logout (unless debugging), kills the GE process and
    ''' shows the maintenance panel, as the whole form for browser access and inside the current
    ''' layout otherwise. On other machines it only shows the form with that panel. StatusGe is set
    ''' everywhere, Status only on the terminal server.
    ''' </summary>
    Private Sub ParadaParaManutencaoIniciada(DataParada As Date) Handles ParadaParaManutencao.ParadaParaManutencaoIniciada
        If LocalExe = LocalExecutavel.ServidorTS Then Status = "Parado para manutenção"
        StatusGe = "Parado para manutenção"
        Log.Add(Now & " - GE parado para manutenção desde " & DataParada, clsLog.TiposLog.BaixaRelevancia)
        If LocalExe = LocalExecutavel.ServidorTS Then
            If Not Debugger.IsAttached Then
                If Not RegistraLoginLogout(OpcaoLoginLogout.Logout, ModoLoginLogout.Normal) Then
                    ExibeNotificacao("", "Nâo foi possível fazer o logout.", 2000, ToolTipIcon.Error)
                End If
            End If
            ' The process is killed only after the logout attempt, so the logout is recorded
            ' whether or not the kill succeeds.
            If Ge._ProcessoGE IsNot Nothing Then
                Ge._ProcessoGE.MataProcessoGe()
            End If
            If MetodoAcesso = MetodosAcesso.Browser Then
                ExibeForm(True, pnlParadoParaManutencao)
            Else
                ExibePanel(pnlParadoParaManutencao)
            End If
        Else
            ExibeForm(True, pnlParadoParaManutencao)
        End If
    End Sub

    ''' <summary>
    ''' Undoes the stop by showing notifications and restarting GE monitoring. On the terminal
    ''' server the login is registered on its own thread so the web-service call, with its possible
    ''' fallback, does not delay RunApp; elsewhere ExecutaConnectGE runs instead.
    ''' </summary>
    Private Sub ParadaParaManutencaoEncerrada() Handles ParadaParaManutencao.ParadaParaManutencaoEncerrada
        ' Both timestamps are Now, so the logged end time is the moment this event was handled.
        Log.Add(Now & " - Manutenção encerrada em " & Now, clsLog.TiposLog.BaixaRelevancia)
        If LocalExe = LocalExecutavel.ServidorTS Then
            ExibePanel(pnlNotificacoes)
            Ge.IniciaMonitoramentoGE()
            Dim t1 As New Thread(
                Sub()
                    RegistraLoginLogout(OpcaoLoginLogout.Login, ModoLoginLogout.Normal)
                End Sub)
            t1.Name = "RegistraLogin"
            t1.Start()
            RunApp()
        Else
            ExibePanel(pnlNotificacoes)
            Ge.IniciaMonitoramentoGE()
            ExecutaConnectGE()
        End If
    End Sub

    Private Sub ParadaParaManutencaoAgendada(DataParada As Date) Handles ParadaParaManutencao.ParadaParaManutencaoAgendada
        Log.Add(Now & " - Parada para manutenção agendada para " & DataParada, clsLog.TiposLog.BaixaRelevancia)
    End Sub

    Private Sub ParadaParaManutencaoError(ex As Exception) Handles ParadaParaManutencao.ParadaParaManutencaoError
        Log.Add("Erro na rotina de controle de parada para manutenção: " & ex.Message, clsLog.TiposLog.Erro)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips all setup when a restart is already pending.
        If PrecisaReiniciarAplicacao Then Exit Sub

        ' Connectivity-test mode is triggered by a special user name or command-line switch. It
        ' stamps this server's row using a fixed yyyy-MM-dd HH:mm:ss format, so the literal does
        ' not depend on culture, and the Finally block calls FinalizaAplicacao even if the update
        ' fails.
        If Environment.UserName.ToLower.Trim = "testeconexao" OrElse parametros.Contains("/testeconexao") Then
            Try
                Try
                    Dim InstrucaoSQL As String = "update DralaLioServidores set UltimoTesteAcesso = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "'" &
                                             " where Servidor = '" & Environment.MachineName.Replace("'", "''") & "'"
                    BancoDados.ExecutaInstrucaoSQL(InstrucaoSQL, "")

                Catch ex As Exception
                    Log.Add("Erro ao executar instrução SQL: " & ex.Message, clsLog.TiposLog.Erro)
                End Try
            Finally
                FinalizaAplicacao()
            End Try
        End If

        If LocalExe = LocalExecutavel.MaquinaLocalCliente Then

            ' Paths are lowercased before comparing, so case differences do not matter. For
            ' example, an executable in C:\Users\x\Desktop matches the Desktop folder, so
            ' MantemPastaAtual is False and all file paths move under ApplicationData\ProductName.
            If Path.GetDirectoryName(Application.ExecutablePath).ToLower <> Environment.GetFolderPath(Environment.SpecialFolder.Desktop).ToLower Then

                MantemPastaAtual = True
            Else
                MantemPastaAtual = False
                PastaArquivosDralaLio = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
                ArquivoExe = Path.Combine(PastaArquivosDralaLio, "DralaLio.exe")
                ArquivoUpdate = Path.Combine(Path.Combine(PastaArquivosDralaLio, "update"), Path.GetFileName(ArquivoExe))
                ArquivoConfig = Path.Combine(PastaArquivosDralaLio, Path.GetFileName(Application.ExecutablePath) & ".config")
                ArquivoAutoUpdate = Path.Combine(PastaArquivosDralaLio, "AutoUpdate.exe")
                ArquivoMySqlData = Path.Combine(PastaArquivosDralaLio, "MySql.Data.dll")
                ArquivoInstalador = Path.Combine(PastaArquivosDralaLio, "Setup-DralaLio.exe")
                If Not Directory.Exists(PastaArquivosDralaLio) Then Directory.CreateDirectory(PastaArquivosDralaLio)
            End If

            ' When running from the Desktop, the running executable itself becomes the update
            ' target before VerificaAtualizacoes(True) runs. Otherwise the target is the copy in
            ' the update subfolder.
            If Not MantemPastaAtual Then
                If LocalExe = LocalExecutavel.MaquinaLocalCliente Then
                    Log.Add("Executável detectado na área de trabalho.", clsLog.TiposLog.BaixaRelevancia)
                Else
                    Log.Add("Executável detectado em C:\GE.", clsLog.TiposLog.BaixaRelevancia)
                End If
                ArquivoUpdate = Application.ExecutablePath
                VerificaAtualizacoes(True)
            Else
                ArquivoUpdate = Path.Combine(Path.Combine(PastaArquivosDralaLio, "update"), Path.GetFileName(ArquivoExe))
            End If

        ElseIf LocalExe = LocalExecutavel.ServidorTS Then
            ' Only an exact match of c:\ge is refused; a subfolder of it passes this check.
            If Path.GetDirectoryName(Application.ExecutablePath).ToLower = "c:\ge" Then
                MsgBox("Não é possível executar o DralaLio a partir deste local.", MsgBoxStyle.Exclamation)
                FinalizaAplicacao()
                Exit Sub
            End If
        End If

        ' Sends key presses on the form itself to the same handler that ListBox1 uses.
        AddHandler Me.KeyDown, AddressOf Form1_KeyDown
        AddHandler ListBox1.KeyDown, AddressOf Form1_KeyDown

        ' The window appears in the taskbar only when isRemoteApp reports the /RemoteApp switch.
        ShowInTaskbar = clsProcessosProgramas.isRemoteApp("/RemoteApp")

        AlteraVisibilidadeBarraFerramentas(False)

        AtualizaUI(True, True)

        AdicionaSombras()

        AddHandler Me.ResizeEnd, AddressOf frmPrincipal_ResizeEnd

        ' Runs once after a settings version change. It copies the previous settings, then clears
        ' and saves the flag so the upgrade does not repeat on the next start. For the listed
        ' version prefixes it may rewrite the config and restart, and on a local client it tries
        ' to delete the MySql.Data.dll copy, ignoring a failure.
        If My.Settings.UpgradeRequired Then
            My.Settings.Upgrade()
            My.Settings.UpgradeRequired = False
            My.Settings.Save()
            If File.Exists(ArquivoConfig) _
            AndAlso (Application.ProductVersion.Contains("2.1.2.") OrElse Application.ProductVersion.Contains("2.1.3")) _
            AndAlso Not System.Diagnostics.Debugger.IsAttached Then
                If (Application.ProductVersion.Contains("2.1.2.") OrElse Application.ProductVersion.Contains("2.1.3.0")) AndAlso AtualizaArquivoConfig() Then
                    ReiniciaAplicacao()
                End If
                If LocalExe = LocalExecutavel.MaquinaLocalCliente Then
                    If File.Exists(ArquivoMySqlData) Then
                        Try
                            File.Delete(ArquivoMySqlData)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If

            ' On the terminal server, the shared copies under C:\ge overwrite the per-user files
            ' when the size or last-write time differs, and only when both files exist. On
            ' Windows, File.Copy keeps the source's last-write time, so a synced file matches on
            ' the next check.
            If LocalExe = LocalExecutavel.ServidorTS Then
                Dim arquivoOrigem As String = "C:\ge\MySql.Data.dll"
                If File.Exists(ArquivoMySqlData) AndAlso File.Exists(arquivoOrigem) AndAlso
                   (New FileInfo(ArquivoMySqlData).Length <> New FileInfo(arquivoOrigem).Length OrElse
                    New FileInfo(ArquivoMySqlData).LastWriteTime <> New FileInfo(arquivoOrigem).LastWriteTime) Then
                    Try
                        File.Copy(arquivoOrigem, ArquivoMySqlData, True)
                        Log.Add("Arquivo MySql.Data.dll atualizado.", clsLog.TiposLog.BaixaRelevancia)
                    Catch ex As Exception
                        Log.Add("Não foi possível copiar a versão atualizada do MySql.Data.dll. " & ex.Message, clsLog.TiposLog.Erro)
                    End Try
                End If

                arquivoOrigem = "C:\ge\DralaLio.exe.config"
                If File.Exists(ArquivoConfig) AndAlso File.Exists(arquivoOrigem) AndAlso
                   (New FileInfo(ArquivoConfig).Length <> New FileInfo(arquivoOrigem).Length OrElse
                    New FileInfo(ArquivoConfig).LastWriteTime <> New FileInfo(arquivoOrigem).LastWriteTime) Then
                    Try
                        File.Copy(arquivoOrigem, ArquivoConfig, True)
                        Log.Add("Arquivo de configurações atualizado.", clsLog.TiposLog.BaixaRelevancia)
                    Catch ex As Exception
                        Log.Add("Não foi possível copiar a versão atualizada do arquivo de configurações. " & ex.Message, clsLog.TiposLog.Erro)
                    End Try
                End If
            End If
        End If

        ' Only the terminal server sets the GE lookup timeout to 0.
        If LocalExe = LocalExecutavel.ServidorTS Then Ge._TimeoutParaLocalizarGe = 0

        ' Timer1 starts last, after every path, handler and setting above is in place.
        Timer1.Start()

    End Sub

    ''' <summary>
    ''' On the terminal server, closing is cancelled while GE is monitored and running unless
    ''' DeixaFechar allows it. Otherwise shutdown goes in this order: release the mutex, stop
    ''' downloads, the messenger and both monitors, record the logout, kill GE on a local client
    ''' during maintenance, log, then End terminates the process.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If LocalExe = LocalExecutavel.ServidorTS AndAlso Ge IsNot Nothing AndAlso Ge.MonitoramentoGeAtivo AndAlso Ge.EmExecucao AndAlso Not DeixaFechar Then
            e.Cancel = True
        End If

        If Not e.Cancel Then
            If appMutex IsNot Nothing Then
                appMutex.ReleaseMutex()
            End If
            CancelaDownload = True
            EncerraMensageiro()
            If ParadaParaManutencao IsNot Nothing Then ParadaParaManutencao.EncerraMonitoramentoParadaParaManutencao()
            Ge.EncerraMonitoramentoGE()
            If Not Debugger.IsAttached AndAlso LocalExe = LocalExecutavel.ServidorTS Then
                RegistraLoginLogout(OpcaoLoginLogout.Logout, ModoLoginLogout.Normal)
            End If
            If LocalExe = LocalExecutavel.MaquinaLocalCliente AndAlso
                ParadaParaManutencao IsNot Nothing AndAlso ParadaParaManutencao.ParadoParaManutencao AndAlso
                Ge._ProcessoGE IsNot Nothing Then
                Ge._ProcessoGE.MataProcessoGe()
            End If
            Log.Add("Aplicação finalizada", CType(-1, clsLog.TiposLog))
            End
        End If

    End Sub

    ''' <summary>
    ''' Ctrl+Shift toggles the administrative buttons. The check runs on whichever modifier key
    ''' completes the pair and confirms both are held. Escape hides those buttons, cancels the
    ''' settings panel through its Cancel button so that button's own logic runs, or returns other
    ''' panels to notifications.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        If (e.KeyCode = Keys.ShiftKey OrElse e.KeyCode = Keys.ControlKey) AndAlso My.Computer.Keyboard.ShiftKeyDown AndAlso My.Computer.Keyboard.CtrlKeyDown Then
            AlteraVisibilidadeBotoesAdministrativos(Not BotoesAdministrativosVisiveis)
        ElseIf e.KeyCode = Keys.Escape Then
            If pnlFerramentas.Visible OrElse ListBox1.Visible Then
                AlteraVisibilidadeBotoesAdministrativos(False)
            End If
            If pnlConfiguracoes.Visible Then
                btnCancelarConfiguracoes.PerformClick()
            ElseIf pnlCadastroUsuarios.Visible OrElse pnlQualidadeConexao.Visible Then
                ExibePanel(pnlNotificacoes)
            End If
        ElseIf e.KeyCode = Keys.F10 Then
        End If
    End Sub

    Private Sub frmPrincipal_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ShiftKey OrElse e.KeyCode = Keys.ControlKey Then
        End If
    End Sub

    ''' <summary>
    ''' Spreads the visible buttons evenly with gap = (panel width − n × button width) / (n + 1).
    ''' For example, a width of 400 with 3 buttons of 80 gives a gap of 40 and Left values 40, 160
    ''' and 280, leaving 40 at the right. With no visible buttons, nothing is moved.
    ''' </summary>
    Private Sub frmPrincipal_ResizeEnd(sender As Object, e As EventArgs)
        If PrecisaReposicionarBotoesFerramentas Then

            Dim numControls As Integer = 0
            For Each ctrl As Control In pnlFerramentas.Controls
                If TypeOf ctrl Is Button Then
                    Dim btn As Button = ctrl
                    If btn.Visible Then numControls += 1
                End If
            Next
            Dim nw As Integer = pnlFerramentas.Width - numControls * btnTeamviewer.Width
            Dim newTabIndex As Integer = CInt(nw / (numControls + 1))
            Dim PosicaoX As Integer = 0
            For Each ctrl As Control In pnlFerramentas.Controls
                If TypeOf ctrl Is Button AndAlso ctrl.Visible Then
                    PosicaoX += 1
                    Dim btn As Button = ctrl
                    btn.Left = PosicaoX * newTabIndex + (PosicaoX - 1) * btnTeamviewer.Width
                End If
            Next

        End If

        ' Centres the logo in Panel1; the Double results of the division are rounded when assigned
        ' to Integer positions.
        pctLogoGe.Left = (SplitContainer1.Panel1.Width - pctLogoGe.Width) / 2
        pctLogoGe.Top = (SplitContainer1.Panel1.Height - pctLogoGe.Height) / 2
        ' Calling OnLocationChanged re-pins the window to the bottom-right corner after the size
        ' change.
        OnLocationChanged(Nothing)

        ' Places the notification form's own logo at the main logo's position minus that form's
        ' padding, so both line up. This assumes the panel's first control is the frmNotificacoes.
        If pnlNotificacoes.Visible AndAlso pnlNotificacoes.Controls.Count > 0 Then
            Dim notificacoes As frmNotificacoes = pnlNotificacoes.Controls(0)
            Dim c() As Control = notificacoes.pnlNotificacoes.Controls.Find("pctLogoGe", False)
            If c.Length > 0 Then
                Dim pctLogoNotificacoes As PictureBox = c(0)
                pctLogoNotificacoes.Location = New Point(pctLogoGe.Location.X - notificacoes.Padding.Left, pctLogoGe.Location.Y - notificacoes.Padding.Top)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows a hand cursor over buttons. It keeps the toolbar from hiding while the pointer is on
    ''' pnlFerramentas, btnMenu or any child of pnlFerramentas, and otherwise starts the hide timer.
    ''' </summary>
    Private Sub Form1_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Dim hWnd As IntPtr = WindowFromPoint(Control.MousePosition)
        Dim ctrlUnderMouse As Control = Nothing
        If (hWnd <> Nothing) Then
            ctrlUnderMouse = Control.FromHandle(hWnd)
            If ctrlUnderMouse IsNot Nothing Then

                ' Alterar o cursor do Mouse de acordo com o objeto localizado abaixo do cursor do Mouse.
                Cursor = If(TypeOf (ctrlUnderMouse) Is Button, Cursors.Hand, Cursors.Default)

                Application.DoEvents()
            End If


        End If

        ' Not (not pnlFerramentas and not btnMenu) means the pointer is on pnlFerramentas or
        ' btnMenu.
        If ctrlUnderMouse IsNot Nothing AndAlso
            (Not (ctrlUnderMouse IsNot pnlFerramentas AndAlso ctrlUnderMouse IsNot btnMenu) OrElse
             (ctrlUnderMouse.Parent IsNot Nothing AndAlso ctrlUnderMouse.Parent Is pnlFerramentas)) Then
            tmrOcultaBarraFerramentas.Stop()
            Exit Sub
        End If

        ' The timer starts only when it is not already running, so further mouse moves do not push
        ' back the hide; it counts from the first move away.
        If Not tmrOcultaBarraFerramentas.Enabled _
        AndAlso Not SplitContainer1.Panel2Collapsed Then
            Dim isInRemoteApp As Boolean = True
            tmrOcultaBarraFerramentas.Stop()
            tmrOcultaBarraFerramentas.Start()
        End If

    End Sub

    ''' <summary>
    ''' Any move snaps the window to the bottom-right of the primary screen's working area. Base
    ''' OnLocationChanged is not called, so the LocationChanged event is not raised, and setting
    ''' Location stops repeating once it already equals the target.
    ''' </summary>
    Protected Overrides Sub OnLocationChanged(e As EventArgs)
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
    End Sub

    ''' <summary>
    ''' Draws a one-pixel light-gray separator along the header's bottom edge; the status strip and
    ''' toolbar panels below draw matching lines.
    ''' </summary>
    Private Sub pnlCabecalho_Paint(sender As Object, e As PaintEventArgs) Handles pnlCabecalho.Paint
        e.Graphics.DrawLine(Pens.LightGray, New Point(0, pnlCabecalho.Height - 1), New Point(pnlCabecalho.Width, pnlCabecalho.Height - 1))
    End Sub

    Private Sub StatusStrip1_Paint(sender As Object, e As PaintEventArgs) Handles StatusStrip1.Paint
        e.Graphics.DrawLine(Pens.LightGray, New Point(0, 1), New Point(StatusStrip1.Width, 1))
    End Sub

    ''' <summary>
    ''' Toggles the connection details panel and its arrow image, with index 1 shown while expanded
    ''' and 0 while collapsed. It then reruns the resize layout so the logo and buttons are placed
    ''' for the new space.
    ''' </summary>
    Private Sub btnExpandirDadosConexao_Click(sender As Object, e As EventArgs) Handles btnExpandirDadosConexao.Click, lblStatus.Click, pctStatus.Click
        If Not pnlDadosConexao.Visible Then
            Dim isInRemoteApp As Boolean = True
            AlteraVisibilidadeBarraFerramentas(False)
            pnlDadosConexao.Visible = True
            btnExpandirDadosConexao.Image = ImageList1.Images(1)

        Else
            pnlDadosConexao.Visible = False
            btnExpandirDadosConexao.Image = ImageList1.Images(0)
        End If
        frmPrincipal_ResizeEnd(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The separator sits on whichever edge faces the content: the bottom edge when docked at the
    ''' top, the top edge when docked at the bottom, and none for other dock styles.
    ''' </summary>
    Private Sub pnlFerramentas_Paint(sender As Object, e As PaintEventArgs) Handles pnlFerramentas.Paint
        If pnlFerramentas.Dock = DockStyle.Top Then
            e.Graphics.DrawLine(Pens.LightGray, New Point(0, pnlFerramentas.Height - 1), New Point(pnlFerramentas.Width, pnlFerramentas.Height - 1))
        ElseIf pnlFerramentas.Dock = DockStyle.Bottom Then
            e.Graphics.DrawLine(Pens.LightGray, New Point(0, 1), New Point(pnlFerramentas.Width, 1))
        End If
    End Sub

    ''' <summary>
    ''' Acts as a one-shot: it stops itself first, then hides the administrative buttons.
    ''' </summary>
    Private Sub tmrOcultaBarraFerramentas_Tick(sender As Object, e As EventArgs) Handles tmrOcultaBarraFerramentas.Tick
        tmrOcultaBarraFerramentas.Stop()
        Dim IsInRemoteApp As Boolean = True

        AlteraVisibilidadeBotoesAdministrativos(False)

        Dim CheckMouseAfterAction As Boolean = False
    End Sub

    ''' <summary>
    ''' Each left press stores its click count in Tag and restarts the timer, so the
    ''' single-versus-double decision is made when the timer fires rather than on the first press.
    ''' </summary>
    Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDown
        If e.Button = MouseButtons.Left Then
            tmrNotifyIconClick.Stop()
            NotifyIcon1.Tag = e.Clicks
            tmrNotifyIconClick.Start()
        End If
    End Sub

    ''' <summary>
    ''' A count of 1 shows the form; any other count, such as 2 for a double click, brings GE to the
    ''' front.
    ''' </summary>
    Private Sub tmrNotifyIconClick_Tick(sender As Object, e As EventArgs) Handles tmrNotifyIconClick.Tick
        tmrNotifyIconClick.Stop()

        If Convert.ToInt16(NotifyIcon1.Tag) = 1 Then
            ExibeForm(True, Nothing)
        Else
            Ge.Foca()
        End If
    End Sub


    Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnMenu.Click
        AlteraVisibilidadeBarraFerramentas()
    End Sub

    ''' <summary>
    ''' Draws an inner rectangle in the button's own back color, inset one pixel from each edge.
    ''' </summary>
    Private Sub btnMenu_Paint(sender As Object, e As PaintEventArgs) Handles btnMenu.Paint
        Dim btn As Button = sender
        Using p As New Pen(btnMenu.BackColor)
            e.Graphics.DrawRectangle(p, 1, 1, btn.Width - 3, btn.Height - 3)
        End Using
    End Sub

    ''' <summary>
    ''' When called from a worker thread, Invoke runs this method again on the UI thread and waits
    ''' for it. Non-blank text is appended, then selecting and clearing the last item scrolls it
    ''' into view. High-relevance entries also update Status.
    ''' </summary>
    Private Sub NovoItemLog(item As clsLog.ItemLog) Handles Log.NovoItemLog
        If clsProcessosProgramas.isMainThread Then
            If item.Texto.Trim.Length > 0 Then
                ListBox1.Items.Add(item.Texto)
                ListBox1.SelectedIndex = ListBox1.Items.Count - 1
                ListBox1.SelectedIndex = -1
            End If
            If item.Tipo = clsLog.TiposLog.AltaRelevancia Then
                Status = item.Texto
            End If
            Application.DoEvents()
        Else
            Me.Invoke(Sub() NovoItemLog(item))
        End If
    End Sub

End Class
