Imports System.Threading

' Jobs do servidor de terminais (T1–T4) pelo código do programa, sobre o serviço web do
' stand-in e o MariaDB.
Public Class ServidorTsTests

    <Fact>
    Public Sub SenhaDoDiaErradaOuNaoNumericaERecusada()
        ' The password check refuses a wrong number, a non-numeric text and Nothing alike for
        ' client 42.
        Assert.False(frmSelecaoCliente.ValidaSenha("123", 42))
        Assert.False(frmSelecaoCliente.ValidaSenha("abc", 42))
        Assert.False(frmSelecaoCliente.ValidaSenha(Nothing, 42))
        ' Código que não é um número inteiro: recusado com mensagem
        TelaDeTeste.Executa(Sub()
                                Using frm As New frmSelecaoCliente
                                    frm.Show()
                                    TelaDeTeste.Mensagens.Clear()
                                    ' "1,5" is not an integer, so the click must show only the
                                    ' invalid-code message, which the shared interface thread
                                    ' closes and records, and Result must stay -1.
                                    frm.txtCodigo.Text = "1,5"
                                    frm.btnConectar.PerformClick()
                                    Assert.Equal({"Código do cliente inválido."}, TelaDeTeste.Mensagens)
                                    Assert.Equal(-1, frm.Result)
                                End Using
                            End Sub)
    End Sub

    ''' <summary>
    ''' Sets or clears the stop date of folder 00088, the row the next test creates for client 88.
    ''' </summary>
    Private Shared Sub DataParada(valor As Object)
        ExecutaSQL("update DralaLioPastas set DataParada = @p0 where Pasta = @p1", valor, "00088")
    End Sub

    <Fact>
    Public Sub ParadaParaManutencaoIniciaEncerraEAgenda()
        ExecutaSQL("delete from DralaLioPastas where Pasta = @p0", "00088")
        ' The row starts with a stop date one hour in the past, so the monitor must report that a
        ' maintenance stop has started.
        ExecutaSQL("insert into DralaLioPastas (Servidor, Pasta, DataParada) values (@p0, @p1, @p2)", "ts2.servidor-app.example", "00088", Now.AddHours(-1))
        ' Each event sets its own handle; the monitor works on its own, so every step waits up to
        ' 60 seconds.
        Dim iniciada As New ManualResetEvent(False), encerrada As New ManualResetEvent(False), agendada As New ManualResetEvent(False)
        Dim parada As New clsParadaParaManutencao(88)
        AddHandler parada.ParadaParaManutencaoIniciada, Sub(d) iniciada.Set()
        AddHandler parada.ParadaParaManutencaoEncerrada, Sub() encerrada.Set()
        AddHandler parada.ParadaParaManutencaoAgendada, Sub(d) agendada.Set()
        Try
            Assert.True(iniciada.WaitOne(60000))
            Assert.True(parada.ParadoParaManutencao)
            ' Data apagada: o sistema volta
            DataParada(DBNull.Value)
            Assert.True(encerrada.WaitOne(60000))
            Assert.False(parada.ParadoParaManutencao)
            ' Data futura: parada agendada
            DataParada(Now.AddDays(1))
            Assert.True(agendada.WaitOne(60000))
            Assert.False(parada.ParadoParaManutencao)
        Finally
            ' Monitoring is ended even when a wait fails, so no monitor keeps running into later
            ' tests.
            parada.EncerraMonitoramentoParadaParaManutencao()
        End Try
    End Sub

    <Fact>
    Public Sub TesteDeConexaoCarimbaOServidor()
        Dim servidor = Environment.MachineName
        ' replace into resets UltimoTesteAcesso to null for this machine, so a later non-null
        ' value can only come from the process started below.
        ExecutaSQL("replace into DralaLioServidores (Servidor, UltimoTesteAcesso) values (@p0, null)", servidor)
        Dim exe = Path.Combine(Path.GetDirectoryName(GetType(frmNovo).Assembly.Location), "DralaLio.exe")
        ' The program is run under mono with the terminal-server and connection-test switches.
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & exe & """ /servidorts /testeconexao") With {.UseShellExecute = False})
        Dim carimbo As Object = DBNull.Value
        ' Reads the row up to 120 times, half a second apart, and stops as soon as the stamp is
        ' set.
        For i = 1 To 120
            carimbo = Linhas("DralaLioServidores", Function(r) r("Servidor").ToString = servidor)(0)("UltimoTesteAcesso")
            If Not IsDBNull(carimbo) Then Exit For
            Thread.Sleep(500)
        Next
        Assert.False(IsDBNull(carimbo))
        ' The stamp must be recent: no more than five minutes before now and one minute after.
        Assert.InRange(CDate(carimbo), Now.AddMinutes(-5), Now.AddMinutes(1))
        Assert.True(p.WaitForExit(120000))
    End Sub

End Class
