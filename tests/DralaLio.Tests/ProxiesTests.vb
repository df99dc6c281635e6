Imports System.Net
Imports System.ServiceModel
Imports System.Threading

' Chamadas pelos clientes dos proxies a um servidor HTTP local que o teste atende:
' confere o pedido SOAP que o cliente escreveu e o valor que leu da resposta.
Public Class ProxiesTests

    ''' <summary>
    ''' Starts a one-request HTTP server on a random loopback port and runs the client call against
    ''' it. The response body is wrapped in a SOAP envelope before it is written. The SOAPAction
    ''' header and the request body the client sent come back through pedido, joined by a line feed.
    ''' </summary>
    Private Shared Sub Atende(resposta As String, ByRef pedido As String, chamada As Action(Of BasicHttpBinding, EndpointAddress))
        ' The port is drawn from 20000 to 39999, since the upper bound of Random.Next is excluded.
        Dim porta = New Random().Next(20000, 40000)
        Dim ouvinte As New HttpListener
        ouvinte.Prefixes.Add("http://127.0.0.1:" & porta & "/")
        ouvinte.Start()
        Dim recebido As String = Nothing
        ' GetContext blocks until the client connects, so this thread must be running before the
        ' call below; it answers exactly one request and then ends.
        Dim servidor As New Thread(Sub()
                                       Dim ctx = ouvinte.GetContext()
                                       Using r As New StreamReader(ctx.Request.InputStream)
                                           recebido = ctx.Request.Headers("SOAPAction") & vbLf & r.ReadToEnd()
                                       End Using
                                       Dim corpo = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & resposta & "</soap:Body></soap:Envelope>")
                                       ctx.Response.ContentType = "text/xml; charset=utf-8"
                                       ctx.Response.OutputStream.Write(corpo, 0, corpo.Length)
                                       ctx.Response.Close()
                                   End Sub)
        servidor.Start()
        Try
            chamada(New BasicHttpBinding(), New EndpointAddress("http://127.0.0.1:" & porta & "/ws.asmx"))
        Finally
            ' Join waits at most 10 seconds, and the listener is closed whether or not a request
            ' arrived.
            servidor.Join(10000)
            ouvinte.Close()
        End Try
        ' A lambda cannot capture a ByRef parameter, so the text goes through a local and is
        ' copied only after the join; it stays Nothing if no request was read.
        pedido = recebido
    End Sub

    <Fact>
    Public Sub WebserviceLeDadosSessao()
        Dim pedido As String = Nothing
        Dim dados As webservice.DadosSessao = Nothing
        Atende("<PegaSessaoRDPResponse xmlns=""http://tempuri.org/""><PegaSessaoRDPResult><NomeServidorTS>ts1</NomeServidorTS><IP>10.0.0.5</IP><SessionId>7</SessionId><NomeUsuario>00042.ana</NomeUsuario><PortaComunicacao>9000</PortaComunicacao></PegaSessaoRDPResult></PegaSessaoRDPResponse>",
               pedido, Sub(b, e) dados = New webservice.dralalio1SoapClient(b, e).PegaSessaoRDP(42, "PC-ANA"))
        ' The SOAPAction header must name the operation in its namespace, and the body must carry
        ' both arguments as child elements, in this order.
        Assert.Contains("http://tempuri.org/PegaSessaoRDP", pedido)
        Assert.Matches("<PegaSessaoRDP [^>]*xmlns=""http://tempuri.org/""><CodigoCliente>42</CodigoCliente><ComputerName>PC-ANA</ComputerName></PegaSessaoRDP>", pedido)
        Assert.Equal("ts1", dados.NomeServidorTS)
        ' The numeric and text elements of the response are read back into the typed fields; the
        ' IP element is not checked.
        Assert.Equal(7, dados.SessionId)
        Assert.Equal("00042.ana", dados.NomeUsuario)
        Assert.Equal(9000, dados.PortaComunicacao)
    End Sub

    <Fact>
    Public Sub Webservice2LeSistemaCliente()
        Dim pedido As String = Nothing
        Dim sistema As webservice2.clsSistemaCliente = Nothing
        Atende("<SistemaClienteResponse xmlns=""http://tempuri.org/""><SistemaClienteResult><CodigoCliente>42</CodigoCliente><DataParada>2026-12-01T08:30:00</DataParada><SistemaEmExecucao>false</SistemaEmExecucao></SistemaClienteResult></SistemaClienteResponse>",
               pedido, Sub(b, e) sistema = New webservice2.dralalio1SoapClient(b, e).SistemaCliente(42))
        Assert.Matches("<SistemaCliente [^>]*xmlns=""http://tempuri.org/""><CodigoCliente>42</CodigoCliente></SistemaCliente>", pedido)
        Assert.Equal(42L, sistema.CodigoCliente)
        ' The date-time text without a zone must become a Date with the same calendar and clock
        ' fields.
        Assert.Equal(New Date(2026, 12, 1, 8, 30, 0), sistema.DataParada)
        Assert.False(sistema.SistemaEmExecucao)
    End Sub

    <Fact>
    Public Sub ServicesLeBoolean()
        Dim pedido As String = Nothing
        Dim existe As Boolean = False
        Atende("<UsuarioExisteResponse xmlns=""http://tempuri.org/""><UsuarioExisteResult>true</UsuarioExisteResult></UsuarioExisteResponse>",
               pedido, Sub(b, e) existe = New dralalio.servicesSoapClient(b, e).UsuarioExiste("abc=="))
        Assert.Contains("http://tempuri.org/UsuarioExiste", pedido)
        ' The key is sent unchanged inside the chave element, its trailing equals signs included.
        Assert.Matches("<UsuarioExiste [^>]*xmlns=""http://tempuri.org/""><chave>abc==</chave></UsuarioExiste>", pedido)
        Assert.True(existe)
    End Sub

End Class
