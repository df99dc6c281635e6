' Stand-in para os servidores do fornecedor, num só programa:
' - HTTP na porta 80: os serviços SOAP /ge-web/dralalio.asmx (dralalio1Soap) e
'   /services/services.asmx (servicesSoap), os arquivos de /arquivos/ e a página dos termos;
' - o serviço de integração na porta TCP 9000, feito com o MensageiroClient do programa;
' - um receptor SMTP que guarda cada mensagem como arquivo .eml.
' Os dados vêm das tabelas do MariaDB (BancoDados do programa). Pasta de dados: primeiro
' argumento (arquivos/, emails/, sessoes/, usuarios.xml).
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.Serialization
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports MySql.Data.MySqlClient
Imports DralaLio

Module Servidor

    Private Const Tns As String = "http://tempuri.org/"
    Friend PastaDados As String
    Private PortaHttp As Integer = 80, PortaSmtp As Integer = 25
    Friend PortaIntegracao As Integer = 9000

    Sub Main(args As String())
        PastaDados = Path.GetFullPath(If(args.Length > 0, args(0), "."))
        If args.Length > 1 Then PortaHttp = CInt(args(1))
        If args.Length > 2 Then PortaIntegracao = CInt(args(2))
        If args.Length > 3 Then PortaSmtp = CInt(args(3))
        Directory.CreateDirectory(Path.Combine(PastaDados, "arquivos"))
        Directory.CreateDirectory(Path.Combine(PastaDados, "emails"))
        Inicia(AddressOf Integracao.Escuta, "integracao")
        Inicia(AddressOf Smtp, "smtp")
        Http()
    End Sub

    Private Sub Inicia(rotina As ThreadStart, nome As String)
        Dim t As New Thread(rotina) With {.IsBackground = True, .Name = nome}
        t.Start()
    End Sub

    Friend Sub Registra(texto As String)
        Console.WriteLine(Format(Now, "dd/MM/yyyy HH:mm:ss") & " " & texto)
    End Sub

#Region "HTTP"

    Private Sub Http()
        Dim ouvinte As New HttpListener
        ouvinte.Prefixes.Add("http://*:" & PortaHttp & "/")
        ouvinte.Start()
        Registra("HTTP na porta " & PortaHttp)
        Do
            Dim ctx = ouvinte.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Atende(ctx))
        Loop
    End Sub

    Private Sub Atende(ctx As HttpListenerContext)
        Try
            Dim caminho = ctx.Request.Url.AbsolutePath.ToLower
            If ctx.Request.HttpMethod = "POST" AndAlso caminho.EndsWith(".asmx") Then
                Dim pedido = XDocument.Load(ctx.Request.InputStream)
                Dim operacao = pedido.Descendants().First(Function(e) e.Name.LocalName = "Body").Elements().First()
                Dim valores = operacao.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
                Registra("SOAP " & caminho & " " & operacao.Name.LocalName)
                Dim resultado = If(caminho.StartsWith("/services/"), Servicos.Executa(operacao.Name.LocalName, valores), Dralalio.Executa(operacao.Name.LocalName, valores))
                Responde(ctx, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes(Envelope(operacao.Name.LocalName, resultado)))
            ElseIf caminho.StartsWith("/mensagem") Then
                ' Mensagem de um operador para os clientes conectados (usuario= filtra pelo login)
                Dim enviados = Integracao.EnviaMensagemOperador(ctx.Request.QueryString("usuario"), ctx.Request.QueryString("texto"))
                Responde(ctx, "text/plain", Encoding.UTF8.GetBytes(enviados.ToString))
            Else
                Dim arquivo = Path.Combine(PastaDados, "arquivos", Path.GetFileName(ctx.Request.Url.AbsolutePath))
                If caminho.EndsWith(".connect") AndAlso Not File.Exists(arquivo) Then arquivo = Path.Combine(PastaDados, "arquivos", "modelo.connect")
                If caminho.EndsWith(".html") Then arquivo = Path.Combine(PastaDados, "arquivos", "termos.html")
                If File.Exists(arquivo) Then
                    Registra("GET " & caminho)
                    Responde(ctx, If(caminho.EndsWith(".html"), "text/html; charset=utf-8", "application/octet-stream"), File.ReadAllBytes(arquivo))
                Else
                    ctx.Response.StatusCode = 404
                    ctx.Response.Close()
                End If
            End If
        Catch ex As Exception
            Registra("Erro: " & ex.Message)
            Try
                ctx.Response.StatusCode = 500
                Responde(ctx, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault></soap:Body></soap:Envelope>"))
            Catch
            End Try
        End Try
    End Sub

    Private Sub Responde(ctx As HttpListenerContext, tipo As String, dados As Byte())
        ctx.Response.ContentType = tipo
        ctx.Response.KeepAlive = False
        ctx.Response.ContentLength64 = dados.Length
        ctx.Response.OutputStream.Write(dados, 0, dados.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>
    ''' Resposta SOAP document/literal: &lt;OpResponse&gt;&lt;OpResult&gt;valor&lt;/OpResult&gt;.
    ''' Objetos são serializados pelo DataContractSerializer com os tipos do próprio proxy.
    ''' </summary>
    Private Function Envelope(operacao As String, resultado As Object) As String
        Dim sb As New StringBuilder
        Using w = XmlWriter.Create(sb, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            w.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            w.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            w.WriteStartElement(operacao & "Response", Tns)
            If TypeOf resultado Is String OrElse resultado Is Nothing OrElse resultado.GetType.IsPrimitive Then
                w.WriteStartElement(operacao & "Result", Tns)
                If TypeOf resultado Is Boolean Then
                    w.WriteString(If(CBool(resultado), "true", "false"))
                ElseIf resultado IsNot Nothing Then
                    w.WriteString(resultado.ToString)
                End If
                w.WriteEndElement()
            Else
                Dim s As New DataContractSerializer(resultado.GetType, operacao & "Result", Tns)
                s.WriteObject(w, resultado)
            End If
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return "<?xml version=""1.0"" encoding=""utf-8""?>" & sb.ToString
    End Function

#End Region

#Region "SMTP"

    Private Sub Smtp()
        Dim ouvinte As New TcpListener(IPAddress.Any, PortaSmtp)
        ouvinte.Start()
        Registra("SMTP na porta " & PortaSmtp)
        Do
            Dim cliente = ouvinte.AcceptTcpClient()
            ThreadPool.QueueUserWorkItem(Sub() SessaoSmtp(cliente))
        Loop
    End Sub

    ''' <summary>
    ''' Conversa SMTP mínima (sem TLS nem autenticação obrigatória): cada DATA vira um .eml.
    ''' </summary>
    Private Sub SessaoSmtp(cliente As TcpClient)
        Using cliente
            Dim fluxo = cliente.GetStream()
            Dim leitor As New StreamReader(fluxo, Encoding.ASCII)
            Dim escritor As New StreamWriter(fluxo, Encoding.ASCII) With {.AutoFlush = True, .NewLine = vbCrLf}
            escritor.WriteLine("220 smtp stand-in")
            Dim de = "", para As New List(Of String)
            Do
                Dim linha = leitor.ReadLine()
                If linha Is Nothing Then Exit Do
                Dim comando = linha.ToUpper
                If comando.StartsWith("EHLO") Then
                    escritor.WriteLine("250-smtp stand-in")
                    escritor.WriteLine("250 AUTH LOGIN PLAIN")
                ElseIf comando.StartsWith("AUTH LOGIN") Then
                    ' Both answer lines are read and then ignored, and 235 is always sent, whereas
                    ' a standard SMTP server checks the credentials and rejects bad ones.
                    escritor.WriteLine("334 VXNlcm5hbWU6")
                    leitor.ReadLine()
                    escritor.WriteLine("334 UGFzc3dvcmQ6")
                    leitor.ReadLine()
                    escritor.WriteLine("235 ok")
                ElseIf comando.StartsWith("MAIL FROM:") Then
                    de = linha.Substring(10).Trim
                    para.Clear()
                    escritor.WriteLine("250 ok")
                ElseIf comando.StartsWith("RCPT TO:") Then
                    para.Add(linha.Substring(8).Trim)
                    escritor.WriteLine("250 ok")
                ElseIf comando = "DATA" Then
                    escritor.WriteLine("354 fim com .")
                    Dim corpo As New StringBuilder
                    Do
                        Dim l = leitor.ReadLine()
                        If l Is Nothing OrElse l = "." Then Exit Do
                        corpo.AppendLine(If(l.StartsWith(".."), l.Substring(1), l))
                    Loop
                    Dim arquivo = Path.Combine(PastaDados, "emails", Format(Now, "yyyyMMddHHmmssfff") & "-" & Guid.NewGuid.ToString("N").Substring(0, 6) & ".eml")
                    File.WriteAllText(arquivo, "X-Envelope-From: " & de & vbCrLf & "X-Envelope-To: " & Join(para.ToArray, ", ") & vbCrLf & corpo.ToString)
                    Registra("E-mail recebido para " & Join(para.ToArray, ", ") & ": " & arquivo)
                    escritor.WriteLine("250 ok")
                ElseIf comando = "QUIT" Then
                    escritor.WriteLine("221 tchau")
                    Exit Do
                Else
                    ' Every command not handled above, known or not, gets 250 ok here, whereas a
                    ' standard SMTP server answers an unrecognized command with an error code.
                    escritor.WriteLine("250 ok")
                End If
            Loop
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Lê os campos de um argumento "chave": data|campo1|campo2..., cifrado como GeraChave.
    ''' </summary>
    Friend Function LeChave(chave As String, segredo As String) As String()
        Return clsCriptografia.DescriptografaString(chave, segredo).Split("|"c).Skip(1).ToArray
    End Function

    Friend Function Parametro(sql As String, ParamArray valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql)
        For i = 0 To valores.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Return cmd
    End Function

    Friend Function Consulta(tabela As String, sql As String, ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable(tabela)
        Using cn As New MySqlConnection(BancoDados.StringConexao())
            Dim cmd = Parametro(sql, valores)
            cmd.Connection = cn
            Call New MySqlDataAdapter(cmd).Fill(dt)
        End Using
        Return dt
    End Function

End Module
