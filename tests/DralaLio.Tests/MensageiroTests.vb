Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

' Dois MensageiroClient num socket local: um conecta como o cliente do programa, o outro é
' aceito em modo servidor por iniciarCliente, como faz o serviço de integração.
Public Class MensageiroTests

    ''' <summary>
    ''' Limit in milliseconds for every wait in these tests, 20 s.
    ''' </summary>
    Private Const Espera As Integer = 20000

    ''' <summary>
    ''' Returns the connected client and hands back, through servidor, the peer accepted on the
    ''' listening side.
    ''' </summary>
    Friend Shared Function Conecta(ByRef servidor As MensageiroClient) As MensageiroClient
        ' Port 0 gives a free port, so tests do not collide.
        Dim ouvinte As New TcpListener(IPAddress.Loopback, 0)
        ouvinte.Start()
        Dim cliente As New MensageiroClient("127.0.0.1", CType(ouvinte.LocalEndpoint, IPEndPoint).Port)
        cliente.DadosConexao.NomeUsuario = "00042.ana"
        cliente.DadosConexao.SessionId = 7
        cliente.DadosConexao.CodigoCliente = 42
        cliente.DadosConexao.VersaoClient = "2.2.0.0"
        ' The client connects first, so AcceptTcpClient finds a pending connection; done the other
        ' way round on this single thread, the accept would wait forever.
        Assert.True(cliente.Conecta())
        servidor = New MensageiroClient()
        servidor.iniciarCliente(ouvinte.AcceptTcpClient(), 1)
        ' Stopping the listener does not close the connection already accepted; each pair needs
        ' only one connection.
        ouvinte.Stop()
        Return cliente
    End Function

    Private Shared Function NovaPasta() As String
        ' A GUID in the name gives each call its own folder, so runs do not share files.
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-msg-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        Return pasta
    End Function

    <Fact>
    Public Sub MensagemEWhoIamChegamAoOutroLado()
        Dim servidor As MensageiroClient = Nothing
        Dim recebida As String = Nothing
        Dim chegou As New ManualResetEvent(False)
        Dim cliente = Conecta(servidor)
        AddHandler servidor.MensagemRecebida, Sub(s, h, m)
                                                  recebida = m
                                                  chegou.Set()
                                              End Sub
        ' The handler keeps only the last message and signals on the first, so the assertion
        ' expecting the second text relies on the empty message never reaching MensagemRecebida.
        cliente.EnviaMensagem("")
        cliente.EnviaMensagem("Olá, operador")
        Assert.True(chegou.WaitOne(Espera))
        Assert.Equal("Olá, operador", recebida)
        ' whoIam veio antes, com os dados de conexão do cliente
        Assert.Equal("00042.ana", servidor.DadosConexao.NomeUsuario)
        ' These values reach the server only through the whoIam exchange, since they were set on
        ' the client alone.
        Assert.Equal(7, servidor.DadosConexao.SessionId)
        Assert.Equal(42, servidor.DadosConexao.CodigoCliente)
        cliente.Desconecta()
    End Sub

    <Fact>
    Public Sub ArquivoChegaInteiroNaPastaDoTipoEOriginalViraEnviado()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = Conecta(servidor)
        Dim origem = NovaPasta(), destino = NovaPasta()
        ' The received file goes to the server's folder for type Bancos, which accepts the .RET
        ' extension.
        servidor.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, destino, New List(Of String) From {".RET"}))
        Dim recebido As String = Nothing
        Dim chegou As New ManualResetEvent(False)
        AddHandler servidor.ArquivoRecebido, Sub(s, a, p, sp)
                                                 recebido = a
                                                 chegou.Set()
                                             End Sub
        ' A fixed seed gives the same 10000 bytes on every run, and the byte comparison below
        ' checks that none were lost or changed.
        Dim conteudo(9999) As Byte
        Call New Random(1).NextBytes(conteudo)
        Dim arquivo = Path.Combine(origem, "CB0101.RET")
        File.WriteAllBytes(arquivo, conteudo)

        ' The type travels as the enum name, Bancos, which matches the monitored folder's type.
        cliente.EnviaArquivo(arquivo, PastaMonitorada.TiposPasta.Bancos.ToString)

        Assert.True(chegou.WaitOne(Espera))
        Assert.Equal(Path.Combine(destino, "CB0101.RET"), recebido)
        Assert.Equal(conteudo, File.ReadAllBytes(recebido))
        ' The original is renamed after the send completes, so this polls for up to 100 × 100 ms =
        ' 10 s.
        For i = 1 To 100
            If File.Exists(arquivo & ".enviado") Then Exit For
            Thread.Sleep(100)
        Next
        Assert.False(File.Exists(arquivo))
        Assert.True(File.Exists(arquivo & ".enviado"))

        ' Um erro no envio (aqui, ao renomear: a cópia .enviado anterior está aberta) é informado
        Dim erro As String = Nothing
        Dim errou As New ManualResetEvent(False)
        AddHandler cliente.StatusAlterado, Sub(st)
                                               If st.StartsWith("Erro") Then
                                                   erro = st
                                                   errou.Set()
                                               End If
                                           End Sub
        Dim outro = Path.Combine(origem, "CB0102.RET")
        File.WriteAllBytes(outro, conteudo)
        ' An older .enviado already exists, and opening it below with FileShare.None makes
        ' renaming the new original fail.
        File.WriteAllText(outro & ".enviado", "anterior")
        Using aberto = File.Open(outro & ".enviado", FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            cliente.EnviaArquivo(outro, PastaMonitorada.TiposPasta.Bancos.ToString)
            ' The wait stays inside Using, so the lock is held while the send runs into the error.
            Assert.True(errou.WaitOne(Espera))
        End Using
        ' The error status names the file that failed.
        Assert.Contains("CB0102.RET", erro)
        cliente.Desconecta()
    End Sub

    <Fact>
    Public Sub ServidorEnviaArquivoParaOCliente()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = Conecta(servidor)
        Dim origem = NovaPasta(), destino = NovaPasta()
        ' With the "*" entry, the client's Desktop folder accepts a .txt file.
        cliente.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Desktop, destino, New List(Of String) From {"*"}))
        Dim chegou As New ManualResetEvent(False)
        AddHandler cliente.ArquivoRecebido, Sub(s, a, p, sp) chegou.Set()
        Thread.Sleep(500)
        Dim arquivo = Path.Combine(origem, "relatorio.txt")
        File.WriteAllText(arquivo, "relatorio")
        servidor.EnviaArquivo(arquivo, "Desktop")
        Assert.True(chegou.WaitOne(Espera))
        Assert.Equal("relatorio", File.ReadAllText(Path.Combine(destino, "relatorio.txt")))
        cliente.Desconecta()
    End Sub

    <Fact>
    Public Sub ConexaoFechadaNoMeioDoArquivoNaoDeixaArquivoParcial()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = Conecta(servidor)
        Dim destino = NovaPasta()
        servidor.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Xml, destino, New List(Of String) From {".XML"}))
        Dim cancelado As String = Nothing
        Dim aviso As New ManualResetEvent(False)
        AddHandler servidor.TransferenciaCancelada, Sub(s, a)
                                                        cancelado = a
                                                        aviso.Set()
                                                    End Sub
        Dim progresso As New ManualResetEvent(False)
        AddHandler servidor.StatusTransferencia, Sub(s, a, t, n) progresso.Set()

        ' Builds a startFile header by hand, pipe-separated: file name, declared size 10000 and
        ' type Xml.
        cliente.EnviaMensagem(clsMensageiro.Mensagens.startFile.ToString & "|nota.xml|10000|Xml|")
        ' Sends only 4096 of the 10000 declared bytes.
        cliente.EnviaMensagem(New Byte(4095) {})
        ' Waiting for progress makes sure the transfer is under way before the connection drops.
        Assert.True(progresso.WaitOne(Espera))
        ' Closes the raw socket without Desconecta, so the server sees the connection lost in the
        ' middle of the file.
        cliente.clientSocket.Close()

        Assert.True(aviso.WaitOne(Espera))
        ' TransferenciaCancelada reports the destination path, and that partial file has already
        ' been removed.
        Assert.Equal(Path.Combine(destino, "nota.xml"), cancelado)
        Assert.False(File.Exists(cancelado))
    End Sub

    <Fact>
    Public Sub QuedaDoServidorAvisaConexaoPerdida()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = Conecta(servidor)
        Dim perdida As New ManualResetEvent(False)
        AddHandler cliente.OnLostConnection, Sub(s) perdida.Set()
        ' Closing the accepted socket on the server side makes the client's connection drop.
        servidor.clientSocket.Close()

        Assert.True(perdida.WaitOne(Espera))
        ' Sem conexão, o cliente pode conectar de novo (o programa reconecta enquanto o GE roda)
        Assert.False(cliente.Conectado)
    End Sub

    <Fact>
    Public Sub DesconectaAvisaAsDuasPontas()
        Dim servidor As MensageiroClient = Nothing
        Dim cliente = Conecta(servidor)
        Dim doCliente As New ManualResetEvent(False), doServidor As New ManualResetEvent(False)
        AddHandler cliente.OnDisconnect, Sub(s) doCliente.Set()
        AddHandler servidor.OnDisconnect, Sub(s) doServidor.Set()

        ' A single Desconecta on the client raises OnDisconnect on both the client and the server.
        cliente.Desconecta()

        Assert.True(doCliente.WaitOne(Espera))
        Assert.True(doServidor.WaitOne(Espera))
    End Sub

End Class
