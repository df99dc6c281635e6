Imports System.Reflection
Imports System.Threading

' Jobs do mensageiro e da qualidade da conexão (L7–L14) pelo código da janela principal.
Public Class SincronizacaoTests

    ''' <summary>
    ''' Sets a private instance field by reflection; GetField returns Nothing for an unknown name,
    ''' so a wrong name fails with a null reference.
    ''' </summary>
    Private Shared Sub Campo(f As Object, nome As String, valor As Object)
        f.GetType.GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(f, valor)
    End Sub

    <Fact>
    Public Sub RetDaPastaCnabVaiAoServidorEViraEnviado()
        Dim servidor As MensageiroClient = Nothing
        ' Conecta returns the connected client and fills servidor with the receiving side.
        Dim cliente = MensageiroTests.Conecta(servidor)
        ' Each run gets its own temporary folder, and the receiving side writes to the same path
        ' plus "-servidor".
        Dim origem = Path.Combine(Path.GetTempPath, "dl-cnab-" & Guid.NewGuid.ToString("N")), destino = origem & "-servidor"
        Directory.CreateDirectory(origem)
        ' The receiving side accepts any file name into destino as a Bancos folder.
        servidor.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, destino, New List(Of String) From {"*"}))
        Dim recebidos As New List(Of String)
        AddHandler servidor.ArquivoRecebido, Sub(s, a, p, sp) recebidos.Add(Path.GetFileName(a))
        File.WriteAllText(Path.Combine(origem, "CB150101.RET"), "retorno 1")
        File.WriteAllText(Path.Combine(origem, "CB150102.RET"), "retorno 2")
        ' nota.xml must be left alone, because the watched folder below lists only .RET.
        File.WriteAllText(Path.Combine(origem, "nota.xml"), "<nfe/>")

        ' Como o programa faz para a pasta CNAB das configurações (só .RET)
        Dim f = TelaDeTeste.JanelaPrincipal()
        ' MonitoraArquivos runs on the interface thread, as it does in the program.
        TelaDeTeste.Executa(Sub() f.MonitoraArquivos(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, origem, New List(Of String) From {".RET"}), cliente))
        ' Waits up to 20 seconds, 100 times 200 ms, for both files to arrive and both originals to
        ' be renamed.
        For i = 1 To 100
            If recebidos.Count = 2 AndAlso Directory.GetFiles(origem, "*.enviado").Length = 2 Then Exit For
            Thread.Sleep(200)
        Next
        Assert.Equal({"CB150101.RET", "CB150102.RET"}, recebidos.OrderBy(Function(a) a))
        Assert.Equal("retorno 2", File.ReadAllText(Path.Combine(destino, "CB150102.RET")))
        Assert.True(File.Exists(Path.Combine(origem, "CB150101.RET.enviado")))
        ' A sent file is renamed with .enviado appended, so no file keeps its original name.
        Assert.False(File.Exists(Path.Combine(origem, "CB150101.RET")))
        Assert.True(File.Exists(Path.Combine(origem, "nota.xml")))
        cliente.Desconecta()
    End Sub

    <Fact>
    Public Sub DesligarCnabELigarNfeNaMesmaGravacaoMonitoraANfe()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = MensageiroTests.Conecta(servidor)
        Dim f = TelaDeTeste.JanelaPrincipal()
        Dim configuracao = Global.DralaLio.My.Settings
        ' My.Settings is shared by all tests, so both flags are saved here and restored in
        ' Finally.
        Dim antes = {configuracao.SincronizarBancos, configuracao.SincronizarNfe}
        configuracao.PastaBancos = "/tmp/dl-bancos"
        configuracao.PastaNfe = "/tmp/dl-nfe"
        configuracao.SincronizarBancos = False
        configuracao.SincronizarNfe = True
        ' The client already watches the bank folder, as if bank sync had been on before this
        ' save.
        cliente.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, "/tmp/dl-bancos", New List(Of String) From {".RET"}))
        ' The private method updates the folders of Module1.Mensageiro, so the test client is put
        ' there.
        Module1.Mensageiro = cliente
        Try
            TelaDeTeste.Executa(Sub() f.GetType.GetMethod("AtualizaPastasSincronizadas", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing))
            ' After one update only the Xml folder remains, with the NF-e path as its server
            ' folder; the bank folder was removed in the same pass.
            Assert.Equal({"Xml"}, cliente.PastasMonitoradas.Select(Function(p) p.TipoPasta.ToString))
            Assert.Equal("/tmp/dl-nfe", cliente.PastasMonitoradas(0).PastaServidor)
        Finally
            configuracao.SincronizarBancos = antes(0)
            configuracao.SincronizarNfe = antes(1)
            Module1.Mensageiro = Nothing
            cliente.Desconecta()
        End Try
    End Sub

    <Fact>
    Public Sub BotoesAdministrativosEStatusPedemAoServicoDeIntegracao()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = MensageiroTests.Conecta(servidor)
        Dim pedidos As New List(Of String)
        ' Six requests are expected: one for each of the four buttons and two from the status
        ' label click.
        Dim chegaram As New CountdownEvent(6)
        AddHandler servidor.MensagemRecebida, Sub(s, h, m)
                                                  ' The handler can run on other threads, so adding to
                                                  ' the list is locked.
                                                  SyncLock pedidos
                                                      pedidos.Add(m)
                                                  End SyncLock
                                                  chegaram.Signal()
                                              End Sub
        Dim f = TelaDeTeste.JanelaPrincipal()
        Module1.Mensageiro = cliente
        Try
            TelaDeTeste.Executa(Sub()
                                    ' O que os cliques nos botões e no status do mensageiro executam
                                    Dim clique = f.GetType.GetMethod("ItemBarraFerramentasClicado", BindingFlags.Instance Or BindingFlags.NonPublic)
                                    For Each botao In {f.btnExplorer, f.btnCmd, f.btnCertificados, f.btnInetcpl}
                                        clique.Invoke(f, {botao, EventArgs.Empty})
                                    Next
                                    f.GetType.GetMethod("lblStatusMensageiro_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.lblStatusMensageiro, EventArgs.Empty})
                                End Sub)
            Assert.True(chegaram.Wait(20000))
            ' The order is checked too: the four buttons in click order, then the status label's
            ' two requests.
            Assert.Equal({"OpenWindowsExplorer", "OpenCommandPrompt", "OpenCertMgr", "OpenInetcpl", "PegaStatusPastasMonitoradas", "PegaHistoricoMensagens"}, pedidos)
        Finally
            Module1.Mensageiro = Nothing
            cliente.Desconecta()
        End Try
    End Sub

    <Fact>
    Public Sub PainelDeQualidadeMostraEstatisticasEAvaliacao()
        Dim f = TelaDeTeste.JanelaPrincipal()
        Dim pings As New DataTable("ping")
        pings.Columns.Add("Data", GetType(Date))
        pings.Columns.Add("Endereco", GetType(String))
        pings.Columns.Add("Tempo", GetType(Long))
        pings.Columns.Add("Mensagem", GetType(String))
        ' Only rows for the UrlTS address count: 4 sent, 3 with a time, 1 timed out; minimum 20,
        ' maximum 60, mean of 20, 40 and 60 is 40. The other host's 500 ms row is left out, and
        ' all rows fall within the last minute.
        pings.Rows.Add(Now.AddSeconds(-40), "ts1.servidor-app.example", 20, "Success")
        pings.Rows.Add(Now.AddSeconds(-30), "ts1.servidor-app.example", DBNull.Value, "TimedOut")
        pings.Rows.Add(Now.AddSeconds(-20), "ts1.servidor-app.example", 40, "Success")
        pings.Rows.Add(Now.AddSeconds(-10), "ts1.servidor-app.example", 60, "Success")
        pings.Rows.Add(Now.AddSeconds(-5), "fornecedor.example", 500, "Success")
        TelaDeTeste.Executa(Sub()
                                Campo(f, "dtPing", pings)
                                Campo(f, "UrlTS", "ts1.servidor-app.example")
                                f.GetType.GetMethod("AtualizaQualidadeConexao", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
                                Assert.Equal("4", f.lblPingsEnviados.Text)
                                Assert.Equal("3", f.lblPingsRecebidos.Text)
                                Assert.Equal("1", f.lblPingsPerdidos.Text)
                                Assert.Equal("20", f.lblPingMinimo.Text)
                                Assert.Equal("60", f.lblPingMaximo.Text)
                                Assert.Equal("40", f.lblMediaUltimoMinuto.Text)
                                ' A 40 ms mean with one ping lost out of four must be rated
                                ' "Razoável".
                                Assert.Equal("Razoável", f.lblQualidadeConexao.Text)
                            End Sub)
    End Sub

    ''' <summary>
    ''' A client whose file send always throws, to drive the error path of MonitoraArquivos.
    ''' </summary>
    Private Class MensageiroSemRede
        Inherits MensageiroClient
        Public Overrides Sub EnviaArquivo(Arquivo As String, Optional Pasta As String = "", Optional ApagaArquivoAposTransferencia As Boolean = False, Optional subPasta As String = "")
            Throw New IOException("Falha de rede")
        End Sub
    End Class

    <Fact>
    Public Sub FalhaAoEnviarArquivoDaPastaEInformada()
        Dim f = TelaDeTeste.JanelaPrincipal()
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-cnab-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        File.WriteAllText(Path.Combine(pasta, "CB0303.RET"), "retorno")
        ' ErrosNoLog collects the error texts the main window's log records while the monitoring
        ' runs.
        Dim erros = TelaDeTeste.ErrosNoLog(Sub() TelaDeTeste.Executa(Sub() f.MonitoraArquivos(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, pasta, New List(Of String) From {".RET"}), New MensageiroSemRede())))
        ' The logged error must name the file and carry the exception's message.
        Assert.Contains(erros, Function(t) t.Contains("CB0303.RET") AndAlso t.Contains("Falha de rede"))
    End Sub

    <Fact>
    Public Sub ArquivoDePingCortadoERecuperado()
        Dim f = TelaDeTeste.JanelaPrincipal()
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-ping-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        ' The truncated file lacks the closing DocumentElement tag; the empty one has no data to
        ' recover.
        Dim cortado = Path.Combine(pasta, "cortado.xml"), vazio = Path.Combine(pasta, "vazio.xml")
        ' Gravação interrompida logo depois de um ping
        File.WriteAllText(cortado, "<?xml version=""1.0"" standalone=""yes""?><DocumentElement><ping><Endereco>ts1.servidor-app.example</Endereco><Tempo>20</Tempo></ping>")
        File.WriteAllText(vazio, "")
        TelaDeTeste.Executa(Sub()
                                Dim recupera = f.GetType.GetMethod("RecuperaArquivoPing", BindingFlags.Instance Or BindingFlags.NonPublic)
                                ' RecuperaArquivoPing must return True for the truncated file and
                                ' False for the empty one.
                                Assert.True(CBool(recupera.Invoke(f, {cortado})))
                                Assert.False(CBool(recupera.Invoke(f, {vazio})))
                            End Sub)
        Dim lido As New DataSet
        lido.ReadXml(cortado)
        ' After recovery the file parses, and with no schema in the file the DataSet reads Tempo
        ' as the text "20".
        Assert.Equal("20", lido.Tables("ping").Rows(0)("Tempo"))
        ' O que não se recuperou fica livre para ser excluído
        File.Open(vazio, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        ' FileShare.None fails if any handle is still open, and FileMode.Open fails if the file is
        ' missing, so vazio.tmp must exist after the failed recovery and neither file may stay
        ' open.
        File.Open(Path.Combine(pasta, "vazio.tmp"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

End Class
