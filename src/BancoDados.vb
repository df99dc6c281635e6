' Wraps MySQL access in shared helpers that build a connection string from the class constants and
' the shared database name on every call. String and single-command helpers funnel into the
' list-of-commands overload, which runs everything in one transaction and rethrows driver errors
' with server and database appended. AbreTabela reads a query into a keyed DataTable. The Grava
' overloads write row changes back through adapters built from a select on each table's name.
' Constructing an instance with a name changes the database for all later calls, because BD is
' shared.
Imports MySql.Data.MySqlClient
Public Class BancoDados

    Private Const Servidor = "db1.example"
    Private Const Usuario = "'usuario_app'"
    Private Const Senha = "SUA_SENHA_AQUI"
    ''' <summary>
    ''' Shared, so the database named here is used by every connection string built afterwards,
    ''' across all instances and static calls.
    ''' </summary>
    Private Shared BD As String = "lanrinex"


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Overwrites the shared database name rather than a per-instance one, so creating an object
    ''' with another name redirects every later call.
    ''' </summary>
    Public Sub New(NomeBanco As String)
        BD = NomeBanco
    End Sub

    ''' <summary>
    ''' Wraps one command in a one-item list so it runs through the transactional list overload,
    ''' with the same rollback and exception behaviour.
    ''' </summary>
    Public Shared Function ExecutaInstrucaoSQL(ByVal myCommand As MySqlCommand, Optional ByRef Mensagem As String = "") As Boolean
        Dim Lista As New List(Of MySqlCommand)
        Lista.Add(myCommand)
        Return ExecutaInstrucaoSQL(Lista, Mensagem)
    End Function

    ''' <summary>
    ''' Runs the commands on one fresh connection in list order. If any raises a MySqlException, the
    ''' transaction is rolled back and the connection closed, so earlier commands in the list do not
    ''' persist. A plain Exception is then thrown with the driver message plus server/database.
    ''' </summary>
    Public Shared Function ExecutaInstrucaoSQL(ByVal myCommands As List(Of MySqlCommand), Optional ByRef Mensagem As String = "") As Boolean
        Dim myConnection As New MySqlConnection(StringConexao)
        Dim myTransaction As MySqlTransaction = Nothing
        Try
            myConnection.Open()
            myTransaction = myConnection.BeginTransaction()
            For Each myCommand In myCommands
                ' The caller's command objects are modified in place, and their connection is
                ' replaced, so commands may be built without one.
                myCommand.Connection = myConnection
                myCommand.ExecuteNonQuery()
            Next

        Catch ex As MySqlException
            If myTransaction IsNot Nothing Then
                myTransaction.Rollback()
            End If
            myConnection.Close()
            Throw New Exception(ex.Message & " - " & Servidor & "/" & BD)
        End Try

        ' Reached only when the loop finished without a MySqlException, which keeps the batch
        ' all-or-nothing.
        myTransaction.Commit()
        myConnection.Close()
        myConnection.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Unlike the command overloads, this catches every exception and reports it through Mensagem
    ''' with a False result. For example, a syntax error returns False and Mensagem holds the driver
    ''' message with server/database appended.
    ''' </summary>
    Public Shared Function ExecutaInstrucaoSQL(ByVal Instrucao As String, Optional ByRef Mensagem As String = "") As Boolean
        Try
            Dim myCommand As New MySqlCommand
            myCommand.CommandText = Instrucao
            Return ExecutaInstrucaoSQL(myCommand, Mensagem)
        Catch ex As Exception
            Mensagem = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds one command per string, in order, and runs them as a single transaction. Failures
    ''' surface as exceptions carrying only the message text.
    ''' </summary>
    Public Shared Function ExecutaInstrucaoSQL(ByVal Instrucoes As List(Of String)) As Boolean
        Try


            Dim myCommands As New List(Of MySqlCommand)

            For Each Instrucao In Instrucoes
                Dim myCommand As New MySqlCommand
                myCommand.CommandText = Instrucao
                myCommands.Add(myCommand)
            Next

            Return ExecutaInstrucaoSQL(myCommands)
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' An empty strInstrucaoSQL reads the whole table. The adapter opens and closes the connection
    ''' itself during Fill, and the result is named after strTabela whatever query was run.
    ''' </summary>
    Public Shared Function AbreTabela(strTabela As String, Optional strInstrucaoSQL As String = "") As DataTable
        Dim MyDataTable As New DataTable

        If strInstrucaoSQL.Length = 0 Then
            strInstrucaoSQL = "select * from `" & strTabela & "`"
        End If

        Dim strStringConexao = StringConexao()

        Dim MyConnection As New MySqlConnection(strStringConexao)
        Dim MyCommand As New MySqlDataAdapter(strInstrucaoSQL, MyConnection)

        ' AddWithKey loads the primary key and column schema into the DataTable, not just the
        ' data.
        MyCommand.MissingSchemaAction = MissingSchemaAction.AddWithKey

        MyCommand.Fill(MyDataTable)

        ' Grava later builds its select from TableName, so this name must match the database table
        ' for the table to be saved.
        MyDataTable.TableName = strTabela
        Return MyDataTable

    End Function

    ''' <summary>
    ''' Passes the table to the list overload so one or several tables are saved inside one
    ''' transaction.
    ''' </summary>
    Public Shared Function Grava(ByVal dtDados As DataTable) As Boolean
        Return Grava(New DataTable() {dtDados})
    End Function

    Public Shared Function Grava(ByVal ParamArray tabelas() As DataTable) As Boolean
        Dim listaDt As New List(Of DataTable)

        For Each dt In tabelas
            listaDt.Add(dt)
        Next

        Return Grava(listaDt)

    End Function

    ''' <summary>
    ''' Saves each table's pending changes in list order on one connection and transaction. Each
    ''' adapter is built from a select on TableName, so every DataTable must carry its database
    ''' table's name. Any exception rolls back all tables and is rethrown with the original inner
    ''' exception.
    ''' </summary>
    Public Shared Function Grava(listaDt As List(Of DataTable)) As Boolean
        Dim strStringConexao = StringConexao()
        Dim MyConnection As New MySqlConnection(strStringConexao)

        MyConnection.Open()

        Dim myTransaction = MyConnection.BeginTransaction

        Try
            For Each dtDados As DataTable In listaDt

                Dim strInstrucaoSQL = "select * from `" & dtDados.TableName & "`"
                Dim MyCommand As New MySqlDataAdapter(strInstrucaoSQL, MyConnection)

                ' The usuario table gets explicit insert and update statements listing every
                ' column, in place of builder-generated ones.
                If dtDados.TableName = "usuario" Then

                    Dim myCommandUpdate As New MySqlCommand("UPDATE `" & dtDados.TableName & "` set `CodigoGrupo` = @CodigoGrupo,`Login` = @Login,`Senha` = @Senha,`PodeAlterarSenha` = @PodeAlterarSenha,`AlteraSenhaProximoLogin` = @AlteraSenhaProximoLogin,`CPFCNPJ` = @CPFCNPJ,`RazaoSocial` = @RazaoSocial,`NomeFantasia` = @NomeFantasia,`Endereco` = @Endereco,`Bairro` = @Bairro,`Cidade` = @Cidade,`UF` = @UF,`CEP` = @CEP,`Telefone` = @Telefone,`Email` = @Email,`CodigoVerificacao` = @CodigoVerificacao,`Verificado` = @Verificado,`Bloqueado` = @Bloqueado,`DataCriacao` = @DataCriacao,`DataModificacao` = @DataModificacao,`CodigoCliente` = @CodigoCliente,`Sistema` = @Sistema,`Latitude` = @Latitude,`Longitude` = @Longitude,`Segmento` = @Segmento WHERE `Codigo` = @Codigo", MyConnection)

                    Dim MycommandBuilderUpdate As New MySqlCommandBuilder(MyCommand)

                    myCommandUpdate.Parameters.Add("@CodigoGrupo", MySqlDbType.Int16, 0, "CodigoGrupo")
                    myCommandUpdate.Parameters.Add("@Login", MySqlDbType.VarChar, 20, "Login")
                    myCommandUpdate.Parameters.Add("@Senha", MySqlDbType.VarChar, 50, "Senha")
                    myCommandUpdate.Parameters.Add("@PodeAlterarSenha", MySqlDbType.Bit, 0, "PodeAlterarSenha")
                    myCommandUpdate.Parameters.Add("@AlteraSenhaProximoLogin", MySqlDbType.Bit, 0, "AlteraSenhaProximoLogin")
                    myCommandUpdate.Parameters.Add("@CPFCNPJ", MySqlDbType.VarChar, 14, "CPFCNPJ")
                    myCommandUpdate.Parameters.Add("@RazaoSocial", MySqlDbType.VarChar, 70, "RazaoSocial")
                    myCommandUpdate.Parameters.Add("@NomeFantasia", MySqlDbType.VarChar, 70, "NomeFantasia")
                    myCommandUpdate.Parameters.Add("@Endereco", MySqlDbType.VarChar, 70, "Endereco")
                    myCommandUpdate.Parameters.Add("@Bairro", MySqlDbType.VarChar, 30, "Bairro")
                    myCommandUpdate.Parameters.Add("@Cidade", MySqlDbType.VarChar, 30, "Cidade")
                    myCommandUpdate.Parameters.Add("@UF", MySqlDbType.VarChar, 2, "UF")
                    myCommandUpdate.Parameters.Add("@CEP", MySqlDbType.VarChar, 9, "CEP")
                    myCommandUpdate.Parameters.Add("@Telefone", MySqlDbType.VarChar, 16, "Telefone")
                    myCommandUpdate.Parameters.Add("@Email", MySqlDbType.VarChar, 70, "Email")
                    myCommandUpdate.Parameters.Add("@CodigoVerificacao", MySqlDbType.VarChar, 10, "CodigoVerificacao")
                    myCommandUpdate.Parameters.Add("@Verificado", MySqlDbType.Bit, 0, "Verificado")
                    myCommandUpdate.Parameters.Add("@Bloqueado", MySqlDbType.Bit, 0, "Bloqueado")
                    myCommandUpdate.Parameters.Add("@DataCriacao", MySqlDbType.DateTime, 0, "DataCriacao")
                    myCommandUpdate.Parameters.Add("@DataModificacao", MySqlDbType.DateTime, 0, "DataModificacao")
                    myCommandUpdate.Parameters.Add("@CodigoCliente", MySqlDbType.Int32, 0, "CodigoCliente")
                    myCommandUpdate.Parameters.Add("@Sistema", MySqlDbType.VarChar, 3, "Sistema")
                    myCommandUpdate.Parameters.Add("@Latitude", MySqlDbType.Double, 0, "Latitude")
                    myCommandUpdate.Parameters.Add("@Longitude", MySqlDbType.Double, 0, "Longitude")
                    myCommandUpdate.Parameters.Add("@Segmento", MySqlDbType.VarChar, 50, "Segmento")

                    ' The key parameter reads the row's original value, so a row whose Codigo was
                    ' edited updates the record stored under its old key. All other parameters
                    ' take current values.
                    Dim parameter As MySqlParameter = myCommandUpdate.Parameters.Add("@Codigo", MySqlDbType.Int32, 0, "Codigo")
                    parameter.SourceVersion = DataRowVersion.Original


                    Dim myCommandInsert As New MySqlCommand("INSERT into `" & dtDados.TableName & "`(`Codigo`,`CodigoGrupo`,`Login`,`Senha`,`PodeAlterarSenha`,`AlteraSenhaProximoLogin`,`CPFCNPJ`,`RazaoSocial`,`NomeFantasia`,`Endereco`,`Bairro`,`Cidade`,`UF`,`CEP`,`Telefone`,`Email`,`CodigoVerificacao`,`Verificado`,`Bloqueado`,`DataCriacao`,`DataModificacao`,`CodigoCliente`,`Sistema`,`Latitude`,`Longitude`,`Segmento`) values (@Codigo, @CodigoGrupo, @Login, @Senha, " &
" @PodeAlterarSenha, @AlteraSenhaProximoLogin, @CPFCNPJ, @RazaoSocial, @NomeFantasia, @Endereco, @Bairro, @Cidade, @UF, @CEP, @Telefone, @Email, @CodigoVerificacao, @Verificado, @Bloqueado, @DataCriacao, @DataModificacao, @CodigoCliente, @Sistema, @Latitude, @Longitude, @Segmento)", MyConnection)

                    ' Codigo is supplied explicitly on insert, so new rows need their key set
                    ' beforehand, for example from NovoCodigo.
                    myCommandInsert.Parameters.Add("@Codigo", MySqlDbType.Int32, 0, "Codigo")
                    myCommandInsert.Parameters.Add("@CodigoGrupo", MySqlDbType.Int16, 0, "CodigoGrupo")
                    myCommandInsert.Parameters.Add("@Login", MySqlDbType.VarChar, 20, "Login")
                    myCommandInsert.Parameters.Add("@Senha", MySqlDbType.VarChar, 50, "Senha")
                    myCommandInsert.Parameters.Add("@PodeAlterarSenha", MySqlDbType.Bit, 0, "PodeAlterarSenha")
                    myCommandInsert.Parameters.Add("@AlteraSenhaProximoLogin", MySqlDbType.Bit, 0, "AlteraSenhaProximoLogin")
                    myCommandInsert.Parameters.Add("@CPFCNPJ", MySqlDbType.VarChar, 14, "CPFCNPJ")
                    myCommandInsert.Parameters.Add("@RazaoSocial", MySqlDbType.VarChar, 70, "RazaoSocial")
                    myCommandInsert.Parameters.Add("@NomeFantasia", MySqlDbType.VarChar, 70, "NomeFantasia")
                    myCommandInsert.Parameters.Add("@Endereco", MySqlDbType.VarChar, 70, "Endereco")
                    myCommandInsert.Parameters.Add("@Bairro", MySqlDbType.VarChar, 30, "Bairro")
                    myCommandInsert.Parameters.Add("@Cidade", MySqlDbType.VarChar, 30, "Cidade")
                    myCommandInsert.Parameters.Add("@UF", MySqlDbType.VarChar, 2, "UF")
                    myCommandInsert.Parameters.Add("@CEP", MySqlDbType.VarChar, 9, "CEP")
                    myCommandInsert.Parameters.Add("@Telefone", MySqlDbType.VarChar, 16, "Telefone")
                    myCommandInsert.Parameters.Add("@Email", MySqlDbType.VarChar, 70, "Email")
                    myCommandInsert.Parameters.Add("@CodigoVerificacao", MySqlDbType.VarChar, 10, "CodigoVerificacao")
                    myCommandInsert.Parameters.Add("@Verificado", MySqlDbType.Bit, 0, "Verificado")
                    myCommandInsert.Parameters.Add("@Bloqueado", MySqlDbType.Bit, 0, "Bloqueado")
                    myCommandInsert.Parameters.Add("@DataCriacao", MySqlDbType.DateTime, 0, "DataCriacao")
                    myCommandInsert.Parameters.Add("@DataModificacao", MySqlDbType.DateTime, 0, "DataModificacao")
                    myCommandInsert.Parameters.Add("@CodigoCliente", MySqlDbType.Int32, 0, "CodigoCliente")
                    myCommandInsert.Parameters.Add("@Sistema", MySqlDbType.VarChar, 3, "Sistema")
                    myCommandInsert.Parameters.Add("@Latitude", MySqlDbType.Double, 0, "Latitude")
                    myCommandInsert.Parameters.Add("@Longitude", MySqlDbType.Double, 0, "Longitude")
                    myCommandInsert.Parameters.Add("@Segmento", MySqlDbType.VarChar, 50, "Segmento")

                    MyCommand.InsertCommand = myCommandInsert
                    MyCommand.UpdateCommand = myCommandUpdate
                Else
                    ' The builder derives insert, update and delete statements from the select's
                    ' schema when Update runs, which requires the table to have a primary key.
                    Dim myCommandBuilder As New MySqlCommandBuilder(MyCommand)

                End If

                If dtDados IsNot Nothing Then
                    ' Only rows whose RowState is Added, Modified or Deleted are sent to the
                    ' database.
                    MyCommand.Update(dtDados)
                End If
            Next
        Catch ex As Exception
            myTransaction.Rollback()
            MyConnection.Close()
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

        myTransaction.Commit()
        MyConnection.Close()
        Return True
    End Function

    ''' <summary>
    ''' Saves every table of the DataSet in collection order, each through a command builder over
    ''' its TableName, inside one transaction that is rolled back on any failure.
    ''' </summary>
    Public Shared Function Grava(dsDados As DataSet) As Boolean
        Dim strStringConexao = StringConexao()
        Dim MyConnection As New MySqlConnection(strStringConexao)

        MyConnection.Open()

        Dim myTransaction = MyConnection.BeginTransaction

        Try
            For Each dtDados As DataTable In dsDados.Tables
                Dim strInstrucaoSQL = "select * from `" & dtDados.TableName & "`"
                Dim MyCommand As New MySqlDataAdapter(strInstrucaoSQL, MyConnection)
                Dim myCommandBuilder As New MySqlCommandBuilder(MyCommand)

                If dtDados IsNot Nothing Then
                    MyCommand.Update(dsDados, dtDados.TableName)
                End If
            Next

        Catch ex As Exception
            myTransaction.Rollback()
            MyConnection.Close()
            Throw New Exception(ex.Message)
        End Try

        myTransaction.Commit()
        MyConnection.Close()
        Return True
    End Function


    ''' <summary>
    ''' Executa alterações em tabelas de um conjunto de dados.
    ''' </summary>
    ''' <param name="strTabela">Nome da tabela que será atualizada</param>
    ''' <param name="dsDados">Conjunto de dados</param>
    ''' <param name="strInstrucaoSQL">Instrução SQL de pesquisa (Vazio para todos os dados)</param>
    ''' <returns></returns>
    ''' <remarks>Abre conexão, executa alterações e desconecta.</remarks>
    Public Shared Function Grava(strTabela As String, dsDados As DataSet, Optional strInstrucaoSQL As String = "") As Boolean
        Dim strStringConexao = StringConexao()

        ' The select only shapes the generated commands here; no rows are read from it.
        If strInstrucaoSQL.Length = 0 Then
            strInstrucaoSQL = "select * from `" & strTabela & "`"
        End If

        Dim MyConnection As New MySqlConnection(strStringConexao)

        Dim MyCommand As New MySqlDataAdapter(strInstrucaoSQL, MyConnection)
        Dim dtDados As New DataTable
        Dim myCommandBuilder As New MySqlCommandBuilder(MyCommand)

        ' GetChanges returns Nothing when the named table has no pending changes, so Update is
        ' skipped. No explicit transaction is opened, and the adapter opens and closes the
        ' connection itself.
        Dim dtAlteracoes = dsDados.Tables(strTabela).GetChanges()

        If dtAlteracoes IsNot Nothing Then
            MyCommand.Update(dsDados, strTabela)
        End If

        Return True
    End Function

    Shared Function StringConexao() As String
        ' Rebuilt on every call, so a BD changed by the constructor takes effect on the next
        ' operation.
        Return "Server=" & Servidor & ";Database=" & BD & ";Uid=" & Usuario & ";Pwd=" & Senha & ";"
    End Function

    ''' <summary>
    ''' Retorna o próximo código a ser usado em uma tabela
    ''' </summary>
    ''' <param name="strTabela">Nome da tabela</param>
    ''' <param name="CampoCodigo">Campo que contem o código</param>
    ''' <returns></returns>
    ''' <remarks>Utiliza a função max do sql para retornar o maior código da tabela. Depois soma 1.</remarks>
    Public Shared Function NovoCodigo(strTabela As String, Optional CampoCodigo As String = "Codigo") As Long

        ' Asks the server for the largest key plus one. For keys 3, 7 and 5 this yields 8. On an
        ' empty table max is NULL, which the DBNull check below turns into 1.
        Dim strInstrucao = "select max(" + CampoCodigo & ") + 1 as NovoCodigo from `" & strTabela & "`"

        Dim dtDados = AbreTabela(strTabela, strInstrucao)

        If dtDados.Rows.Count > 0 AndAlso Not TypeOf (dtDados.Rows(0)("NovoCodigo")) Is DBNull Then
            Return dtDados.Rows(0)("NovoCodigo")
        Else
            Return 1
        End If

    End Function

    ''' <summary>
    ''' Retorna o próximo código a ser usado em uma tabela
    ''' </summary>
    ''' <param name="Tabela">Tabela em memória</param>
    ''' <param name="CampoCodigo">Campo que contem o código como chave primária</param>
    ''' <returns></returns>
    ''' <remarks>Utiliza a função max para retornar o maior código da tabela. Depois soma 1.</remarks>
    Public Shared Function NovoCodigo(Tabela As DataTable, Optional CampoCodigo As String = "Codigo") As Long
        ' Works on rows in memory, so unsaved rows count too. For example, codes 1, 2 and 4 give
        ' 5, and an empty table starts at 1.
        If Tabela.Rows.Count = 0 Then
            Return 1
        Else
            Return Tabela.Compute("max(" + CampoCodigo & ")", "") + 1
        End If

    End Function

    ''' <summary>
    ''' Veriica se uma tabela existe.
    ''' </summary>
    ''' <param name="Tabela">Nome da tabela</param>
    ''' <returns></returns>
    ''' <remarks>Tenta abrir a tabela, se ocorrer erro significa que não existe.</remarks>
    Public Shared Function TabelaExiste(Tabela As String) As Boolean


        Try
            ' Reads the whole table. Any exception, including a connection failure, is reported as
            ' the table not existing.
            Dim dt = AbreTabela(Tabela)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Composes a select statement from a base query plus conditions joined with "and".
    ''' </summary>
    Class clsQuery
        Private _NomeTabela As String = ""
        Private _Condicoes As New List(Of String)
        Private _Select As String = ""

        Public Property NomeTabela As String
            Get
                Return _NomeTabela
            End Get
            Set(value As String)
                _NomeTabela = value
            End Set
        End Property

        Public Property SelectCommand As String
            Get
                Return _Select
            End Get
            Set(value As String)
                _Select = value
            End Set
        End Property

        Sub New(NomeTabela As String, Optional _SelectCommand As String = "")
            ' The stored name has backticks removed, while the default select uses the argument as
            ' given.
            _NomeTabela = NomeTabela.Replace("`", "")
            If _SelectCommand.Length = 0 Then
                _Select = "select * from `" & NomeTabela & "`"
            Else
                _Select = _SelectCommand
            End If
        End Sub

        Public Sub AdicionaCondicao(Condicao As String)
            _Condicoes.Add(Condicao)

        End Sub

        ''' <summary>
        ''' Empty when no condition was added. Otherwise the first condition gets "where" and the
        ''' rest "and", so a=1 then b=2 give "where a=1 and b=2".
        ''' </summary>
        Public ReadOnly Property Condicoes As String
            Get
                Dim wCondicoes = ""
                For ii As Integer = 0 To _Condicoes.Count - 1
                    wCondicoes &= IIf(ii = 0, "where ", " and ")
                    wCondicoes &= _Condicoes(ii)
                Next
                Return wCondicoes
            End Get
        End Property


        Public ReadOnly Property SQL As String
            Get
                ' A space always separates the base select from the conditions, so with no
                ' conditions the SQL ends in a trailing space.
                Return _Select & " " & Condicoes
            End Get
        End Property

    End Class


End Class
