Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32

' Jobs do cliente local (L1–L6, L15) pelo código do programa, sobre os stand-ins.
Public Class LocalClienteTests

    ''' <summary>
    ''' Invokes a private instance method of the form by name; a name that does not exist makes
    ''' GetMethod return Nothing and the call fails with NullReferenceException.
    ''' </summary>
    Private Shared Function Chama(f As Object, metodo As String, ParamArray args() As Object) As Object
        Return f.GetType.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, args)
    End Function

    ''' <summary>
    ''' Gives tests a private instance field, read with GetValue and replaced with SetValue, so URLs
    ''' and paths can be swapped and then restored.
    ''' </summary>
    Private Shared Function Campo(f As Object, nome As String) As FieldInfo
        Return f.GetType.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic)
    End Function

    ''' <summary>
    ''' Under the standard CNPJ rule, 112223330001 gives check digits 8 (weighted sum 102, 102 mod
    ''' 11 = 3, 11 − 3 = 8) and 1 (sum 120, remainder 10), hence -81; all zeros passes that
    ''' arithmetic and must be rejected on its own; 13 digits fails on length.
    ''' </summary>
    <Fact>
    Public Sub CnpjValidoInvalidoEZerado()
        Assert.True(ValidaCNPJ("11.222.333/0001-81"))
        Assert.True(ValidaCNPJ("11222333000181"))
        Assert.False(ValidaCNPJ("11.222.333/0001-82"))
        Assert.False(ValidaCNPJ("00.000.000/0000-00"))
        Assert.False(ValidaCNPJ("1122233300018"))
    End Sub

    ''' <summary>
    ''' A client code is already set; typing a CNPJ with valid digits that the service does not know
    ''' must not save and must show one message.
    ''' </summary>
    <Fact>
    Public Sub CnpjNaoCadastradoNaoLevaOCodigoDoAnterior()
        Dim f = TelaDeTeste.JanelaPrincipal()
        ' These settings are the program's real user settings, so they are saved here and restored
        ' in Finally whatever the test does.
        Dim cnpj = Global.DralaLio.My.Settings.Cnpj, codigo = Global.DralaLio.My.Settings.CodigoCliente
        Try
            Global.DralaLio.My.Settings.Cnpj = "11.222.333/0001-81"
            TelaDeTeste.Executa(Sub()
                                    ' O cliente 42 estava configurado; o novo CNPJ é válido mas o serviço não o conhece
                                    f.GetType.GetProperty("CodigoCliente", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, "42")
                                    ' This CNPJ passes the digit check, so the rejection can only
                                    ' come from the service lookup.
                                    f.txtCnpj.Text = "33.444.555/0001-81"
                                    TelaDeTeste.Mensagens.Clear()
                                    ' Calls the click handler directly with the usual sender and
                                    ' EventArgs pair, just as the button's Click event would.
                                    Chama(f, "btnGravarConfiguracoes_Click", f.btnGravarConfiguracoes, EventArgs.Empty)
                                    ' Exactly one message is shown: the validation failure, with
                                    ' nothing after it about saving.
                                    Assert.Equal({"Não foi possível validar o CNPJ."}, TelaDeTeste.Mensagens)
                                End Sub)
            ' The stored CNPJ is still the old one, so the rejected value was not persisted.
            Assert.Equal("11.222.333/0001-81", Global.DralaLio.My.Settings.Cnpj)
        Finally
            Global.DralaLio.My.Settings.Cnpj = cnpj
            Global.DralaLio.My.Settings.CodigoCliente = codigo
        End Try
    End Sub

    <Fact>
    Public Sub AtualizacaoSemONovoExecutavelNaoFechaOPrograma()
        Dim f = TelaDeTeste.JanelaPrincipal()
        ' DRALALIO_DADOS overrides the served data folder; the .info file holds the published
        ' version that the update check compares with.
        Dim info = Path.Combine(If(Environment.GetEnvironmentVariable("DRALALIO_DADOS"), "/var/tmp/dralalio-servidor"), "arquivos", "Dralalio.exe.info")
        Dim versao = File.ReadAllText(info)
        Dim nomes = {"UrlArquivoExe", "UrlAlternativaArquivoExe", "ArquivoAutoUpdate"}
        ' Values are captured in the same order as nomes, so the Finally loop can restore them by
        ' index.
        Dim originais = nomes.Select(Function(n) Campo(f, n).GetValue(f)).ToArray
        Try
            ' Há versão nova no site, o atualizador existe, mas o novo executável não se consegue baixar
            File.WriteAllText(info, "9.9.9.9")
            Dim erros = TelaDeTeste.ErrosNoLog(Sub() TelaDeTeste.Executa(Sub()
                                                                              Campo(f, "UrlArquivoExe").SetValue(f, "http://localhost/arquivos/nao-existe.exe")
                                                                              Campo(f, "UrlAlternativaArquivoExe").SetValue(f, "http://localhost/arquivos/nao-existe.exe")
                                                                              ' /bin/true exists and exits at once, so the updater
                                                                              ' is present and only the executable download can
                                                                              ' fail.
                                                                              Campo(f, "ArquivoAutoUpdate").SetValue(f, "/bin/true")
                                                                              Chama(f, "VerificaAtualizacoes", False)
                                                                          End Sub))
            ' The logged error names the missing file, showing that the failure is reported while
            ' the program keeps running.
            Assert.Contains(erros, Function(t) t.Contains("nao-existe.exe"))
        Finally
            ' Restores the published version first, so later tests do not see a pending update.
            File.WriteAllText(info, versao)
            TelaDeTeste.Executa(Sub()
                                    For i = 0 To 2
                                        Campo(f, nomes(i)).SetValue(f, originais(i))
                                    Next
                                End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub TermosSoContinuamComACaixaMarcada()
        TelaDeTeste.Executa(Sub()
                                Using termos As New frmTermoUso()
                                    ' PerformClick only raises Click when the button can be
                                    ' selected, which requires the form to be shown.
                                    termos.Show()
                                    ' Continue starts disabled and is enabled only by checking the
                                    ' acceptance box.
                                    Assert.False(termos.btnContinuar.Enabled)
                                    termos.chkAceite.Checked = True
                                    Assert.True(termos.btnContinuar.Enabled)
                                    termos.btnContinuar.PerformClick()
                                    Assert.True(termos.TermosAceitos)
                                End Using
                                Using termos As New frmTermoUso()
                                    termos.Show()
                                    ' Cancel leaves TermosAceitos False even though the form was
                                    ' opened and closed.
                                    termos.btnCancelar.PerformClick()
                                    Assert.False(termos.TermosAceitos)
                                End Using
                            End Sub)
    End Sub

    <Fact>
    Public Sub PluginAusenteEBaixadoEInstalado()
        ' Removing the .connect key leaves the plugin uninstalled; the False argument stops
        ' DeleteSubKeyTree from throwing when the key is already absent.
        Registry.ClassesRoot.DeleteSubKeyTree(".connect", False)
        Dim f = TelaDeTeste.JanelaPrincipal()
        TelaDeTeste.Executa(Sub()
                                Assert.False(CBool(Chama(f, "PluginInstalado")))
                                ' Instalador que não se consegue baixar: a instalação falha, sem erro
                                Dim urls = {Campo(f, "UrlArquivoSetup").GetValue(f), Campo(f, "UrlAlternativaArquivoSetup").GetValue(f)}
                                ' Deleting the cached installer forces a download, so the broken
                                ' URLs below are actually used.
                                File.Delete(CStr(Campo(f, "ArquivoInstalador").GetValue(f)))
                                Campo(f, "UrlArquivoSetup").SetValue(f, "http://localhost/arquivos/nao-existe.exe")
                                Campo(f, "UrlAlternativaArquivoSetup").SetValue(f, "http://localhost/arquivos/nao-existe.exe")
                                Try
                                    ' With both URLs failing, InstalaPlugin returns False instead
                                    ' of throwing.
                                    Assert.False(CBool(Chama(f, "InstalaPlugin")))
                                Finally
                                    ' The real URLs come back before the second attempt, which
                                    ' downloads and installs.
                                    Campo(f, "UrlArquivoSetup").SetValue(f, urls(0))
                                    Campo(f, "UrlAlternativaArquivoSetup").SetValue(f, urls(1))
                                End Try
                                Assert.True(CBool(Chama(f, "InstalaPlugin")))
                                Assert.True(CBool(Chama(f, "PluginInstalado")))
                            End Sub)
    End Sub

    <Fact>
    Public Sub DownloadUsaOLinkAlternativoSalvoSeOUsuarioCancela()
        ' Link principal que aceita a conexão e nunca responde
        Dim mudo As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        ' Port 0 lets the system pick a free port; the listener accepts connections but never
        ' reads or answers, so a request to it waits until its timeout.
        mudo.Start()
        Dim principal = "http://127.0.0.1:" & CType(mudo.LocalEndpoint, Net.IPEndPoint).Port & "/arquivo"
        Dim destino = Path.Combine(Path.GetTempPath, "dl-download-" & Guid.NewGuid.ToString("N"))
        Try
            TelaDeTeste.Executa(Sub()
                                    ' Como na janela do programa: os eventos do download chegam pela fila de mensagens
                                    SynchronizationContext.SetSynchronizationContext(New System.Windows.Forms.WindowsFormsSynchronizationContext())
                                    Try
                                        Dim d As New clsDownload
                                        ' The principal link times out after 1000 ms and the
                                        ' alternate link supplies the file, so the call succeeds.
                                        Assert.True(d.FazDownload(principal, destino, 1000, "http://localhost/arquivos/termos.html"))
                                        Assert.Contains("Termos de uso", File.ReadAllText(destino))
                                        File.Delete(destino)

                                        ' Cancelado pelo usuário: o link alternativo não é tentado
                                        Dim cancela As New System.Windows.Forms.Timer With {.Interval = 500}
                                        ' The tick runs on the message loop, as the download
                                        ' events do; stopping the timer first makes it cancel only
                                        ' once.
                                        AddHandler cancela.Tick, Sub()
                                                                     cancela.Stop()
                                                                     d.CancelaDownload()
                                                                 End Sub
                                        cancela.Start()
                                        ' The 500 ms timer cancels long before the 30000 ms
                                        ' timeout, so False here means cancelled, and the
                                        ' alternate link is not tried.
                                        Assert.False(d.FazDownload(principal, destino, 30000, "http://localhost/arquivos/termos.html"))
                                        ' Cancelling leaves no partial file at the destination.
                                        Assert.False(File.Exists(destino))
                                    Finally
                                        ' Clears the synchronization context so it does not carry
                                        ' over to other work on this thread.
                                        SynchronizationContext.SetSynchronizationContext(Nothing)
                                    End Try
                                End Sub)
        Finally
            ' Stops the silent listener even when the assertions fail.
            mudo.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub GeNaoLocalizadoNoTempo()
        Dim naoLocalizado As New ManualResetEvent(False)
        Dim ge As New clsGE(False, 2)
        ' The handler ignores its arguments and only signals that the event fired.
        AddHandler ge.GeNaoLocalizado, Sub(lista, t) naoLocalizado.Set()
        ge.IniciaMonitoramentoGE()
        Try
            ' The 30-second limit makes the test fail instead of hanging if the event never fires.
            Assert.True(naoLocalizado.WaitOne(30000))
            ' Once GeNaoLocalizado has fired, EmExecucao reports False.
            Assert.False(ge.EmExecucao)
        Finally
            ' Stops the monitoring even when an assertion fails, so it does not keep running into
            ' other tests.
            ge.EncerraMonitoramentoGE()
        End Try
    End Sub

    <Fact>
    Public Sub IniciadoDaAreaDeTrabalhoMudaParaAppDataEDeixaAtalho()
        ' Um usuário novo (HOME próprio) que baixou o DralaLio.exe na área de trabalho
        Dim casa = Path.Combine(Path.GetTempPath, "dl-home-" & Guid.NewGuid.ToString("N"))
        Dim desktop = Path.Combine(casa, "Desktop")
        Directory.CreateDirectory(desktop)
        Dim origem = Path.GetDirectoryName(GetType(frmNovo).Assembly.Location)
        File.Copy(Path.Combine(origem, "DralaLio.exe"), Path.Combine(desktop, "DralaLio.exe"))
        ' EnvironmentVariables only reach the child process when UseShellExecute is False.
        Dim si As New ProcessStartInfo("mono", """" & Path.Combine(desktop, "DralaLio.exe") & """ /noupdate") With {.UseShellExecute = False}
        si.EnvironmentVariables("HOME") = casa
        ' With the XDG variables removed, the application data folder is taken from the new HOME,
        ' which gives casa/.config as checked below.
        si.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
        si.EnvironmentVariables.Remove("XDG_DATA_HOME")
        Dim p = Process.Start(si)
        Try
            Assert.True(p.WaitForExit(120000))
            Dim appData = Path.Combine(casa, ".config", "DralaLio")
            Assert.True(File.Exists(Path.Combine(desktop, "DralaLio.lnk")))
            ' The shortcut text written by Atalho.Save puts TargetPath on its Exec line, so the
            ' new executable's path appears in the file.
            Assert.Contains(Path.Combine(appData, "DralaLio.exe"), File.ReadAllText(Path.Combine(desktop, "DralaLio.lnk")))
            ' The copy into the new folder can finish after the first process exits; this waits up
            ' to 100 × 200 ms = 20 s.
            For i = 1 To 100
                If File.Exists(Path.Combine(appData, "DralaLio.exe")) Then Exit For
                Thread.Sleep(200)
            Next
            Assert.True(File.Exists(Path.Combine(appData, "DralaLio.exe")))
        Finally
            ' Encerra a instância que o atualizador iniciou na nova pasta
            Thread.Sleep(2000)
            ' Any process whose /proc command line mentions the temporary HOME came from this
            ' test; processes that exit or cannot be read throw, and those errors are ignored.
            For Each outro In Process.GetProcesses()
                Try
                    If File.ReadAllText("/proc/" & outro.Id & "/cmdline").Contains(casa) Then outro.Kill()
                Catch
                End Try
            Next
        End Try
    End Sub

End Class
