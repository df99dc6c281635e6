' Serviço de integração do stand-in (porta TCP 9000): cada cliente aceito é um
' MensageiroClient em modo servidor. Responde a MonitoraPasta enviando os arquivos novos da
' pasta da sessão, grava os arquivos recebidos (Bancos e Xml) em sessoes/<cliente>/,
' responde aos pedidos de status e de histórico e repassa as mensagens dos operadores.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports DralaLio

Module Integracao

    Private Clientes As New List(Of MensageiroClient)
    Private Historico As New Dictionary(Of MensageiroClient, List(Of String))

    Sub Escuta()
        Dim ouvinte As New TcpListener(IPAddress.Any, PortaIntegracao)
        ouvinte.Start()
        Registra("Integração na porta " & PortaIntegracao)
        Dim id As Integer = 0
        Do
            Dim socket = ouvinte.AcceptTcpClient()
            id += 1
            Dim cliente As New MensageiroClient()
            AddHandler cliente.MensagemRecebida, AddressOf MensagemRecebida
            AddHandler cliente.ArquivoRecebido, Sub(s, a, p, sp) Registra("Arquivo recebido de " & s.DadosConexao.NomeUsuario & ": " & a)
            AddHandler cliente.OnDisconnect, Sub(s) Remove(s)
            AddHandler cliente.OnLostConnection, Sub(s) Remove(s)
            SyncLock Clientes
                Clientes.Add(cliente)
                Historico(cliente) = New List(Of String)
            End SyncLock
            cliente.iniciarCliente(socket, id)
            Registra("Cliente conectado (" & id & ")")
        Loop
    End Sub

    Private Sub Remove(cliente As MensageiroClient)
        SyncLock Clientes
            Clientes.Remove(cliente)
        End SyncLock
        Registra("Cliente desconectado: " & cliente.DadosConexao.NomeUsuario)
    End Sub

    Private Sub Envia(cliente As MensageiroClient, texto As String)
        SyncLock Clientes
            Historico(cliente).Add(Format(Now, "dd/MM/yyyy HH:mm:ss") & " " & texto)
        End SyncLock
        cliente.EnviaMensagem(texto)
    End Sub

    Function EnviaMensagemOperador(usuario As String, texto As String) As Integer
        Dim alvos As List(Of MensageiroClient)
        SyncLock Clientes
            alvos = Clientes.Where(Function(c) String.IsNullOrEmpty(usuario) OrElse c.DadosConexao.NomeUsuario = usuario).ToList
        End SyncLock
        For Each c In alvos
            Envia(c, texto)
        Next
        Registra("Mensagem do operador para " & alvos.Count & " cliente(s): " & texto)
        Return alvos.Count
    End Function

    Private Sub MensagemRecebida(cliente As MensageiroClient, hora As Date, mensagem As String)
        Registra("Mensagem de " & cliente.DadosConexao.NomeUsuario & ": " & mensagem)
        Dim partes = mensagem.Split("|"c)
        Select Case partes(0)
            Case clsMensageiro.Mensagens.MonitoraPasta.ToString
                ' Destinos dos arquivos que o cliente envia (CNAB e NFe): o programa só avisa das
                ' pastas da sessão e da CNAB, mas envia também os .XML da pasta NFe
                For Each destino In {PastaMonitorada.TiposPasta.Bancos, PastaMonitorada.TiposPasta.Xml}
                    Dim pasta = Path.Combine(PastaDados, "sessoes", Format(cliente.DadosConexao.CodigoCliente, "00000"), If(destino = PastaMonitorada.TiposPasta.Bancos, "Bancos", "Nfe"))
                    Directory.CreateDirectory(pasta)
                    SyncLock cliente.PastasMonitoradas
                        If Not cliente.PastasMonitoradas.Any(Function(p) p.TipoPasta = destino) Then cliente.PastasMonitoradas.Add(New PastaMonitorada(destino, pasta, New List(Of String) From {"*"}))
                    End SyncLock
                Next
                Dim tipo As PastaMonitorada.TiposPasta = [Enum].Parse(GetType(PastaMonitorada.TiposPasta), partes(1))
                If partes(2).ToLower <> "true" OrElse tipo = PastaMonitorada.TiposPasta.Bancos OrElse tipo = PastaMonitorada.TiposPasta.Xml Then Exit Sub
                Dim sessao = If(tipo = PastaMonitorada.TiposPasta.Desktop, cliente.DadosConexao.DesktopFolder, If(tipo = PastaMonitorada.TiposPasta.Documentos, cliente.DadosConexao.DocumentsFolder, cliente.DadosConexao.DownloadsFolder))
                Dim t As New Thread(Sub() MonitoraPasta(cliente, tipo, sessao)) With {.IsBackground = True}
                t.Start()
            Case clsMensageiro.Mensagens.PegaStatusPastasMonitoradas.ToString
                Envia(cliente, "Pastas monitoradas: " & String.Join(", ", cliente.PastasMonitoradas.Select(Function(p) p.TipoPasta.ToString & " (" & p.PastaServidor & ")").Concat(Monitoradas(cliente))))
            Case clsMensageiro.Mensagens.PegaHistoricoMensagens.ToString
                Dim linhas As List(Of String)
                SyncLock Clientes
                    linhas = Historico(cliente).ToList
                End SyncLock
                Envia(cliente, "Histórico de mensagens:" & vbCrLf & If(linhas.Count = 0, "(nenhuma mensagem)", Join(linhas.ToArray, vbCrLf)))
            Case clsMensageiro.Mensagens.OpenWindowsExplorer.ToString, clsMensageiro.Mensagens.OpenCommandPrompt.ToString, clsMensageiro.Mensagens.OpenCertMgr.ToString, clsMensageiro.Mensagens.OpenInetcpl.ToString
                Registra("Pedido de " & cliente.DadosConexao.NomeUsuario & " na sessão " & cliente.DadosConexao.SessionId & ": " & partes(0))
        End Select
    End Sub

    Private Monitorando As New Dictionary(Of MensageiroClient, List(Of String))

    Private Function Monitoradas(cliente As MensageiroClient) As IEnumerable(Of String)
        SyncLock Monitorando
            Return If(Monitorando.ContainsKey(cliente), Monitorando(cliente).ToList, New List(Of String))
        End SyncLock
    End Function

    ''' <summary>
    ''' Envia ao cliente cada arquivo novo da pasta da sessão (os que já estavam lá não).
    ''' </summary>
    Private Sub MonitoraPasta(cliente As MensageiroClient, tipo As PastaMonitorada.TiposPasta, pasta As String)
        SyncLock Monitorando
            If Not Monitorando.ContainsKey(cliente) Then Monitorando(cliente) = New List(Of String)
            If Monitorando(cliente).Contains(tipo.ToString & " (" & pasta & ")") Then Exit Sub
            Monitorando(cliente).Add(tipo.ToString & " (" & pasta & ")")
        End SyncLock
        Directory.CreateDirectory(pasta)
        Dim vistos As New HashSet(Of String)(Directory.GetFiles(pasta))
        While cliente.Conectado
            For Each arquivo In Directory.GetFiles(pasta)
                If vistos.Add(arquivo) AndAlso Not arquivo.EndsWith(".enviado") Then
                    Registra("Enviando " & arquivo & " para " & cliente.DadosConexao.NomeUsuario)
                    cliente.EnviaArquivo(arquivo, tipo.ToString)
                End If
            Next
            Thread.Sleep(1000)
        End While
    End Sub

End Module
