Imports System.IO
Imports System.Threading
Imports DralaLio.clsProcessosProgramas


Partial Public Class frmNovo
    Inherits Form

#Region "Controle de atualização"

#Region "Variáveis auxiliares"

    ''' <summary>
    ''' Shared downloader used for every file this form fetches, including the configuration file,
    ''' both libraries and the plugin installer; each call passes a primary URL, a target path, a
    ''' timeout value and an alternative URL.
    ''' </summary>
    Private Download As clsDownload = New clsDownload
    ''' <summary>
    ''' Set to True when any missing file is downloaded at startup; ExecutaProcessosClientSide then
    ''' restarts the process so the new files are loaded by a fresh instance.
    ''' </summary>
    Private PrecisaReiniciarAplicacao As Boolean = False
    ''' <summary>
    ''' Command-line arguments without the executable path, filled by PegaParametros;
    ''' ReiniciaAplicacao reuses the same list so the new instance gets the same switches plus
    ''' "/restart".
    ''' </summary>
    Private parametros As List(Of String) = New List(Of String)
    ''' <summary>
    ''' Folder of the running executable; the file paths below are built from it, so it must stay
    ''' declared before them because VB runs field initializers in declaration order.
    ''' </summary>
    Private PastaArquivosDralaLio As String = Path.GetDirectoryName(Application.ExecutablePath)
    ''' <summary>
    ''' Defaults to the client machine and is switched to ServidorTS only by the "/servidorts"
    ''' argument; it decides window hiding, toolbar buttons, the terms-of-use prompt and how clsGE
    ''' is created.
    ''' </summary>
    Friend LocalExe As LocalExecutavel = LocalExecutavel.MaquinaLocalCliente
    ''' <summary>
    ''' Defaults to Browser; "/direto", "/diretogw" and "/gateway" override it, and when several are
    ''' passed the last one read wins.
    ''' </summary>
    Friend MetodoAcesso As MetodosAcesso = MetodosAcesso.Browser
    Private BotoesAdministrativosVisiveis As Boolean = False
    Private DeixaFechar As Boolean = False

#End Region

#Region "Variáveis com caminho dos arquivos"

    ''' <summary>
    ''' Full path of the running executable, rebuilt from the folder and the file name of
    ''' Application.ExecutablePath.
    ''' </summary>
    Private ArquivoExe As String = Path.Combine(PastaArquivosDralaLio, Path.GetFileName(Application.ExecutablePath))
    ''' <summary>
    ''' Same executable name placed in an "update" subfolder of the program folder.
    ''' </summary>
    Private ArquivoUpdate As String = Path.Combine(Path.Combine(PastaArquivosDralaLio, "update"), Path.GetFileName(ArquivoExe))
    ''' <summary>
    ''' Application configuration file, named after the executable with ".config" appended;
    ''' ExecutaProcessosClientSide downloads or creates it when missing, and AtualizaArquivoConfig
    ''' deletes it.
    ''' </summary>
    Private ArquivoConfig As String = Path.Combine(PastaArquivosDralaLio, Path.GetFileName(Application.ExecutablePath) & ".config")
    Private ArquivoAutoUpdate As String = Path.Combine(PastaArquivosDralaLio, "AutoUpdate.exe")
    Private ArquivoICSharpCode As String = Path.Combine(PastaArquivosDralaLio, "ICSharpCode.SharpZipLib.dll")
    Private ArquivoMySqlData As String = Path.Combine(PastaArquivosDralaLio, "MySql.Data.dll")
    Private ArquivoInstalador As String = Path.Combine(PastaArquivosDralaLio, "Setup-DralaLio.exe")
    ''' <summary>
    ''' Primary download addresses; each one is paired with the matching alternative address on the
    ''' next line when passed to Download.FazDownload.
    ''' </summary>
    Private UrlArquivoExe As String = "https://www.servidor-app.example/arquivos/DralaLio.exe", UrlArquivoConfig As String = "https://servidor-app.example/arquivos/DralaLio.exe.txt", UrlArquivoICSharpCode As String = "https://servidor-app.example/arquivos/ICSharpCode.SharpZipLib.dll", UrlArquivoMySqlData As String = "https://servidor-app.example/arquivos/MySql.Data.dll", UrlArquivoAutoUpdate As String = "https://www.servidor-app.example/arquivos/AutoUpdateW.exe", UrlArquivoSetup As String = "https://www.servidor-app.example/arquivos/Setup-DralaLio.exe"
    ''' <summary>
    ''' Fallback addresses, passed as the last argument of FazDownload for the same file as the
    ''' primary address on the previous line.
    ''' </summary>
    Private UrlAlternativaArquivoExe As String = "http://backup.servidor-app.example/arquivos/DralaLio.exe", UrlAlternativaArquivoConfig As String = "http://backup.servidor-app.example/arquivos/DralaLio.exe.txt", UrlAlternativaArquivoICSharpCode As String = "http://backup.servidor-app.example/arquivos/ICSharpCode.SharpZipLib.dll", UrlAlternativaArquivoMySqlData As String = "http://backup.servidor-app.example/arquivos/MySql.Data.dll", UrlAlternativaArquivoAutoUpdate As String = "http://backup.servidor-app.example/arquivos/AutoUpdateW.exe", UrlAlternativaArquivoSetup As String = "http://backup.servidor-app.example/arquivos/Setup-DralaLio.exe"

#End Region

#End Region

    Private AppPath As String = "z:\ge\ge.exe"
    Private ForcaDesconexaoUnidade As Boolean = False
    Private Servidores As New List(Of Servidor)
    Private UrlTS As String = ""
    Private Tentativa As Integer = 0
    Private preencheuUsuario As Boolean
    Private ConectaMensageiro As Boolean = True
    Private ReconectaIndefinidamente As Boolean = False
    ''' <summary>
    ''' AtualizacaoAutomaticaAtivada starts True and is cleared by "/noupdate" or "/updated";
    ''' ExecutaProcessosClientSide calls VerificaAtualizacoes only while it remains True.
    ''' </summary>
    Private MonitorandoArquivos As Boolean = False, AtualizacaoAutomaticaAtivada As Boolean = True

    Public Sub New()

        InitializeComponent()
        Application.EnableVisualStyles()

        ' Arguments must be parsed first because they set LocalExe, MetodoAcesso and the update
        ' flag, which are logged and used right below.
        PegaParametros()

        ' The log lives next to the executable and records date/time, process id and text; the
        ' process id lets lines from an old and a restarted instance be told apart in the same
        ' file.
        Dim LogFileName As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "log.txt")
        Dim msgErro As String = ""
        Try
            Log = New clsLog(New clsLog.ArquivoLog(LogFileName, {clsLog.ArquivoLog.TipoCampo.DataHora, clsLog.ArquivoLog.TipoCampo.IdProcesso, clsLog.ArquivoLog.TipoCampo.TextoLog}))
        Catch ex As Exception
            MsgBox("Erro na criação do log: " & ex.Message)
            Log = New clsLog() 'sem arquivo: os itens só vão para a janela
        End Try

        Log.Add(Application.ExecutablePath, clsLog.TiposLog.BaixaRelevancia)
        If parametros.Count > 0 Then Log.Add("Parâmetros: " & Join(parametros.ToArray(), " "), clsLog.TiposLog.BaixaRelevancia)
        Log.Add("RemoteApp: " & If(clsProcessosProgramas.isRemoteApp("/RemoteApp"), "Sim", "Não"), clsLog.TiposLog.BaixaRelevancia)
        Log.Add("Local do executável: " & LocalExe.ToString, clsLog.TiposLog.BaixaRelevancia)
        ' The access method is only logged when running on a terminal server, since on the client
        ' machine it is not switched by LocalExe.
        If Not LocalExe = LocalExecutavel.MaquinaLocalCliente Then Log.Add("Método de acesso: " & MetodoAcesso.ToString, clsLog.TiposLog.BaixaRelevancia)

        ' After a restart the previous instance may still be shutting down; this block waits for
        ' it before the single-instance mutex is checked below.
        If parametros.Contains("/restart") Then
            Try
                Dim procs() As Process = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                Dim strProcs As String = ""
                ' Builds a list of ids such as "4120;5312 (atual);", marking the current process.
                For Each proc As Process In procs : strProcs &= proc.Id & If(proc.Id = Process.GetCurrentProcess.Id, " (atual)", "") & ";" : Next
                If procs.Length > 0 Then Log.Add("Instâncias em execução: " & strProcs)

                For Each proc As Process In procs
                    ' Waits at most 3000 ms per other instance; ReiniciaAplicacao sleeps 1000 ms
                    ' before ending the old process, which leaves about 2 s of slack.
                    If proc.Id <> Process.GetCurrentProcess.Id Then proc.WaitForExit(3000)
                Next

                procs = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)
                If procs.Length > 1 Then
                    ' If more than one process with this name is still alive after the waits, the
                    ' error is raised and handled by the Catch below, so it only produces a
                    ' message and startup continues to the mutex check.
                    Throw New Exception("Erro ao finalizar as instâncias anteriores. Aguarde alguns minutos e tente novamente.")
                End If

            Catch ex As Exception
                ' An "acesso negado" message is only logged; every other error, including the one
                ' thrown above, is shown to the user.
                If ex.Message.ToLower = "acesso negado" Then
                    Log.Add("Erro ao verificar instâncias da aplicação: " & ex.Message, clsLog.TiposLog.Erro)
                Else
                    MsgBox("Erro ao verificar instâncias da aplicação: " & ex.Message)
                End If
            End Try
        End If

        Dim IsFirstInstance As Boolean = False
        'Impede a execução de mais de uma instância da aplicação (também depois de reiniciar)
        appMutex = New Mutex(True, Application.ProductName, IsFirstInstance)
        ' When another instance already owns the named mutex, this one closes and End terminates
        ' the process at once, so the constructor never reaches the code below.
        If Not IsFirstInstance Then
            Log.Add("Finalizando a instância atual pois outra instância em execução foi detectada.", clsLog.TiposLog.BaixaRelevancia, True, False)
            Me.Close()
            End
        End If

        ' AndAlso binds tighter than OrElse, so the info file is written when both the
        ' machine-name and "debug"-folder tests pass, or whenever a debugger is attached.
        If My.Computer.Name.ToUpper.Contains("ESTACAODEV") AndAlso Path.GetDirectoryName(Application.ExecutablePath).ToLower.Contains("debug") OrElse Debugger.IsAttached Then
            'Somente gera o arquivo de informações sobre o aplicativo se o mesmo estiver executando no meu computador de desenvolvimento
            'Realizo essa verificação extra para que nunca outros usuários publiquem seu caminho e nome de computadores na Internet
            Dim infoFileName As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), Path.GetFileName(Application.ExecutablePath) & ".info")
            ' The StreamWriter overwrites any existing ".info" file with just the product version.
            Dim infoHandle As System.IO.StreamWriter = New System.IO.StreamWriter(infoFileName)
            infoHandle.WriteLine(Application.ProductVersion)
            infoHandle.Close()
            infoHandle.Dispose()
        End If

        ' clsGE receives True only when the executable runs on the client machine, and False on a
        ' terminal server.
        Ge = New clsGE(LocalExe = LocalExecutavel.MaquinaLocalCliente)


    End Sub

    Private Sub PegaParametros()
        ' GetCommandLineArgs returns the executable path as its first element, which RemoveAt(0)
        ' drops so only real switches remain.
        parametros.AddRange(Environment.GetCommandLineArgs)
        parametros.RemoveAt(0)

        ' Under a debugger the folder move and the automatic update are always skipped, as if
        ' "/nomove" and "/noupdate" had been passed.
        If Debugger.IsAttached Then
            parametros.Add("/nomove")
            parametros.Add("/noupdate")
        End If


        For Each par As String In parametros
            ' Switches are compared in lower case, so "/NoUpdate" and "/noupdate" behave the same.
            If par.ToLower = "/noupdate" OrElse par.ToLower = "/updated" Then AtualizacaoAutomaticaAtivada = False
            If par.ToLower = "/nomove" Then MantemPastaAtual = True
            If par.ToLower = "/direto" Then MetodoAcesso = MetodosAcesso.Direto
            If par.ToLower = "/diretogw" Then MetodoAcesso = MetodosAcesso.DiretoGW
            If par.ToLower = "/gateway" Then MetodoAcesso = MetodosAcesso.Gateway
            If par.ToLower = "/servidorts" Then LocalExe = LocalExecutavel.ServidorTS


            ' Any argument starting with "/v" and at least three characters long sets the shortcut
            ' version to the rest of the text; for example "/v12" gives "12", while "/v" alone is
            ' ignored.
            If par.Length >= 3 AndAlso par.ToLower.Substring(0, 2) = "/v" Then VersaoAtalhoConnect = par.Substring(2)
        Next

    End Sub

    Private Sub FinalizaAplicacao()
        ' Close must run on the UI thread; from any other thread the call is marshalled with
        ' Invoke and repeated there.
        If clsProcessosProgramas.isMainThread Then
            If PrecisaReiniciarAplicacao Then
            End If
            ' End terminates the process right after Close, so nothing after a call to
            ' FinalizaAplicacao runs in this instance.
            Close()
            End
        Else
            Me.Invoke(Sub() FinalizaAplicacao())
        End If
    End Sub

    Private Sub ReiniciaAplicacao()
        ' "/restart" makes the new instance wait for this one to exit before it tries to take the
        ' single-instance mutex.
        If Not parametros.Contains("/restart") Then parametros.Add("/restart")
        Dim AppPath As String = Application.ExecutablePath

        Dim proc As New Process
        Dim si As New ProcessStartInfo
        si.WindowStyle = ProcessWindowStyle.Normal
        si.FileName = AppPath
        ' Arguments are joined with single spaces and passed unchanged to the new process.
        si.Arguments = Join(parametros.ToArray(), " ")
        proc.StartInfo = si

        proc.Start()

        Log.Add("Iniciando nova instância da aplicação")
        ' Gives the new process a moment to start before this instance ends; the new one waits up
        ' to 3000 ms for this one to exit.
        Thread.Sleep(1000)
        Log.Add("Finalizando a primeira instância")
        FinalizaAplicacao()
    End Sub

#Region "Métodos auxiliares"

    Private Sub AtualizaUI(AtualizaTituloJanela As Boolean, AtualizaDemaisControles As Boolean)
        If AtualizaTituloJanela Then
            Dim ProductName As String = Application.ProductName
            ' Title shows the product name followed by a space and the product version.
            Me.lblTitulo.Text = ProductName & " " & Application.ProductVersion.ToString
        End If

        If AtualizaDemaisControles Then
            ' User and machine names are only shown on a terminal server; on the client machine
            ' those labels keep their previous text.
            If LocalExe = LocalExecutavel.ServidorTS Then
                Me.lblUsuario.Text = Environment.UserName
            End If
            If LocalExe = LocalExecutavel.ServidorTS Then
                Me.lblServidorTS.Text = Environment.MachineName
            End If
            ' TeamViewer and settings buttons are available only on the client machine.
            Me.btnTeamviewer.Visible = Not LocalExe = LocalExecutavel.ServidorTS
            Me.btnConfiguracoes.Visible = Not LocalExe = LocalExecutavel.ServidorTS
            ' Recomputes the layout after visibility changes, reusing the resize handler with no
            ' sender or event data.
            frmPrincipal_ResizeEnd(Nothing, Nothing)
        End If

        ' Processes pending paint messages so the changes appear immediately, even when called in
        ' the middle of long startup work.
        Application.DoEvents()

    End Sub

    Private Sub AlteraVisibilidadeBarraFerramentas(ByVal Visivel As Boolean)
        ' Controls may only be touched on the UI thread, so calls from other threads re-enter this
        ' method through Invoke.
        If clsProcessosProgramas.isMainThread Then
            If Visivel Then
                ' The auto-hide timer is stopped so the toolbar just shown is not hidden by an
                ' earlier tick.
                tmrOcultaBarraFerramentas.Stop()
                Dim dadosConexaoVisivel As Boolean = True
                pnlDadosConexao.Visible = False
                ' The toolbar lives in the second panel of the split container; expanding it shows
                ' the toolbar, and the connection-data panel is hidden at the same time.
                SplitContainer1.Panel2Collapsed = False
                Me.Refresh()
                Dim notificacoesVisivel As Boolean = False
                pnlFerramentas.Focus()
            Else
                Dim dadosConexaoVisivel As Boolean = True
                ' Administrative buttons are always reset to hidden when the toolbar closes, so
                ' they do not reappear the next time the toolbar opens.
                AlteraVisibilidadeBotoesAdministrativos(False)
                tmrOcultaBarraFerramentas.Stop()
                SplitContainer1.Panel2Collapsed = True
                ' Focus moves to the notifications panel first, then the connection-quality panel,
                ' and only otherwise to the form itself.
                If pnlNotificacoes.Visible Then
                    pnlNotificacoes.Focus()
                ElseIf pnlQualidadeConexao.Visible Then
                    pnlQualidadeConexao.Focus()
                Else
                    Me.Focus()
                End If
            End If

            frmPrincipal_ResizeEnd(Nothing, Nothing)

        Else
            Me.Invoke(Sub()
                          AlteraVisibilidadeBarraFerramentas(Visivel)
                      End Sub)
        End If
    End Sub

    Private Sub AlteraVisibilidadeBotoesAdministrativos(ByVal Visivel As Boolean)
        ' Touches controls directly without marshalling, so it must be called on the UI thread, as
        ' AlteraVisibilidadeBarraFerramentas does.
        BotoesAdministrativosVisiveis = Visivel
        btnCertificados.Visible = Visivel
        btnCmd.Visible = Visivel
        btnExplorer.Visible = Visivel
        btnInetcpl.Visible = Visivel
        ListBox1.Visible = Visivel
        ' The connection-data panel is 255 pixels high with the list shown; without it the list
        ' height and a 10-pixel gap are removed, so a 100-pixel list gives 145.
        pnlDadosConexao.Height = If(ListBox1.Visible, 255, 255 - ListBox1.Height - 10)
        frmPrincipal_ResizeEnd(Nothing, Nothing)
    End Sub

    Private Sub AlteraVisibilidadeBarraFerramentas()
        ' Toggles the toolbar: when the panel is collapsed the value True is passed and the
        ' toolbar is shown, otherwise it is hidden.
        AlteraVisibilidadeBarraFerramentas(Me.SplitContainer1.Panel2Collapsed)
    End Sub

    Private Sub MonitoraFocoForm()
        ' Runs on a background thread started by ExibeForm; the initial pause lets the form become
        ' the active window before the check starts.
        Thread.Sleep(1000)

        Do
            Try
                ' Compares the foreground process name with this executable's name in lower case;
                ' when another program is in front and the form is not minimized, it is hidden on
                ' the UI thread.
                If clsProcessosProgramas.PegaNomeProcessoAtivo.ToLower <> Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToLower AndAlso Not Me.WindowState = FormWindowState.Minimized Then
                    Me.Invoke(Sub()
                                  OcultaForm()
                              End Sub)
                End If
                ' Polls every 500 ms; when an exception occurs this pause is skipped and the error
                ' is shown before the next check.
                Thread.Sleep(500)
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
        Loop While Me.Visible AndAlso Not Me.WindowState = FormWindowState.Minimized
    End Sub

    Public Sub ExibeForm(Optional ByVal FocaApp As Boolean = False, Optional ByVal PanelFoco As Panel = Nothing)
        ' Called from other threads as well, so it re-enters itself on the UI thread before
        ' touching the window.
        If Me.InvokeRequired Then
            Me.Invoke(Sub()
                          ExibeForm(FocaApp, PanelFoco)
                      End Sub)
        Else
            ' A minimized window is restored first, because Show alone would leave it minimized.
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            MyBase.Show()
            Me.Focus()
            If FocaApp Then FocaJanela(Me.Handle)
            If PanelFoco IsNot Nothing Then ExibePanel(PanelFoco)
            ' When notifications are on screen, the first control in their panel is expected to be
            ' a frmNotificacoes, and its latest entry is selected.
            If pnlNotificacoes.Visible AndAlso pnlNotificacoes.Controls.Count > 0 Then
                Dim notificacao As frmNotificacoes = DirectCast(pnlNotificacoes.Controls.Item(0), frmNotificacoes)
                notificacao.SelecionaUltimaNotificacao()
            End If
            Application.DoEvents()
            ' Without a taskbar button the form could not be brought back easily, so each call in
            ' that state starts a new thread that hides it again once it loses focus.
            If Not ShowInTaskbar Then
                ThreadOcultaFormQuandoPerderFoco = New Thread(AddressOf MonitoraFocoForm)
                ThreadOcultaFormQuandoPerderFoco.Name = "MonitoraFocoForm"
                ThreadOcultaFormQuandoPerderFoco.Start()
            End If
        End If
    End Sub

    Public Sub OcultaForm()
        Dim DeixaFechar As Boolean = False
        ' On the client machine, or with any access method other than Browser, the window is
        ' hidden; on a terminal server with browser access it is only minimized.
        If LocalExe = LocalExecutavel.MaquinaLocalCliente OrElse Not MetodoAcesso = MetodosAcesso.Browser Then
            If clsProcessosProgramas.isMainThread Then
                Me.Hide()
            Else
                Me.Invoke(Sub() Me.Hide())
            End If
        Else
            If clsProcessosProgramas.isMainThread Then
                Me.WindowState = FormWindowState.Minimized
            Else
                Me.Invoke(Sub()
                              Me.WindowState = FormWindowState.Minimized
                          End Sub)
            End If
        End If
    End Sub

    Private Sub ExibePanel(ByVal pnl As Panel)
        If clsProcessosProgramas.isMainThread Then
            ' Only direct Panel children of the first split panel are hidden, so the requested
            ' panel ends up as the single visible page filling that area.
            For Each ctrl As Control In SplitContainer1.Panel1.Controls
                If TypeOf ctrl Is Panel Then ctrl.Visible = False
            Next
            pnl.Visible = True
            pnl.Dock = DockStyle.Fill
            pnl.BringToFront()
            Application.DoEvents()
        Else
            Me.Invoke(Sub()
                          ExibePanel(pnl)
                      End Sub)
        End If
    End Sub

    Private Sub ExecutaProcessosClientSide()
        ' An empty stored CNPJ means first use; the settings panel is shown instead of starting
        ' the connection.
        AlteraCnpj = My.Settings.Cnpj.Length = 0
        'Inicia o processo completo
        If Not File.Exists(ArquivoConfig) Then
            Log.Add("Fazendo download do arquivo de configurações", clsLog.TiposLog.AltaRelevancia)
            ' A successful download requires a restart because .NET Framework reads the
            ' application configuration file only when the process starts.
            If Download.FazDownload(UrlArquivoConfig, ArquivoConfig, 10000, UrlAlternativaArquivoConfig) Then
                PrecisaReiniciarAplicacao = True
            Else
                Log.Add("Download do arquivo de configurações falhou. Tentando criar o arquivo manualmente...", clsLog.TiposLog.Erro)
                ' CriaArquivoConfig writes the default content directly; this path does not set
                ' PrecisaReiniciarAplicacao, and the process ends if creation fails.
                If CriaArquivoConfig() Then
                    'Efetua a criação manual do arquivo de configurações 
                Else
                    MsgBox("Não foi possível fazer o download do arquivo de configurações.", MsgBoxStyle.Exclamation)
                    End
                End If
            End If
        End If

        ' Missing libraries must be downloaded; unlike the configuration file, a failed download
        ' here raises an exception to the caller.
        If Not File.Exists(ArquivoICSharpCode) Then
            Log.Add("Fazendo download do arquivo da biblioteca ICSharpCode", clsLog.TiposLog.AltaRelevancia)
            If Download.FazDownload(UrlArquivoICSharpCode, ArquivoICSharpCode, 60000, UrlAlternativaArquivoICSharpCode) Then
                PrecisaReiniciarAplicacao = True
            Else
                Throw New Exception("Não foi possível fazer o download da biblioteca ICSharpCode.")
            End If
        End If

        ' The database library is also fetched again when the existing file is larger than
        ' 1,000,000 bytes.
        If Not File.Exists(ArquivoMySqlData) OrElse New FileInfo(ArquivoMySqlData).Length > 1000000 Then
            Log.Add("Fazendo download do arquivo da biblioteca do banco de dados", clsLog.TiposLog.AltaRelevancia)
            If Download.FazDownload(UrlArquivoMySqlData, ArquivoMySqlData, 60000, UrlAlternativaArquivoMySqlData) Then
                PrecisaReiniciarAplicacao = True
            Else
                Throw New Exception("Não foi possível fazer o download da biblioteca do banco de dados.")
            End If
        End If

        If PrecisaReiniciarAplicacao Then
            Log.Add("Reiniciando a aplicação...", clsLog.TiposLog.AltaRelevancia)
            ' ReiniciaAplicacao ends this process through FinalizaAplicacao, so the steps below
            ' only run when no file was downloaded.
            ReiniciaAplicacao()
        End If

        ' The terms of use are asked for only on the client machine and only while the stored
        ' acceptance is empty; saving "1" keeps the prompt from appearing again.
        If LocalExe = LocalExecutavel.MaquinaLocalCliente AndAlso My.Settings.TermoUsoAceito.Length = 0 Then
            'Exibe a janela de termos de uso
            Log.Add("Aguardando aceite dos termos de uso", clsLog.TiposLog.AltaRelevancia)
            Dim termoUso As New frmTermoUso
            termoUso.ShowDialog(Me)
            If termoUso.TermosAceitos Then
                My.Settings.TermoUsoAceito = "1"
                My.Settings.Save()
                Log.Add("Os termos de uso foram aceitos em " & Now(), clsLog.TiposLog.BaixaRelevancia)
                Log.Add("")
            Else

                ' Declining the terms closes the form and stops the startup sequence here.
                Me.Close()
                Exit Sub
            End If
        End If

        If AlteraCnpj Then
            txtCnpj.Text = My.Settings.Cnpj
            ExibePanel(pnlConfiguracoes)
            txtCnpj.Focus()
        Else
            ' Stores the moment the access sequence started in the timer's Tag for later use.
            Timer1.Tag = Now()

            If AtualizacaoAutomaticaAtivada Then
                VerificaAtualizacoes(False)
            End If

            ' The plugin is checked before connecting; if installation fails the process ends, and
            ' a successful install deletes the installer with any error ignored.
            If Not PluginInstalado() Then 'Verifica existência do plugin antes de iniciar o acesso
                Log.Add("Aguardando a instalação do plugin", clsLog.TiposLog.AltaRelevancia)
                If InstalaPlugin() Then
                    Log.Add("Plugin instalado com sucesso", clsLog.TiposLog.BaixaRelevancia)
                    Try
                        IO.File.Delete(ArquivoInstalador)
                    Catch ex As Exception

                    End Try

                Else
                    MsgBox("Não foi possível executar o DralaLio. Verifique a instalação do plugin e tente novamente.", MsgBoxStyle.Exclamation)
                    End
                End If
            End If


            ' Checked a second time so connection monitoring and the connection itself start only
            ' when the registry entry is really present.
            If PluginInstalado() Then
                Ge.IniciaMonitoramentoGE()

                ExecutaConnectGE()
            Else

                MsgBox("Plugin não está instalado.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exclui o arquivo de configurações. No primeiro acesso após essa alteração, ele será baixado novamente com as configurações atualizadas.
    ''' </summary>
    ''' <returns></returns>
    Private Function AtualizaArquivoConfig() As Boolean
        ' File.Delete raises no error when the file does not exist, so this returns True in that
        ' case too; only failures such as a locked file return False.
        Try
            File.Delete(ArquivoConfig)
            Log.Add("Arquivo " & ArquivoConfig & " apagado.", clsLog.TiposLog.BaixaRelevancia)
            Return True
        Catch ex As Exception
            Log.Add("Erro ao tentar excluir o arquivo " & ArquivoConfig & ".", clsLog.TiposLog.Erro)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Cria manualmente o arquivo de configurações com os valores padrão
    ''' </summary>
    ''' <returns></returns>
    Private Function CriaArquivoConfig() As Boolean
        ' The StreamWriter overwrites any existing file; exceptions while opening or writing are
        ' not caught here and reach the caller, so the function only returns True.
        Dim handle As System.IO.StreamWriter = New System.IO.StreamWriter(ArquivoConfig)
        Dim parametros As String = "<?xml version='1.0' encoding='utf-8'?>
                                    <configuration>
                                      <configSections>
                                        <sectionGroup name='userSettings' type='System.Configuration.UserSettingsGroup, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089'>
                                          <section name='DralaLio.My.MySettings' type='System.Configuration.ClientSettingsSection, System, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089' allowExeDefinition='MachineToLocalUser' requirePermission='false' />
                                        </sectionGroup>
                                      </configSections>
                                      <startup>
                                        <supportedRuntime version='v4.0' sku='.NETFramework,Version=v4.8' />
                                      </startup>
                                      <system.serviceModel>
                                        <bindings>
                                          <basicHttpBinding>
                                            <binding name='dralalio1Soap'>
                                              <security mode='Transport' />
                                            </binding>
                                            <binding name='dralalio1Soap1' />
                                            <binding name='dralalio1Soap2' />
                                            <binding name='servicesSoap' />
                                          </basicHttpBinding>
                                        </bindings>
                                        <client>
                                          <endpoint address='https://servidor-app.example/ge-web/dralalio.asmx' binding='basicHttpBinding' bindingConfiguration='dralalio1Soap' contract='webservice.dralalio1Soap' name='dralalio1Soap' />
                                          <endpoint address='http://backup.servidor-app.example/ge-web/dralalio.asmx' binding='basicHttpBinding' bindingConfiguration='dralalio1Soap2' contract='webservice2.dralalio1Soap' name='dralalio1Soap1' />
                                          <endpoint address='http://gewebdados1.servidor-app.example/services/services.asmx' binding='basicHttpBinding' bindingConfiguration='servicesSoap' contract='dralalio.servicesSoap' name='servicesSoap' />
                                        </client>
                                      </system.serviceModel>
                                      <userSettings>
                                        <DralaLio.My.MySettings>
                                          <setting name='Cnpj' serializeAs='String'>
                                            <value />
                                          </setting>
                                          <setting name='UpgradeRequired' serializeAs='String'>
                                            <value>True</value>
                                          </setting>
                                          <setting name='SincronizarDesktop' serializeAs='String'>
                                            <value>True</value>
                                          </setting>
                                          <setting name='SincronizarDocumentos' serializeAs='String'>
                                            <value>True</value>
                                          </setting>
                                          <setting name='SincronizarBancos' serializeAs='String'>
                                            <value>False</value>
                                          </setting>
                                          <setting name='SincronizarNfe' serializeAs='String'>
                                            <value>False</value>
                                          </setting>
                                          <setting name='PastaBancos' serializeAs='String'>
                                            <value />
                                          </setting>
                                          <setting name='PastaNfe' serializeAs='String'>
                                            <value />
                                          </setting>
                                          <setting name='Usuario' serializeAs='String'>
                                            <value />
                                          </setting>
                                          <setting name='Senha' serializeAs='String'>
                                            <value />
                                          </setting>
                                        </DralaLio.My.MySettings>
                                      </userSettings>
                                      <runtime>
                                        <assemblyBinding xmlns='urn:schemas-microsoft-com:asm.v1'>
                                          <dependentAssembly>
                                            <assemblyIdentity name='System.Runtime.CompilerServices.Unsafe' publicKeyToken='b03f5f7f11d50a3a' culture='neutral' />
                                            <bindingRedirect oldVersion='0.0.0.0-4.0.6.0' newVersion='4.0.6.0' />
                                          </dependentAssembly>
                                        </assemblyBinding>
                                      </runtime>
                                    </configuration>"
        ' The template uses single quotes so it fits in a VB string literal; every single quote is
        ' turned into a double quote before writing, so the template itself must contain no other
        ' apostrophes.
        handle.Write(parametros.Replace("'", """"))
        handle.Close()
        handle.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Verifica se o plugin está instalado (de acordo com o registro do Windows)
    ''' </summary>
    ''' <returns></returns>
    Private Function PluginInstalado() As Boolean
        ' Reads the default value of the ".connect" key under HKEY_CLASSES_ROOT; Using closes the
        ' key on every path.
        Using regKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(".connect")
            ' The association counts as installed only when the default value equals
            ' "ConnectionClient", ignoring case; a missing key or value falls through.
            If regKey IsNot Nothing AndAlso regKey.GetValue("") IsNot Nothing AndAlso regKey.GetValue("").ToString.ToLower = "ConnectionClient".ToLower Then
                Return True
            End If
        End Using
    End Function

    ''' <summary>
    ''' Executa o procedimento de download e instalação do plugin
    ''' </summary>
    ''' <returns></returns>
    Private Function InstalaPlugin() As Boolean
        If Not File.Exists(ArquivoInstalador) Then
            Log.Add("Fazendo o download do instalador...", clsLog.TiposLog.AltaRelevancia)
            Me.Cursor = Cursors.AppStarting
            Application.DoEvents()
            ' An installer already present is reused; otherwise it is downloaded with a larger
            ' timeout value than the libraries, and a failed download returns False at once.
            If Not Download.FazDownload(UrlArquivoSetup, ArquivoInstalador, 240000, UrlAlternativaArquivoSetup) Then Return False
        End If

        Log.Add("Aguardando a instalação do plugin...", clsLog.TiposLog.AltaRelevancia)
        Me.Cursor = Cursors.AppStarting
        Application.DoEvents()

        Dim Proc As New Process
        Dim SI As New ProcessStartInfo
        SI.WindowStyle = ProcessWindowStyle.Normal
        SI.FileName = ArquivoInstalador
        Proc.StartInfo = SI

        Proc.Start()
        ' Blocks the UI thread until the installer exits; the cursor and DoEvents calls around it
        ' keep the window repainted before and after.
        Proc.WaitForExit()
        Me.Cursor = Cursors.Default
        Application.DoEvents()

        ' The result comes from the registry check, not from the installer's exit code, so a
        ' cancelled setup returns False.
        Return PluginInstalado()
    End Function

#Region "Controle de thread"

    ''' <summary>
    ''' Created once per form instance, so every SyncLock on it during the form's lifetime uses the
    ''' same object.
    ''' </summary>
    Public lockObj As Object = New Object

#End Region

#End Region


End Class
