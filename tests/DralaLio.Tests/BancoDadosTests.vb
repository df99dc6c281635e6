Imports MySql.Data.MySqlClient

' BancoDados contra o MariaDB de teste (banco lanrinex, conta do programa).
Public Class BancoDadosTests

    <Fact>
    Public Sub GravaNovoCodigoEAbreTabelaIdaEVolta()
        BancoDados.ExecutaInstrucaoSQL("delete from DralaLioServidores where Servidor like 'teste-bd-%'")
        Dim dt = BancoDados.AbreTabela("DralaLioServidores", "select * from DralaLioServidores where Servidor like 'teste-bd-%'")
        For i = 1 To 2
            Dim dr = dt.NewRow
            dr("Servidor") = "teste-bd-" & i
            dr("UltimoTesteAcesso") = New Date(2026, 1, i)
            dt.Rows.Add(dr)
        Next
        Assert.True(BancoDados.Grava(dt))

        ' Grava usa a chave primária para atualizar e excluir
        dt = BancoDados.AbreTabela("DralaLioServidores", "select * from DralaLioServidores where Servidor like 'teste-bd-%' order by Servidor")
        Assert.Equal(2, dt.Rows.Count)
        dt.Rows(0)("UltimoTesteAcesso") = New Date(2026, 2, 3)
        dt.Rows(1).Delete()
        BancoDados.Grava(dt)
        dt = BancoDados.AbreTabela("DralaLioServidores", "select * from DralaLioServidores where Servidor like 'teste-bd-%'")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(New Date(2026, 2, 3), CDate(dt.Rows(0)("UltimoTesteAcesso")))

        Dim maior = CLng(BancoDados.AbreTabela("Log", "select coalesce(max(Codigo), 0) as m from Log").Rows(0)("m"))
        Assert.Equal(maior + 1, BancoDados.NovoCodigo("Log", "Codigo"))
    End Sub

    <Fact>
    Public Sub ExecutaInstrucaoSQLDevolveErroNaMensagem()
        Dim cmd As New MySqlCommand("insert into Log (Codigo, Acao) values (@c, @a)")
        Dim codigo = BancoDados.NovoCodigo("Log", "Codigo")
        cmd.Parameters.AddWithValue("@c", codigo)
        cmd.Parameters.AddWithValue("@a", "teste")
        Assert.True(BancoDados.ExecutaInstrucaoSQL(cmd))
        Assert.Equal(1, BancoDados.AbreTabela("Log", "select * from Log where Codigo = " & codigo).Rows.Count)

        ' Chave repetida: a versão de texto não lança, devolve False e a mensagem
        Dim mensagem As String = ""
        Assert.False(BancoDados.ExecutaInstrucaoSQL("insert into Log (Codigo, Acao) values (" & codigo & ", 'x')", mensagem))
        Assert.Contains("db1.example/lanrinex", mensagem)

        ' A lista roda numa transação: a falha desfaz o que já tinha rodado
        Dim novo = codigo + 1
        Assert.ThrowsAny(Of Exception)(Function() BancoDados.ExecutaInstrucaoSQL(New List(Of String) From {
            "insert into Log (Codigo, Acao) values (" & novo & ", 'a')",
            "insert into Log (Codigo, Acao) values (" & codigo & ", 'b')"}))
        Assert.Equal(0, BancoDados.AbreTabela("Log", "select * from Log where Codigo = " & novo).Rows.Count)
    End Sub

End Class
