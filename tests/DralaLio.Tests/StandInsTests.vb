Imports System.ServiceModel
Imports System.Threading
Imports MySql.Data.MySqlClient

' O código do programa sobre os stand-ins de stubs/ (scripts/servidores.sh os inicia): o GE
' aberto pelo mstsc.exe e o serviço web do fornecedor.
Public Class StandInsTests

    <Fact>
    Public Sub ClsGEEncontraEPerdeAJanelaDoGEDoMstsc()
        Dim aberto As New ManualResetEvent(False), janelaGe As New ManualResetEvent(False), finalizado As New ManualResetEvent(False)
        Dim ge As New clsGE(True, 30)
        AddHandler ge.GeAberto, Sub(p) aberto.Set()
        AddHandler ge.hwndObtido, Sub(p) janelaGe.Set()
        AddHandler ge.GeFinalizado, Sub(p) finalizado.Set()
        Dim mstsc = Environment.GetEnvironmentVariable("PATH").Split(":"c).Select(Function(p) Path.Combine(p, "mstsc.exe")).First(AddressOf File.Exists)
        Process.Start(New ProcessStartInfo(mstsc, "GE-00099") With {.UseShellExecute = False})
        ge.IniciaMonitoramentoGE()
        Try
            ' A sessão remota aparece primeiro; a janela do GE, depois
            Assert.True(aberto.WaitOne(60000))
            Assert.True(janelaGe.WaitOne(60000))
            Assert.True(ge.EmExecucao)
            Assert.Equal("mstsc", ge._ProcessoGE.Processo.ProcessName)
            Assert.StartsWith("G.Works Enterprise - GE-00099", clsProgramas.PegaTituloJanela(ge._ProcessoGE.hwnd))
            ge._ProcessoGE.MataProcessoGe()
            Assert.True(finalizado.WaitOne(60000))
        Finally
            ge.EncerraMonitoramentoGE()
        End Try
    End Sub

    <Fact>
    Public Sub ServicoDoFornecedorRespondeCodigoDoClientePeloCnpj()
        BancoDados.ExecutaInstrucaoSQL("delete from usuario where Codigo = 9901")
        Dim cmd As New MySqlCommand("insert into usuario (Codigo, CodigoGrupo, Login, CPFCNPJ, CodigoCliente) values (9901, 11, '04252011000110', '04252011000110', 77)")
        BancoDados.ExecutaInstrucaoSQL(cmd)
        Dim ws As New webservice2.dralalio1SoapClient(New BasicHttpBinding(), New EndpointAddress("http://backup.servidor-app.example/ge-web/dralalio.asmx"))
        Assert.Equal(77, ws.PegaCodigoCliente("04.252.011/0001-10"))
        Assert.Equal("GE-00077.connect", ws.PegaNomeAtalho("04252011000110", "PC"))
        Assert.ThrowsAny(Of Exception)(Function() ws.PegaCodigoCliente("00000000000000"))
    End Sub

End Class
