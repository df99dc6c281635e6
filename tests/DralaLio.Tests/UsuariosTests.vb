Imports System.Reflection
Imports System.Windows.Forms

' Jobs da tela "Usuários" (U1–U3) pelo código do frmCadastroUsuarios, sobre o MariaDB, o serviço
' de usuários do stand-in e o receptor SMTP.
Public Class UsuariosTests

    ''' <summary>
    ''' The data folder of the test server: DRALALIO_DADOS when set, otherwise the fixed default.
    ''' </summary>
    Private Shared ReadOnly Dados As String = If(Environment.GetEnvironmentVariable("DRALALIO_DADOS"), "/var/tmp/dralalio-servidor")

    ''' <summary>
    ''' Invokes a private click handler by name, with the button as sender and empty EventArgs, as a
    ''' real click would.
    ''' </summary>
    Private Shared Sub Clica(f As frmCadastroUsuarios, metodo As String, botao As Object)
        f.GetType.GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {botao, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Resets client 77: deletes its users and the log rows of users 9801 and 9802, then adds a
    ''' main user whose login is the CNPJ digits with a hashed password and a client user whose
    ''' password is stored as plain text, both in group 11.
    ''' </summary>
    Private Shared Sub PreparaClientes()
        ExecutaSQL("delete from usuario where CodigoCliente = @p0", 77)
        ExecutaSQL("delete from Log where Usuario in (@p0, @p1)", 9801, 9802)
        Dim insere = "insert into usuario (Codigo, CodigoGrupo, Login, Senha, CPFCNPJ, RazaoSocial, NomeFantasia, Email, CodigoCliente) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8)"
        ExecutaSQL(insere, 9801, 11, "04252011000110", clsCriptografia.Criptografa("Gestor@77"), "04252011000110", "Cliente 77", "Cliente 77", "c77@cliente.example", 77)
        ExecutaSQL(insere, 9802, 11, "00077.rui", "rui12345", DBNull.Value, "Rui", "Rui", "rui@cliente.example", 77)
    End Sub

    <Fact>
    Public Sub TipoDoUsuarioPeloGrupoEPeloLogin()
        ' The table has only the columns the user-type rule reads.
        Dim dt As New DataTable
        dt.Columns.Add("CodigoGrupo", GetType(Integer))
        dt.Columns.Add("AdminDralaLio", GetType(Integer))
        dt.Columns.Add("Login", GetType(String))
        dt.Rows.Add(1, 0, "admin")
        dt.Rows.Add(2, 1, "colab")
        dt.Rows.Add(11, 0, "04252011000110")
        dt.Rows.Add(11, 0, "00077.rui")
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    ' Group 1 gives Webmaster and AdminDralaLio 1 gives
                                    ' Colaborador; in group 11 the CNPJ login gives
                                    ' ClientePrincipal and the prefixed login UsuarioCliente; a
                                    ' row with every field empty also gives UsuarioCliente.
                                    Assert.Equal(frmCadastroUsuarios.TiposUsuario.Webmaster, f(dt.Rows(0)))
                                    Assert.Equal(frmCadastroUsuarios.TiposUsuario.Colaborador, f(dt.Rows(1)))
                                    Assert.Equal(frmCadastroUsuarios.TiposUsuario.ClientePrincipal, f(dt.Rows(2)))
                                    Assert.Equal(frmCadastroUsuarios.TiposUsuario.UsuarioCliente, f(dt.Rows(3)))
                                    Assert.Equal(frmCadastroUsuarios.TiposUsuario.UsuarioCliente, f(dt.NewRow()))
                                End Using
                            End Sub)
    End Sub

    <Fact>
    Public Sub LoginPorCnpjOuUsuarioComSenhaErradaRecusada()
        PreparaClientes()
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    ' A CNPJ typed with dots, slash and dash is taken as the
                                    ' login; a wrong password only sets the login label.
                                    f.doLogin("04.252.011/0001-10", "errada")
                                    Assert.Equal("Usuário e/ou senha inválido(s).", f.lblMensagemLogin.Text)
                                    ' O hash gravado não vale como senha digitada; aspas no login não quebram a busca
                                    For Each tentativa In {({"04252011000110", clsCriptografia.Criptografa("Gestor@77")}), ({"0425'2011000110", "Gestor@77"})}
                                        ' The label and the message list are cleared so each
                                        ' attempt is checked alone; an empty list shows that no
                                        ' message box appeared, so a quote in the login raised no
                                        ' error.
                                        f.lblMensagemLogin.Text = ""
                                        TelaDeTeste.Mensagens.Clear()
                                        f.doLogin(tentativa(0), tentativa(1))
                                        Assert.Equal("Usuário e/ou senha inválido(s).", f.lblMensagemLogin.Text)
                                        Assert.Empty(TelaDeTeste.Mensagens)
                                    Next
                                    ' Senha guardada com hash
                                    f.doLogin("04.252.011/0001-10", "Gestor@77")
                                    ' The formatted CNPJ logs in as the stored digits-only login,
                                    ' and the main user sees the list with both users of the
                                    ' client.
                                    Assert.Equal("04252011000110", f.lblUsuarioLogado.Text)
                                    Assert.True(f.pnlListagemUsuarios.Visible)
                                    Assert.Equal(2, CType(f.grdUsuarios.DataSource, DataTable).Rows.Count)
                                End Using
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    ' A senha salva pelo "permanecer conectado" é o próprio hash
                                    f.doLogin("04252011000110", clsCriptografia.Criptografa("Gestor@77"), True)
                                    Assert.Equal("04252011000110", f.lblUsuarioLogado.Text)
                                End Using
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    ' Senha guardada sem hash; o usuário do cliente vai aos próprios dados
                                    f.doLogin("00077.rui", "rui12345")
                                    Assert.Equal("00077.rui", f.lblUsuarioLogado.Text)
                                    Assert.True(f.pnlCadastroUsuario.Visible)
                                    ' The client user goes straight to the edit panel, with the
                                    ' login shown without the client prefix.
                                    Assert.Equal("rui", f.txtLogin.Text)
                                End Using
                            End Sub)
    End Sub

    <Fact>
    Public Sub MenuAlterarDadosAbreOUsuarioSelecionado()
        PreparaClientes()
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    f.doLogin("04252011000110", "Gestor@77")
                                    ' The selection is cleared first so that only the chosen row
                                    ' is selected when the menu acts.
                                    f.grdUsuarios.ClearSelection()
                                    f.grdUsuarios.Rows.Cast(Of DataGridViewRow).First(Function(r) r.DataBoundItem.row("Login") = "00077.rui").Selected = True
                                    f.mnuAlterarDados.PerformClick()
                                    Assert.True(f.pnlCadastroUsuario.Visible)
                                    Assert.Equal("rui", f.txtLogin.Text)
                                End Using
                            End Sub)
    End Sub

    <Fact>
    Public Sub ClientePrincipalCriaUsuarioQueAlteraOsPropriosDados()
        PreparaClientes()
        Dim emails = Path.Combine(Dados, "emails")
        ' Counts the e-mail files already present to show that saving sends a new one; it is zero
        ' while the folder does not exist.
        Dim antes = If(Directory.Exists(emails), Directory.GetFiles(emails).Length, 0)
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    f.doLogin("04252011000110", "Gestor@77")
                                    Clica(f, "btnNovoUsuario_Click", f.btnNovoUsuario)
                                    ' The login is typed without the prefix; saving stores it with
                                    ' the client's 00077 prefix and capitalises each word of the
                                    ' display name, as checked below.
                                    f.txtLogin.Text = "ana"
                                    f.txtNomeExibicao.Text = "ana lima"
                                    f.txtEmail.Text = "ana@cliente.example"
                                    f.txtSenha.Text = "Forte@2026x"
                                    TelaDeTeste.Mensagens.Clear()
                                    Clica(f, "btnGravarDadosUsuario_Click", f.btnGravarDadosUsuario)
                                    Assert.Empty(TelaDeTeste.Mensagens)
                                    Assert.True(f.pnlListagemUsuarios.Visible)
                                End Using
                            End Sub)
        ' Exactly one row must carry the prefixed login.
        Dim novo = Assert.Single(Linhas("usuario", Function(r) r("Login").ToString = "00077.ana"))
        ' The password is stored as the Criptografa hash of the typed text.
        Assert.Equal(clsCriptografia.Criptografa("Forte@2026x"), novo("Senha").ToString)
        Assert.Equal("Ana Lima", novo("NomeFantasia").ToString)
        ' Exactly one log entry, credited to user 9801, the main user who created the account.
        Assert.Single(Linhas("Log", Function(r) r("Acao").ToString = "Inclusão de novo usuário GE Web: 00077.ana" AndAlso r("Usuario").ToString = "9801"))
        ' The new user is also written to the test server's usuarios.xml.
        Dim servidor = File.ReadAllText(Path.Combine(Dados, "usuarios.xml"))
        Assert.Contains("00077.ana", servidor)
        Assert.True(Directory.GetFiles(emails).Length > antes)
        ' At least one e-mail file must be addressed to the new user.
        Assert.Contains(Directory.GetFiles(emails).Select(Function(a) File.ReadAllText(a)), Function(t) t.Contains("ana@cliente.example"))

        ' O usuário criado entra e altera os próprios dados
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    f.Show()
                                    f.doLogin("00077.ana", "Forte@2026x")
                                    f.txtEmail.Text = "ana.lima@cliente.example"
                                    f.txtSenha.Text = "Outra@2026y"
                                    Clica(f, "btnGravarDadosUsuario_Click", f.btnGravarDadosUsuario)
                                    Assert.Equal("Dados alterados com sucesso!", f.lblMensagemEdicao.Text)
                                    ' Sai e entra de novo com a senha nova
                                    Clica(f, "btnLogoff_Click", f.btnLogoff)
                                    ' After logoff, logging in with the new password must leave
                                    ' the login message empty.
                                    f.doLogin("00077.ana", "Outra@2026y")
                                    Assert.Equal("", f.lblMensagemLogin.Text)
                                End Using
                            End Sub)
        ' The e-mail change saved by the user is in the database.
        Assert.Equal("ana.lima@cliente.example", Linhas("usuario", Function(r) r("Login").ToString = "00077.ana")(0)("Email").ToString)
    End Sub

    <Fact>
    Public Sub EsqueciASenhaCodigoPorEmailConferidoComValidade()
        PreparaClientes()
        ' The settings point to client 77, whose users PreparaClientes just created.
        Global.DralaLio.My.Settings.CodigoCliente = 77
        Dim emails = Path.Combine(Dados, "emails")
        ' The folder is created so GetFiles works, and the files listed now are left out when the
        ' new message is sought.
        Directory.CreateDirectory(emails)
        Dim antes = Directory.GetFiles(emails).ToList
        TelaDeTeste.Executa(Sub()
                                Using f As New frmCadastroUsuarios()
                                    ' O usuário também existe no servidor de arquivos, com o seu e-mail
                                    Dim gc As New Global.DralaLio.dralalio.servicesSoapClient
                                    ' Creates the user on the file server only when absent, then
                                    ' resets its e-mail, so every run starts from the same state.
                                    If Not gc.UsuarioExiste(f.GeraChave({"00077.rui"})) Then gc.CriaUsuario(f.GeraChave({"00077.Rui", "00077.rui", "rui@cliente.example", "rui12345", "00077", "Clientes"}))
                                    gc.AlteraDadosUsuario(f.GeraChave({"00077.Rui", "00077.rui", "rui@cliente.example", ""}))
                                    gc.Close()
                                    f.Show()
                                    f.GetType.GetMethod("btnAbrePanelEsqueciMinhaSenha_LinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.btnAbrePanelEsqueciMinhaSenha, Nothing})
                                    f.txtLoginEsqueciSenha.Text = "00077.rui"
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    Assert.True(f.pnlEsqueciSenha2.Visible)
                                    ' Once the code is sent, the label shows the 60-second wait
                                    ' before a resend.
                                    Assert.Equal("Aguarde 60 segundos para reenviá-lo.", f.lblReenviarCodigoRedefinicaoSenha.Text)

                                    ' O código de seis dígitos chega por e-mail
                                    Dim mensagem = File.ReadAllText(Directory.GetFiles(emails).Except(antes).Single)
                                    ' Lines are split on LF and a trailing CR is dropped, so both
                                    ' line-ending styles work.
                                    Dim linhas = mensagem.Split({vbLf}, StringSplitOptions.None).Select(Function(l) l.TrimEnd(vbCr(0))).ToList
                                    ' The body is the base64 text after the first empty line,
                                    ' which ends the headers, joined and decoded as UTF-8.
                                    Dim corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(String.Join("", linhas.Skip(linhas.IndexOf("") + 1))))
                                    Assert.Contains("rui@cliente.example", mensagem)
                                    ' The code is the six digits just before a closing strong tag.
                                    Dim codigo = Text.RegularExpressions.Regex.Match(corpo, "(\d{6})</strong>").Groups(1).Value
                                    Assert.Equal(6, codigo.Length)

                                    ' Código errado e código vencido são recusados (com mensagem)
                                    TelaDeTeste.Mensagens.Clear()
                                    ' Any six-digit value other than the real code serves as the
                                    ' wrong code.
                                    f.txtCodigoEsqueciSenha.Text = If(codigo = "000001", "000002", "000001")
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    ' The Tag holds the sent state as an object array whose third
                                    ' item is the send time; a time two hours back makes the right
                                    ' code expire.
                                    Dim enviado = CType(f.btnEsqueciMinhaSenha.Tag, Object())
                                    f.btnEsqueciMinhaSenha.Tag = {enviado(0), enviado(1), Now.AddHours(-2)}
                                    f.txtCodigoEsqueciSenha.Text = codigo
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    ' The wrong code and the expired code must each give one
                                    ' message, and the new-password panel stays hidden.
                                    Assert.Equal(2, TelaDeTeste.Mensagens.Count)
                                    Assert.False(f.pnlNovaSenha.Visible)

                                    ' Dentro da hora o código libera a nova senha
                                    f.btnEsqueciMinhaSenha.Tag = enviado
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    Assert.True(f.pnlNovaSenha.Visible)
                                    ' A nova senha não pode conter o login
                                    TelaDeTeste.Mensagens.Clear()
                                    ' The password contains the login's name in another case, so
                                    ' it is refused with this single message.
                                    f.txtNovaSenha.Text = "Rui@Senha9"
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    Assert.Equal({"A senha não pode conter o nome de usuário (login)."}, TelaDeTeste.Mensagens)
                                    f.txtNovaSenha.Text = "Nova@Senha9"
                                    ' At this step the same button saves the new password.
                                    Clica(f, "btnEsqueciMinhaSenha_Click", f.btnEsqueciMinhaSenha)
                                    ' Entra em seguida com a senha nova
                                    f.doLogin("00077.rui", "Nova@Senha9")
                                    Assert.Equal("00077.rui", f.lblUsuarioLogado.Text)
                                End Using
                            End Sub)
        ' The new password is stored as its hash.
        Assert.Equal(clsCriptografia.Criptografa("Nova@Senha9"), Linhas("usuario", Function(r) r("Login").ToString = "00077.rui")(0)("Senha").ToString)
        ' O e-mail do usuário no servidor de arquivos continua o dele
        Assert.Contains("<Email>rui@cliente.example</Email>", File.ReadAllText(Path.Combine(Dados, "usuarios.xml")).Split({"<Usuarios>"}, StringSplitOptions.None).Single(Function(u) u.Contains("<Login>00077.rui</Login>")))
        ' The reset is logged exactly once.
        Assert.Single(Linhas("Log", Function(r) r("Acao").ToString = "Redefinição de senha do usuário GE Web: 00077.rui"))
    End Sub

End Class
