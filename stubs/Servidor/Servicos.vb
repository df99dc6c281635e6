' Operações do serviço servicesSoap do stand-in: usuários e grupos do servidor de arquivos,
' guardados em usuarios.xml na pasta de dados.
Imports DralaLio

Module Servicos

    Private Const Segredo As String = "SUA_CHAVE_AQUI"
    Private Trava As New Object

    Function Executa(operacao As String, v As Dictionary(Of String, String)) As Object
        Dim c = LeChave(v("chave"), Segredo)
        SyncLock Trava
            Dim ds = Carrega()
            Dim usuarios = ds.Tables("Usuarios"), grupos = ds.Tables("Grupos"), membros = ds.Tables("Membros")
            Dim resultado As Boolean
            Select Case operacao
                Case "UsuarioExiste"
                    Return usuarios.Select("Login = '" & Esc(c(0)) & "'").Length > 0
                Case "GrupoExiste"
                    Return grupos.Select("Nome = '" & Esc(c(0)) & "'").Length > 0
                Case "UsuarioEstaNoGrupo"
                    Return membros.Select("Login = '" & Esc(c(0)) & "' and Grupo = '" & Esc(c(1)) & "'").Length > 0
                Case "CriaGrupo"
                    ' nome|código do cliente
                    If grupos.Select("Nome = '" & Esc(c(0)) & "'").Length = 0 Then grupos.Rows.Add(c(0), c(1))
                    resultado = True
                Case "CriaUsuario"
                    ' nome|login|e-mail|senha|código do cliente|grupos separados por vírgula
                    If usuarios.Select("Login = '" & Esc(c(1)) & "'").Length > 0 Then Return False
                    usuarios.Rows.Add(c(1), c(0), c(2), clsCriptografia.MD5Hash(c(3)), c(4))
                    For Each g In c(5).Split(","c).Where(Function(x) x.Length > 0)
                        membros.Rows.Add(c(1), g)
                    Next
                    resultado = True
                Case "AlteraDadosUsuario"
                    ' nome|login|e-mail|senha (vazia: mantém)
                    Dim u = usuarios.Select("Login = '" & Esc(c(1)) & "'")
                    If u.Length = 0 Then Return False
                    u(0)("Nome") = c(0)
                    u(0)("Email") = c(2)
                    If c(3).Length > 0 Then u(0)("Senha") = clsCriptografia.MD5Hash(c(3))
                    resultado = True
                Case "IncluiUsuarioNoGrupo"
                    If membros.Select("Login = '" & Esc(c(0)) & "' and Grupo = '" & Esc(c(1)) & "'").Length = 0 Then membros.Rows.Add(c(0), c(1))
                    resultado = True
                Case "ExcluiUsuarioDoGrupo"
                    For Each m In membros.Select("Login = '" & Esc(c(0)) & "' and Grupo = '" & Esc(c(1)) & "'")
                        m.Delete()
                    Next
                    resultado = True
                Case Else
                    Throw New Exception("Operação não disponível: " & operacao)
            End Select
            ds.WriteXml(Arquivo, XmlWriteMode.WriteSchema)
            Registra(operacao & ": " & Join(c.Where(Function(x, i) i <> 3 OrElse (operacao <> "CriaUsuario" AndAlso operacao <> "AlteraDadosUsuario")).ToArray, " | "))
            Return resultado
        End SyncLock
    End Function

    Private Function Esc(texto As String) As String
        Return texto.Replace("'", "''")
    End Function

    Private ReadOnly Property Arquivo As String
        Get
            Return Path.Combine(PastaDados, "usuarios.xml")
        End Get
    End Property

    Private Function Carrega() As DataSet
        Dim ds As New DataSet("ServidorArquivos")
        If File.Exists(Arquivo) Then
            ds.ReadXml(Arquivo, XmlReadMode.ReadSchema)
        Else
            ds.Tables.Add("Usuarios").Columns.AddRange({New DataColumn("Login"), New DataColumn("Nome"), New DataColumn("Email"), New DataColumn("Senha"), New DataColumn("CodigoCliente")})
            ds.Tables.Add("Grupos").Columns.AddRange({New DataColumn("Nome"), New DataColumn("CodigoCliente")})
            ds.Tables.Add("Membros").Columns.AddRange({New DataColumn("Login"), New DataColumn("Grupo")})
        End If
        Return ds
    End Function

End Module
