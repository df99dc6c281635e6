Imports MySql.Data.MySqlClient

' Banco do programa nos testes: comandos com os valores como parâmetros (@p0, @p1, ...) e as
' linhas de uma tabela lidas pelo AbreTabela do programa.
Friend Module BancoDeTeste

    Friend Function ExecutaSQL(sql As String, ParamArray valores() As Object) As Boolean
        Dim cmd As New MySqlCommand(sql)
        cmd.Parameters.AddRange(valores.Select(Function(v, i) New MySqlParameter("@p" & i, v)).ToArray)
        Return BancoDados.ExecutaInstrucaoSQL(cmd)
    End Function

    Friend Function Linhas(tabela As String, condicao As Func(Of DataRow, Boolean)) As List(Of DataRow)
        Return BancoDados.AbreTabela(tabela).Rows.Cast(Of DataRow).Where(condicao).ToList
    End Function

End Module
