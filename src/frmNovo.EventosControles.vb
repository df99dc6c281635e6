' Runs the form's toolbar, startup timer, GE process events, settings panel and status-label
' clicks. Toolbar actions run a Windows tool directly on the terminal server, or elsewhere send a
' command name through the messenger connection. The single Timer1 tick drives startup. On the
' client machine it starts the client-side processes or refocuses an open remote-access window. On
' the server it works out the client code, maps drive Z and then J/N/S/T/X, and runs the
' application. Ge events update the status text, start the messenger or finish the application,
' and LocalExe picks the branch in most handlers.
Imports Cassia
Imports System.IO
Imports DralaLio.clsGE
Imports System.ServiceModel.Description
Imports System.Net.NetworkInformation

Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves seven toolbar buttons and picks its branch by comparing references with
    ''' sender. Whatever the branch does, including refusing with a message, both the toolbar and
    ''' the administrative buttons are hidden at the end.
    ''' </summary>
    Private Sub ItemBarraFerramentasClicado(sender As Object, e As EventArgs) Handles btnExplorer.Click,
                                                                                      btnCmd.Click,
                                                                                      btnInetcpl.Click,
                                                                                      btnCertificados.Click,
                                                                                      btnUsuarios.Click,
                                                                                      btnConfiguracoes.Click,
                                                                                      btnTeamviewer.Click


        If sender Is btnUsuarios Then ' Cadastro de usuários

            ' The panel's control count acts as the "already built" flag, so the registration form
            ' is created once and reused on later clicks. TopLevel must be False before a Form can
            ' be added to a panel's Controls, because WinForms rejects adding a top-level control.
            If Me.pnlCadastroUsuarios.Controls.Count = 0 Then

                Dim frmUsuarios As New frmCadastroUsuarios
                ' Its close button is routed to btnFecharPanel_Click. There sender matches neither
                ' settings button, so the handler only returns to the notifications panel.
                AddHandler frmUsuarios.BotaoFecharClicado, AddressOf btnFecharPanel_Click
                frmUsuarios.TopLevel = False
                frmUsuarios.Margin = New Padding(0)
                Me.pnlCadastroUsuarios.Controls.Add(frmUsuarios)

                frmUsuarios.Show()

            End If

            ExibePanel(Me.pnlCadastroUsuarios)

        ElseIf sender Is btnTeamviewer Then

            ' Only the terminal-server case answers here; on the client machine this button does
            ' nothing in this handler.
            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                MsgBox("Recurso indisponível.", MsgBoxStyle.Exclamation)

            End If

        ElseIf sender Is btnExplorer Then

            ' On the terminal server the tool starts in the current session. Otherwise the enum
            ' member's name is sent as text and needs a connected messenger. The cmd, certmgr.msc
            ' and inetcpl.cpl branches below repeat this same pattern.
            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                Dim proc As New Process, procInfo As New ProcessStartInfo
                procInfo.WindowStyle = ProcessWindowStyle.Normal
                procInfo.FileName = "explorer.exe"

                proc.StartInfo = procInfo
                proc.Start()

            Else

                If Mensageiro IsNot Nothing AndAlso mensageiro.Conectado Then

                    mensageiro.EnviaMensagem(clsMensageiro.Mensagens.OpenWindowsExplorer.ToString)

                Else

                    MsgBox("Você precisa estar conectado ao serviço de integração para executar esse comando.", MsgBoxStyle.Exclamation)

                End If

            End If

        ElseIf sender Is btnCmd Then

            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                Dim proc As New Process, procInfo As New ProcessStartInfo
                procInfo.WindowStyle = ProcessWindowStyle.Normal
                procInfo.FileName = "cmd.exe"

                proc.StartInfo = procInfo
                proc.Start()

            Else

                If Mensageiro IsNot Nothing AndAlso mensageiro.Conectado Then

                    mensageiro.EnviaMensagem(clsMensageiro.Mensagens.OpenCommandPrompt.ToString)

                Else

                    MsgBox("Você precisa estar conectado ao serviço de integração para executar esse comando.", MsgBoxStyle.Exclamation)

                End If

            End If

        ElseIf sender Is btnCertificados Then

            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                Dim proc As New Process, procInfo As New ProcessStartInfo
                procInfo.WindowStyle = ProcessWindowStyle.Normal
                procInfo.FileName = "certmgr.msc"

                proc.StartInfo = procInfo
                proc.Start()

            Else

                If Mensageiro IsNot Nothing AndAlso mensageiro.Conectado Then

                    mensageiro.EnviaMensagem(clsMensageiro.Mensagens.OpenCertMgr.ToString)

                Else

                    MsgBox("Você precisa estar conectado ao serviço de integração para executar esse comando.", MsgBoxStyle.Exclamation)

                End If

            End If

        ElseIf sender Is btnInetcpl Then

            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                Dim proc As New Process, procInfo As New ProcessStartInfo
                procInfo.WindowStyle = ProcessWindowStyle.Normal
                procInfo.FileName = "inetcpl.cpl"

                proc.StartInfo = procInfo
                proc.Start()

            Else

                If Mensageiro IsNot Nothing AndAlso mensageiro.Conectado Then

                    mensageiro.EnviaMensagem(clsMensageiro.Mensagens.OpenInetcpl.ToString)

                Else

                    MsgBox("Você precisa estar conectado ao serviço de integração para executar esse comando.", MsgBoxStyle.Exclamation)

                End If

            End If

        ElseIf sender Is btnConfiguracoes Then

            If Me.LocalExe = LocalExecutavel.ServidorTS Then

                MsgBox("Recurso indisponível.", MsgBoxStyle.Exclamation)

            Else

                ' Each time the panel opens, its fields are reloaded from the saved settings, so
                ' edits left behind by an earlier cancel are discarded.
                txtCnpj.Text = My.Settings.Cnpj
                chkSincronizarDesktop.Checked = My.Settings.SincronizarDesktop
                chkSincronizarBancos.Checked = My.Settings.SincronizarBancos
                chkSincronizarNfe.Checked = My.Settings.SincronizarNfe
                txtPastaBancos.Text = My.Settings.PastaBancos
                txtPastaNfe.Text = My.Settings.PastaNfe

                ExibePanel(pnlConfiguracoes)

            End If

        End If

        AlteraVisibilidadeBarraFerramentas(False)
        AlteraVisibilidadeBotoesAdministrativos(False)

    End Sub

    ''' <summary>
    ''' The timer is stopped first, so each Start yields exactly one pass through this logic.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        Timer1.Stop()

        If LocalExe = LocalExecutavel.MaquinaLocalCliente Then

            ' Cencelando o mapeamento do GE e abrindo o programa de acesso remoto
            If Timer1.Tag Is Nothing OrElse Convert.ToDateTime(Timer1.Tag).AddSeconds(10) <= Now Then

                ExecutaProcessosClientSide()

            Else

                ' Both the Portuguese and the English window title are checked, so an already open
                ' remote-access window gets focus instead of a second launch.
                If clsProgramas.PegaProgramasEmExecucao().Contains("Acesso Remoto") Then

                    clsProgramas.FocaPrograma("Acesso Remoto", clsProgramas.MetodoFoco.AppActivate)

                ElseIf clsProgramas.PegaProgramasEmExecucao().Contains("Remote Access") Then

                    clsProgramas.FocaPrograma("Remote Access", clsProgramas.MetodoFoco.AppActivate)

                Else

                    MsgBox("Aguarde alguns segundos antes de tentar novamente.", MsgBoxStyle.Information)

                End If

            End If

        Else 'Servidor Remoto

            ' Server branch. Any exception in the whole configuration sequence ends up in the
            ' Catch below, which only logs it.
            Try

                ' Inicia a classe para manipulação do processo do GE
                Ge.IniciaMonitoramentoGE()

                ' When GE is already running, the opened-event handler is called directly and
                ' monitoring is dropped. The sequence still continues, and the later Not
                ' Ge.EmExecucao checks skip mapping and launching.
                If Ge.EmExecucao Then

                    ' Se o GE já estiver executando, cancelamos a exibição da janela de carregamento
                    Log.Add("GE já está em execução", clsLog.TiposLog.BaixaRelevancia)
                    Ge_GeAberto(Ge._ProcessoGE)

                    ' Cancelando o monitoramento do GE
                    Ge.EncerraMonitoramentoGE()

                End If

                Dim strDominioUndInternet As String = ""

                ' Apresentando cursor de aguarde
                Me.Cursor = Cursors.AppStarting
                ' DoEvents lets the wait cursor paint before the long blocking work that follows
                ' on the UI thread.
                Application.DoEvents()

                ' Inicializanda e mapeando sistema no servidor
                Log.Add("Configurando o sistema...", clsLog.TiposLog.AltaRelevancia)

                ' Obtendo o código do cliente
                If Environment.UserName.ToLower = "jalsania" OrElse Environment.UserName.ToLower = "ixlelix" Then
                    ' For the two logins listed, the client code is chosen by hand in an embedded
                    ' selection form instead of being taken from the login name.
                    Dim frm As frmSelecaoCliente

                    If Me.pnlSelecaoCliente.Controls.Count = 0 Then

                        frm = New frmSelecaoCliente

                        frm.TopLevel = False
                        frm.Margin = New Padding(0)
                        Me.pnlSelecaoCliente.Controls.Add(frm)
                        frm.Show()

                    Else

                        ' Reuses the form embedded on an earlier tick and assigns it through an
                        ' implicit cast from Control.
                        frm = Me.pnlSelecaoCliente.Controls(0)

                    End If

                    ExibeForm(True, pnlSelecaoCliente)

                    ' Busy-waits on the UI thread. It polls Result every 500 ms and pumps messages
                    ' so the embedded form keeps responding. The loop ends only once Result is
                    ' zero or more.
                    While frm.Result < 0

                        System.Threading.Thread.Sleep(500)
                        Application.DoEvents()

                    End While

                    ExibePanel(pnlNotificacoes)

                    If frm.Result < 0 Then

                        Log.Add("Cliente não foi selecionado. Abortando...", clsLog.TiposLog.BaixaRelevancia)

                        Close()
                        End

                    Else

                        ' When a client is selected, this fixed suffix is appended to every server
                        ' name in the drive mappings and log lines below.
                        strDominioUndInternet = "\Belrovel$"
                        ForcaDesconexaoUnidade = True

                        ' The typed code is converted to an integer and padded to five digits, so
                        ' "42" becomes "00042". Text that is not a number throws, and the outer
                        ' Catch logs it.
                        CodigoCliente = Format(Convert.ToInt32(frm.txtCodigo.Text), "00000")

                        Log.Add("Configurando sistema do cliente " + CodigoCliente, clsLog.TiposLog.AltaRelevancia)

                    End If

                Else

                    ForcaDesconexaoUnidade = True
                    ' Both branches set ForcaDesconexaoUnidade to True before mapping starts.
                    CodigoCliente = Environment.UserName

                    ' Caso o login seja numérico, levamos em consideração apenas os 5 primeiros dígitos do código
                    If CodigoCliente.Length >= 6 AndAlso IsNumeric(CodigoCliente.Substring(0, 5)) Then

                        ' Example: login "123456" has length 6 and a numeric first five
                        ' characters, so it becomes "12345". "12345" (length 5) and "abc123" stay
                        ' unchanged.
                        CodigoCliente = CodigoCliente.Substring(0, 5)

                    End If

                End If

                ' Obtendo ip do servidor
                PegaServidorGE(CodigoCliente, True)

                ' Verificando se o sistema não está em manuteção (fechamento, backup, etc...)
                ParadaParaManutencao = New clsParadaParaManutencao(CodigoCliente)

                ' Inicia o monitoramento do GE
                Ge.IniciaMonitoramentoGE()

                ' Everything below runs only when a maintenance object exists and reports no stop;
                ' otherwise the tick ends here.
                If ParadaParaManutencao IsNot Nothing AndAlso Not ParadaParaManutencao.ParadoParaManutencao Then

                    If Not Ge.EmExecucao AndAlso Not Debugger.IsAttached Then

                        ' Servers are tried in list order, up to three attempts each. The outer
                        ' loop stops at the first server where AppPath becomes reachable.
                        For iCont As Integer = 0 To Servidores.Count - 1

                            Dim iTentativa As Integer = 1

                            Do

                                ' Desconectando unidade Z:
                                ' Caso não desconectemos a unidade, a mesma reflete o que estava sendo acessado - no caso o DESKTOP ou as pastas mapeadas
                                If Not Debugger.IsAttached AndAlso (Not (Not Servidores(iCont).ForcaDesconexaoUnidade AndAlso iTentativa <= 1) OrElse ForcaDesconexaoUnidade) Then

                                    ' The condition reduces to: the server forces disconnection,
                                    ' this is a retry, or the form-level flag is set. Since both
                                    ' code paths above set that flag to True, Z is disconnected on
                                    ' every attempt outside the debugger.
                                    Log.Add("Desconectando unidade Z:", clsLog.TiposLog.BaixaRelevancia)
                                    DisconnectDrive("Z")
                                    ' The pause grows with the attempt number: 500, 1000, then
                                    ' 1500 ms.
                                    Threading.Thread.Sleep(500 * iTentativa)

                                End If

                                ' Z is mapped only while the executable is still unreachable. The
                                ' last MapDrive argument is True only on the third attempt.
                                If Not Debugger.IsAttached AndAlso Not File.Exists(AppPath) Then

                                    ' Fazendo mapeamento do servidor
                                    Log.Add("Mapeando unidade Z: (" & Servidores(iCont).Nome & strDominioUndInternet & "\" & CodigoCliente & ")" & If(iTentativa > 1, " Tentativa " & iTentativa, ""), clsLog.TiposLog.BaixaRelevancia)
                                    Application.DoEvents()
                                    MapDrive(CodigoCliente, "Z", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)
                                    Threading.Thread.Sleep(500 * iTentativa)

                                End If

                                If File.Exists(AppPath) Then

                                    ' Recorded only for the server where the executable was found.
                                    lblServidorDados.Text = Servidores(iCont).Nome ' <- será utilizado para identificar posteriormente o erro será do GE ou de conexão com a internet

                                    ' Desconectamos as TPs para evitar problemas com unidades mapeadas de algum servidor
                                    If Not Debugger.IsAttached AndAlso (Not (Not Servidores(iCont).ForcaDesconexaoUnidade AndAlso iTentativa <= 1) OrElse ForcaDesconexaoUnidade) Then

                                        ' Uses the same condition as the Z disconnection, so these
                                        ' five drives are dropped before being remapped to the
                                        ' same server.
                                        DisconnectDrive("J")
                                        DisconnectDrive("N")
                                        DisconnectDrive("S")
                                        DisconnectDrive("T")
                                        DisconnectDrive("X")

                                    End If

                                    ' CaminhoMapeamento is saved here and restored after the five
                                    ' mappings. Later readers, such as the not-found log and the
                                    ' status dialog, then still see the path from the Z mapping
                                    ' rather than the last drive's.
                                    Dim pastaMapeamentoGE As String = CaminhoMapeamento ' <- esse caminho ($ incluso) será usado pelo mapeamento do pacote de integração

                                    ' Fazendo mapeamento do servidor
                                    ' a variável CaminhoMapeamento será alterada no processo
                                    MapDrive(CodigoCliente, "J", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)
                                    MapDrive(CodigoCliente, "N", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)
                                    MapDrive(CodigoCliente, "S", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)
                                    MapDrive(CodigoCliente, "T", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)
                                    MapDrive(CodigoCliente, "X", Servidores(iCont).Nome & strDominioUndInternet, iTentativa = 3)

                                    CaminhoMapeamento = pastaMapeamentoGE

                                Else

                                    Log.Add("Não foi possível localizar o GE em " & AppPath & ". Tentativa " & iTentativa & vbNewLine &
                                            "Unidade Z: -> " & Servidores(iCont).Nome & strDominioUndInternet, clsLog.TiposLog.Erro)

                                    ' The counter grows only on failure. After success the loop
                                    ' condition ends the loop, because AppPath now exists.
                                    iTentativa += 1

                                End If

                            Loop While Not File.Exists(AppPath) AndAlso iTentativa <= 3

                            ' Stops trying the remaining servers once one of them served the
                            ' executable.
                            If File.Exists(AppPath) Then Exit For

                        Next

                    End If

                    ' Launches only when the executable exists and GE is not already running.
                    If File.Exists(AppPath) AndAlso Not Ge.EmExecucao Then

                        ' Login registration runs on a separate named thread, so RunApp starts
                        ' without waiting for it.
                        Dim t As New System.Threading.Thread(Sub() RegistraLoginLogout(frmNovo.OpcaoLoginLogout.Login,
                                                                                       frmNovo.ModoLoginLogout.Normal))
                        t.Name = "RegistraLogin"
                        t.Start()

                        RunApp()

                    Else

                        ' Se o executável não for localizado ou não houver nenhuma instáncia do GE em execução, aguardaremos o fechamento
                        If (Not Ge.MonitoramentoGeAtivo OrElse Not Ge.EmExecucao) Then Ge_GeNaoLocalizado(Nothing, 0)

                    End If

                Else

                End If

            Catch ex As Exception

                ' Only the message is logged; the application carries on, and Finally always
                ' restores the normal cursor.
                Log.Add(ex.Message, clsLog.TiposLog.Erro)

            Finally

                Me.Cursor = Cursors.Default
                Application.DoEvents()

            End Try

        End If

    End Sub

    Private Sub Ge_AguardandoGe(ByVal timeoutTotal As Integer) Handles Ge.AguardandoGe

        ' DoEvents makes the new status text visible even while the caller blocks the UI thread.
        StatusGe = "Aguardando..."
        Application.DoEvents()

    End Sub

    Private Sub Ge_GeAberto(ByVal p As clsGE.ProcessoGE) Handles Ge.GeAberto

        ' Example: on the client machine with GE running and lblServidorTS "SRV-01", the text is
        ' "Conectado a SRV-01". A label of only dashes and spaces, such as "--", gives just
        ' "Conectado". With GE not running it reads "Configurando sistema remoto...", and on the
        ' server it is always "GE em execução".
        Status = If(Me.LocalExe = LocalExecutavel.MaquinaLocalCliente, If(Ge.EmExecucao, "Conectado" & If(lblServidorTS.Text.Replace("-", "").Trim.Length > 0, " a " & lblServidorTS.Text, ""), "Configurando sistema remoto..."), "GE em execução")
        StatusGe = "Em execução"
        Log.Add(Now & " - GE aberto" & If(p.hwnd <> IntPtr.Zero, " - hwnd " & p.hwnd.ToString, ""), clsLog.TiposLog.BaixaRelevancia)

        ExibeNotificacoes()
        OcultaForm()

        ' Se estivermos na máquina local e já estivermos conectados ao mesmo, não iniciaremos novamente o mensageiro.
        If LocalExe = LocalExecutavel.MaquinaLocalCliente AndAlso Ge.EmExecucao Then

            ' Starts the messenger only on the client machine while GE runs. On the server the
            ' messenger is not started from this event.
            ExecutaMensageiro(False)

        End If

    End Sub

    ''' <summary>
    ''' During a maintenance stop, GE closing does not finish this application, so it stays up
    ''' through the planned stop.
    ''' </summary>
    Private Sub Ge_GeFinalizado(ByVal p As clsGE.ProcessoGE) Handles Ge.GeFinalizado

        If ParadaParaManutencao IsNot Nothing AndAlso ParadaParaManutencao.ParadoParaManutencao Then

            Exit Sub

        End If

        Status = "GE encerrado"
        StatusGe = "Encerrado"

        Log.Add("GE encerrado", clsLog.TiposLog.AltaRelevancia)

        FinalizaAplicacao()

    End Sub

    Private Sub Ge_GeNaoLocalizado(ByVal ListaProgramas As List(Of String), ByVal Timeout As Integer) Handles Ge.GeNaoLocalizado

        ' The event may arrive on a non-UI thread. The handler re-invokes itself on the UI thread
        ' and returns, so the code below always runs on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(Sub() Ge_GeNaoLocalizado(ListaProgramas, Timeout))
            Exit Sub
        End If

        StatusGe = "Não localizado"

        If LocalExe = LocalExecutavel.MaquinaLocalCliente Then

            Log.Add("O GE não foi localizado", True, True)
            ExibeNotificacao(uclNotificacao.TipoNotificacao.NotificacaoTemporaria, "", "Conexão com o servidor não foi encontrada.", "",
                             False, My.Resources.warning, 5, True, True)
            ' Pauses three seconds on the UI thread before finishing the application.
            Threading.Thread.Sleep(3000)
            FinalizaAplicacao()

        Else

            ' Se o GE não for localizado, finalizamos o sistema
            Log.Add("GE não encontrado em " & Me.CaminhoMapeamento, True, True)

            ' A missing folder points to a drive-mapping problem, while an existing folder without
            ' the executable points to a missing file. Each case gets its own notification text.
            If Not Directory.Exists(Path.GetDirectoryName(AppPath)) Then

                ' Caso não seja possível localizar o caminho do GE, verificamos se algum problema está ocorrendo no mapeamento da unidade
                ExibeNotificacao(uclNotificacao.TipoNotificacao.NotificacaoTemporaria, "Não foi possível localizar o GE", "Verifique se a unidade foi mapeada corretamente.", "",
                                 False, My.Resources.warning, 5, True, True)

            Else

                ExibeNotificacao(uclNotificacao.TipoNotificacao.NotificacaoTemporaria, "Não foi possível localizar o GE", "Verifique se o executável do GE está na pasta.", "",
                      False, My.Resources.warning, 5, True, True)

            End If

            Threading.Thread.Sleep(3000)
            FinalizaAplicacao()

        End If

    End Sub

    Private Sub Ge_hwndObtido(ByVal p As clsGE.ProcessoGE) Handles Ge.hwndObtido

        ' Uses the same status formula as the opened-event handler.
        Status = If(Me.LocalExe = LocalExecutavel.MaquinaLocalCliente, If(Ge.EmExecucao, "Conectado" & If(lblServidorTS.Text.Replace("-", "").Trim.Length > 0, " a " & lblServidorTS.Text, ""), "Configurando sistema remoto..."), "GE em execução")

        Log.Add("hwnd obtido: " & p.hwnd.ToString, clsLog.TiposLog.BaixaRelevancia)

        ' Se estivermos na máquina local e já estivermos conectados ao mesmo, não iniciaremos novamente o mensageiro.
        If LocalExe = LocalExecutavel.MaquinaLocalCliente AndAlso Ge.EmExecucao AndAlso (ctThreadExecutaMensageiro Is Nothing OrElse Not ctThreadExecutaMensageiro.IsAlive) Then

            ExecutaMensageiro(False)

        End If

    End Sub

    Private Sub ListBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListBox1.MouseDoubleClick


    End Sub

    Private Sub mnuSair_Click(sender As Object, e As EventArgs) Handles mnuSair.Click

        ' On the terminal server, confirmation is asked only when GE is monitored and running in a
        ' RemoteApp session. Only this branch sets DeixaFechar before closing.
        If Me.LocalExe = LocalExecutavel.ServidorTS Then

            ' Verificando se o programa do GE está sendo executado
            If Ge IsNot Nothing AndAlso Ge.MonitoramentoGeAtivo AndAlso Ge.EmExecucao AndAlso clsProcessosProgramas.isRemoteApp("/RemoteApp") Then

                If MsgBox("Fechar o " & Application.ProductName & " irá causar o encerramento do GE." & vbNewLine &
                          "Tem certeza que deseja continuar?",
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                    Exit Sub

                End If

            End If

            Log.Add("Encerrando...", clsLog.TiposLog.AltaRelevancia)

            DeixaFechar = True

            Me.Close()

        Else

            ' Verificando se o programa do GE está sendo executado
            If Ge IsNot Nothing AndAlso Ge.MonitoramentoGeAtivo AndAlso Ge.EmExecucao Then

                If MsgBox("Tem certeza que deseja fechar o " & Application.ProductName & "?",
                          MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                    Exit Sub

                End If

            End If

            Me.Close()

        End If

    End Sub

    Private Sub btnGravarConfiguracoes_Click(sender As Object, e As EventArgs) Handles btnGravarConfiguracoes.Click

        ' Verificando se o cnpj fornecido é válido
        If Not ValidaCNPJ(txtCnpj.Text) Then

            MsgBox("O CNPJ digitado é inválido.", MsgBoxStyle.Exclamation)
            txtCnpj.Focus()
            Exit Sub

        ElseIf chkSincronizarBancos.Checked AndAlso Not Directory.Exists(txtPastaBancos.Text) Then

            MsgBox("A pasta de arquivos CNAB é inválida.", MsgBoxStyle.Exclamation)
            txtPastaBancos.Focus()
            Exit Sub

        ElseIf chkSincronizarNfe.Checked AndAlso Not Directory.Exists(txtPastaNfe.Text) Then

            MsgBox("A pasta de arquivos NFe é inválida.", MsgBoxStyle.Exclamation)
            txtPastaNfe.Focus()
            Exit Sub

        End If

        Try

            ' The web service is queried only when the CNPJ changed or no client code is stored
            ' yet. The second client is a fallback if the first one throws. If both throw,
            ' CodigoCliente stays 0 and nothing is saved.
            If My.Settings.Cnpj <> txtCnpj.Text OrElse My.Settings.CodigoCliente <= 0 Then

                Dim webserviceCliente As New webservice.dralalio1SoapClient
                ' Reset before the lookups, so zero after both attempts means neither service
                ' returned a code.
                CodigoCliente = 0 'o código do CNPJ anterior não vale para o novo

                ' Salvando o novo CNPJ e obtendo o código do cliente, para ser gravado nas configurações do usuário
                Try

                    CodigoCliente = webserviceCliente.PegaCodigoCliente(txtCnpj.Text)

                Catch ex As Exception

                    Try

                        Dim webserviceCliente2 As New webservice2.dralalio1SoapClient
                        CodigoCliente = webserviceCliente2.PegaCodigoCliente(txtCnpj.Text)

                    Catch ex2 As Exception

                    End Try

                End Try

                If CodigoCliente = 0 Then

                    ' The cursor is reset before the message box, in case a wait cursor was shown.
                    Me.Cursor = Cursors.Default
                    Application.DoEvents()

                    MsgBox("Não foi possível validar o CNPJ.", MsgBoxStyle.Exclamation)
                    Exit Sub

                End If

            Else

                ' An unchanged CNPJ with a stored positive code reuses that code without calling
                ' any web service.
                CodigoCliente = My.Settings.CodigoCliente

            End If

        Catch ex As Exception

            MsgBox("Erro ao tentar obter o código do cliente." & vbNewLine &
                   ex.Message,
                   MsgBoxStyle.Exclamation)
            Exit Sub

        End Try

        ' Settings are written only after a valid code was resolved, and Save persists them to the
        ' user configuration.
        My.Settings.Cnpj = txtCnpj.Text
        My.Settings.CodigoCliente = CodigoCliente
        My.Settings.SincronizarDesktop = chkSincronizarDesktop.Checked
        My.Settings.SincronizarBancos = chkSincronizarBancos.Checked
        My.Settings.SincronizarNfe = chkSincronizarNfe.Checked

        My.Settings.PastaBancos = txtPastaBancos.Text
        My.Settings.PastaNfe = txtPastaNfe.Text

        My.Settings.Save()

        ' Exibindo notificações
        ExibePanel(pnlNotificacoes)

        ' Criando pastas.
        AtualizaPastasSincronizadas()
        ' AtualizaPastasSincronizadas runs after saving, so it works from the new folder settings.
        AlteraCnpj = False

        ' Client-side startup runs from here only when GE is not monitored or not running, so
        ' saving settings while connected does not start it again.
        If Not Ge.MonitoramentoGeAtivo OrElse Not Ge.EmExecucao Then

            ' Iniciamos o sistema apenas se o GE já não estiver em execução
            ExecutaProcessosClientSide()

        End If

    End Sub

    Private Sub btnFecharPanel_Click(sender As Object, e As EventArgs) Handles btnFecharConfiguracoes.Click, btnCancelarConfiguracoes.Click, btnFecharPanelQualidadeConexao.Click

        ' Cancelling or closing the settings while no CNPJ has ever been saved shuts the
        ' application down, because no client is configured. The connection-quality close button
        ' just returns to notifications.
        If sender Is btnCancelarConfiguracoes OrElse sender Is btnFecharConfiguracoes Then

            ' Se o CNPJ estiver em branco, fechamos o sistema
            If My.Settings.Cnpj.Length = 0 Then

                Me.Close()
                FinalizaAplicacao()

            End If

        End If

        ExibePanel(Me.pnlNotificacoes)
        ' The resize logic is re-run with Nothing arguments so the layout adjusts to the panel now
        ' shown.
        frmPrincipal_ResizeEnd(Nothing, Nothing)

    End Sub

    Private Sub chkSincronizar_CheckedChanged(sender As Object, e As EventArgs) Handles chkSincronizarBancos.CheckedChanged, chkSincronizarNfe.CheckedChanged

        ' Each checkbox enables or disables its own folder box and browse button, so the two
        ' settings stay independent.
        If sender Is chkSincronizarBancos Then

            txtPastaBancos.Enabled = chkSincronizarBancos.Checked
            btnProcurarPastaBancos.Enabled = chkSincronizarBancos.Checked

        End If

        If sender Is chkSincronizarNfe Then

            txtPastaNfe.Enabled = chkSincronizarNfe.Checked
            btnProcurarPastaNfe.Enabled = chkSincronizarNfe.Checked

        End If

    End Sub

    Private Sub btnProcurarPasta_Click(sender As Object, e As EventArgs) Handles btnProcurarPastaBancos.Click, btnProcurarPastaNfe.Click

        ' Verificando o caminho da pasta onde serão gravados os arquivos
        Using fb As New FolderBrowserDialog()

            ' The dialog opens at the folder currently typed in the field that matches the clicked
            ' button.
            fb.SelectedPath = If(sender Is btnProcurarPastaBancos, txtPastaBancos.Text, txtPastaNfe.Text)
            fb.ShowNewFolderButton = True
            fb.Description = "Selecione a pasta onde serão gravados os arquivos de " & If(sender Is btnProcurarPastaBancos, "CNAB", "NFe")

            ' A cancelled dialog leaves the text field unchanged.
            If fb.ShowDialog = Windows.Forms.DialogResult.OK Then

                If sender Is btnProcurarPastaBancos Then

                    txtPastaBancos.Text = fb.SelectedPath

                ElseIf sender Is btnProcurarPastaNfe Then

                    txtPastaNfe.Text = fb.SelectedPath

                End If

            End If

        End Using

    End Sub

    Private Sub lblQualidadeConexao_Click(sender As Object, e As EventArgs) Handles lblQualidadeConexao.Click, pctIconeQualidadeConexao.Click, lblTituloQualidadeConexao.Click

        ' The panel opens only while the monitoring thread is alive; otherwise the user gets a
        ' message instead.
        If ctThreadMonitoraQualidadeConexao IsNot Nothing AndAlso ctThreadMonitoraQualidadeConexao.IsAlive Then

            ExibePanel(Me.pnlQualidadeConexao)

        Else

            MsgBox("O monitoramento da qualidade da conexão não está ativo.", MsgBoxStyle.Exclamation)

        End If

    End Sub

    Private Sub lblStatusMensageiro_Click(sender As Object, e As EventArgs) Handles lblStatusMensageiro.Click, pctIconeStatusMensageiro.Click, lblTituloStatusMensageiro.Click

        Try

            If Mensageiro IsNot Nothing AndAlso mensageiro.Conectado Then

                ' Obtendo lista de pastas monitoradas
                mensageiro.EnviaMensagem(clsMensageiro.Mensagens.PegaStatusPastasMonitoradas.ToString)
                mensageiro.EnviaMensagem(clsMensageiro.Mensagens.PegaHistoricoMensagens.ToString)

            Else

                MsgBox("O serviço de integração não está conectado.", MsgBoxStyle.Exclamation)

            End If

        Catch ex As Exception

            MsgBox("Erro ao obter lista de pastas monitoradas." & vbNewLine &
                   ex.Message, MsgBoxStyle.Exclamation)

        End Try


    End Sub

    Private Sub lblStatusGe_Click(sender As Object, e As EventArgs) Handles lblStatusGe.Click, pctIconeStatusGe.Click, lblTituloStatusGe.Click

        ' Exibindo apenas para testes
        MsgBox("GE: " & lblStatusGe.Text & vbNewLine &
               "Monitoramento GE: " & If(Ge.MonitoramentoGeAtivo, "ativo", "parado") & vbNewLine &
               "Monitoramento de manutenções: " & If(ParadaParaManutencao IsNot Nothing AndAlso ParadaParaManutencao.MonitoramentoParadaParaManutencaoAtivo, "ativo", "parado") &
               If(Me.LocalExe = LocalExecutavel.ServidorTS, vbNewLine & "Caminho da aplicação: " & AppPath & vbNewLine &
                                                            "Caminho do mapeamento: " & CaminhoMapeamento.Replace("$", ""), ""), MsgBoxStyle.Information, "Status do GE")

    End Sub

    Private Sub lnkFechar_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkFechar.LinkClicked

        ' Both branches end in FinalizaAplicacao; only the terminal-server branch logs the
        ' shutdown first.
        If LocalExe = LocalExecutavel.ServidorTS Then

            Log.Add("Encerrando...", clsLog.TiposLog.AltaRelevancia)

            FinalizaAplicacao()

        Else

            If Ge._ProcessoGE IsNot Nothing Then

            End If

            FinalizaAplicacao()

        End If

    End Sub

End Class
