Imports System.Threading

' O código do programa sobre os stand-ins de stubs/ (scripts/servidores.sh os inicia): o GE
' aberto pelo mstsc.exe.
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

End Class
