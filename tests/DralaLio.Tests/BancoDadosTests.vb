' BancoDados contra o MariaDB de teste (banco lanrinex, conta do programa).
Public Class BancoDadosTests

    ''' <summary>
    ''' Round trip through AbreTabela and Grava: inserts two rows, reads them back, then updates one
    ''' and deletes the other through a fresh read, and finally checks NovoCodigo against the
    ''' table's maximum.
    ''' </summary>
    <Fact>
    Public Sub GravaNovoCodigoEAbreTabelaIdaEVolta()
        ' Clears rows left by an earlier run, so the Select below finds exactly the two rows
        ' inserted here; the like pattern limits the delete to this test's servers.
        ExecutaSQL("delete from DralaLioServidores where Servidor like @p0", "teste-bd-%")
        Dim dt = BancoDados.AbreTabela("DralaLioServidores")
        For i = 1 To 2
            Dim dr = dt.NewRow
            dr("Servidor") = "teste-bd-" & i
            dr("UltimoTesteAcesso") = New Date(2026, 1, i)
            dt.Rows.Add(dr)
        Next
        Assert.True(BancoDados.Grava(dt))

        ' Grava usa a chave primária para atualizar e excluir
        dt = BancoDados.AbreTabela("DralaLioServidores")
        ' Reading the table again brings the rows back unchanged, so the edit becomes an update
        ' and Delete becomes a delete rather than new inserts; sorting by Servidor puts teste-bd-1
        ' first.
        Dim selecionadas = dt.Select("Servidor like 'teste-bd-%'", "Servidor")
        Assert.Equal(2, selecionadas.Length)
        selecionadas(0)("UltimoTesteAcesso") = New Date(2026, 2, 3)
        selecionadas(1).Delete()
        BancoDados.Grava(dt)
        ' Reads the database again instead of dt, so the assertion sees what Grava actually wrote:
        ' one row left, with the new date.
        Dim restantes = Linhas("DralaLioServidores", Function(r) r("Servidor").ToString.StartsWith("teste-bd-"))
        Assert.Equal(New Date(2026, 2, 3), CDate(Assert.Single(restantes)("UltimoTesteAcesso")))

        ' coalesce turns the max of an empty Log into 0, so NovoCodigo is expected to be 1 there;
        ' with a highest Codigo of 41 it would be 42.
        Dim maior = CLng(BancoDados.AbreTabela("Log", "select coalesce(max(Codigo), 0) as m from Log").Rows(0)("m"))
        Assert.Equal(maior + 1, BancoDados.NovoCodigo("Log", "Codigo"))
    End Sub

    <Fact>
    Public Sub ExecutaInstrucaoSQLDevolveErroNaMensagem()
        Dim codigo = BancoDados.NovoCodigo("Log", "Codigo")
        Assert.True(ExecutaSQL("insert into Log (Codigo, Acao) values (@p0, @p1)", codigo, "teste"))
        Assert.Single(Linhas("Log", Function(r) CLng(r("Codigo")) = codigo))

        ' Chave repetida: a versão de texto não lança, devolve False e a mensagem
        Dim mensagem As String = ""
        ' The select copies the row with the highest Codigo, so the insert always repeats an
        ' existing key, since the insert above left at least one row.
        Assert.False(BancoDados.ExecutaInstrucaoSQL("insert into Log (Codigo, Acao) select Codigo, Acao from Log order by Codigo desc limit 1", mensagem))
        Assert.Contains("db1.example/lanrinex", mensagem)

        ' A lista roda numa transação: a falha desfaz o que já tinha rodado
        Assert.ThrowsAny(Of Exception)(Function() BancoDados.ExecutaInstrucaoSQL(New List(Of String) From {
            "insert into Log (Codigo, Acao) select Codigo + 1, Acao from Log order by Codigo desc limit 1",
            "insert into Log (Codigo, Acao) select Codigo, Acao from Log order by Codigo desc limit 1"}))
        ' The first statement would have inserted codigo + 1; finding no such row shows it was
        ' undone when the second statement failed.
        Assert.Empty(Linhas("Log", Function(r) CLng(r("Codigo")) = codigo + 1))
    End Sub

    <Fact>
    Public Sub GravacaoQueFalhaDevolveAConexao()
        ' Counts server sessions of the program's account; a connection left open after a failure
        ' stays in this count.
        Dim conexoes = Function() CInt(BancoDados.AbreTabela("processlist", "select count(*) as n from information_schema.processlist where user = 'usuario_app'").Rows(0)("n"))
        Dim codigo = BancoDados.NovoCodigo("Log", "Codigo")
        ExecutaSQL("insert into Log (Codigo, Acao) values (@p0, @p1)", codigo, "existente")
        Dim antes = conexoes()
        For i = 1 To 3
            ' Chave repetida em cada forma de gravar
            Assert.ThrowsAny(Of Exception)(Function() BancoDados.ExecutaInstrucaoSQL(New List(Of String) From {"insert into Log (Codigo, Acao) select Codigo, Acao from Log order by Codigo desc limit 1"}))
            Dim dt = BancoDados.AbreTabela("Log", "select * from Log where Codigo = -1")
            ' Values go in column order; Codigo repeats the row inserted above, so saving this row
            ' fails on the duplicate key.
            dt.Rows.Add(codigo, DBNull.Value, "repetido")
            Assert.ThrowsAny(Of Exception)(Function() BancoDados.Grava(dt))
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ' The same failing table, now inside a DataSet, exercises the DataSet overload of
            ' Grava.
            Assert.ThrowsAny(Of Exception)(Function() BancoDados.Grava(ds))
        Next
        ' Sem devolver, cada falha prenderia uma conexão (9)
        Assert.InRange(conexoes() - antes, -9, 2)
    End Sub

End Class
