Imports MySql.Data.MySqlClient

Public Class frmCadastroUsuarios

#Region "Variáveis e eventos globais"
    ''' <summary>
    ''' Roles derived from a usuario row by the default TipoUsuario property. The numeric values
    ''' matter because that property returns 0, which matches no member, when a row fits none of
    ''' these roles.
    ''' </summary>
    Friend Enum TiposUsuario
        Webmaster = 1
        Colaborador = 2
        ClientePrincipal = 3
        UsuarioCliente = 4
    End Enum
    ''' <summary>
    ''' Placeholder that CarregaDadosUsuario puts in the password box for existing rows.
    ''' btnGravarDadosUsuario_Click and the reset flow compare against it to tell "keep the stored
    ''' password" apart from a real new password. The text itself satisfies the password regex in
    ''' Consiste, so an untouched box passes validation.
    ''' </summary>
    Const SenhaInalterada As String = "#Senh@1nalterada!"
    Const PrefixoNomeGrupo As String = ""
    ''' <summary>
    ''' Cached copy of the usuario table shared by login, listing and password reset. It is set to
    ''' Nothing after each successful save so the next lookup rereads the stored passwords.
    ''' </summary>
    Private dtUsuarios As DataTable = Nothing
    ''' <summary>
    ''' Row of the account that passed doLogin. Most permission and routing decisions call
    ''' Me(drUsuarioLogado), and it stays Nothing until a login succeeds.
    ''' </summary>
    Private drUsuarioLogado As DataRow = Nothing
    ''' <summary>
    ''' Row being shown on the edit panel. A Detached row, created by btnNovoUsuario_Click, means
    ''' insert mode; an attached row means update mode. CarregaDadosUsuario must set it before
    ''' ExibePanel reads its RowState.
    ''' </summary>
    Private drUsuarioEdicao As DataRow = Nothing
    Public formGe As Form = Nothing
    ''' <summary>
    ''' Raised instead of closing the window when the form is hosted inside another control (Parent
    ''' is set), so the host decides what to do.
    ''' </summary>
    Public Event BotaoFecharClicado(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Classifies a row by CodigoGrupo and Login, and is called as Me(row). Group 1 gives
    ''' Webmaster. Group 2 with AdminDralaLio = 1 gives Colaborador. In group 11, a login containing
    ''' a dot such as "00042.joao" gives UsuarioCliente, and one without such as "12345678000199"
    ''' gives ClientePrincipal. A Detached row always counts as UsuarioCliente, because new rows are
    ''' client users. Nothing or any other combination returns 0.
    ''' </summary>
    Friend Default ReadOnly Property TipoUsuario(dr As DataRow) As TiposUsuario
        Get
            If dr IsNot Nothing Then
                ' The Detached check must come first: a fresh NewRow has no CodigoGrupo or Login
                ' yet, so the comparisons below cannot classify it.
                If dr.RowState = DataRowState.Detached Then
                    Return TiposUsuario.UsuarioCliente
                ElseIf dr.Item("CodigoGrupo") = 1 Then
                    Return TiposUsuario.Webmaster
                ElseIf dr.Item("CodigoGrupo") = 2 AndAlso dr.Item("AdminDralaLio") = 1 Then
                    Return TiposUsuario.Colaborador
                ElseIf dr.Item("CodigoGrupo") = 11 AndAlso dr.Item("Login").ToString.Contains(".") Then
                    Return TiposUsuario.UsuarioCliente
                ElseIf dr.Item("CodigoGrupo") = 11 Then
                    Return TiposUsuario.ClientePrincipal
                Else
                    Return 0
                End If
            Else
                Return 0
            End If
        End Get
    End Property
#End Region

#Region "Métodos próprios do Form"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Size = New Size(429, 392)
    End Sub

    Private Sub frmCadastroUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An embedded form (Parent set) fills its host with no border and shows the title in a
        ' 69-pixel header. A standalone window hides the title and uses a 44-pixel header.
        Me.pnlConteudo.Dock = DockStyle.Fill
        If Me.Parent IsNot Nothing Then
            Me.lblTitulo.Visible = True
            Me.pnlCabecalho.Height = 69
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Dock = DockStyle.Fill
            Me.pnlConteudo.Padding = New Windows.Forms.Padding(0)
        Else
            Me.lblTitulo.Visible = False
            Me.pnlCabecalho.Height = 44
            Me.pnlConteudo.Padding = New Windows.Forms.Padding(0)
        End If

        ' A saved user name means earlier credentials were kept, so the checkbox starts checked
        ' and a successful auto-login saves them again.
        If My.Settings.Usuario.Length > 0 Then Me.chkPermanecerConectado.Checked = True
        ' The loading panel covers everything and DoEvents lets it paint. The actual login is
        ' deferred to tmrLoad_Tick so the form appears before any database work starts.
        Me.pnlLoading.Visible = True
        Me.pnlLoading.Dock = DockStyle.Fill
        Me.pnlLoading.BringToFront()
        Application.DoEvents()
        Me.tmrLoad.Start()
    End Sub

    ''' <summary>
    ''' Shows only pnl among the Panel children of pnlConteudo and docks it to fill. The header,
    ''' close button and logged-user strip are then derived from which panel ended up visible, so
    ''' callers only pass the target panel.
    ''' </summary>
    Private Sub ExibePanel(pnl As Panel)
        For Each Ctrl As Control In pnlConteudo.Controls
            If TypeOf Ctrl Is Panel Then
                Ctrl.Visible = (Ctrl Is pnl)
                Ctrl.Dock = DockStyle.Fill
            End If
        Next
        pnlConteudo.Visible = True
        pnlConteudo.Dock = DockStyle.Fill
        ' On a standalone window the login screen has no header or close button; an embedded form
        ' always shows them.
        pnlCabecalho.Visible = ((Me.Parent IsNot Nothing) OrElse (Not pnlLogin.Visible))
        btnFechar.Visible = ((Me.Parent IsNot Nothing) OrElse (Not pnlLogin.Visible))

        pnlUsuarioLogado.Visible = ((Not pnlLogin.Visible) AndAlso (Not pnlEsqueciMinhaSenha.Visible))
        If pnl Is pnlLogin Then
            txtUsuarioLogin.Focus()
        ElseIf pnl Is pnlCadastroUsuario Then
            ' Depends on drUsuarioEdicao having been set first: a Detached row titles the panel as
            ' a new user.
            lblTitulo.Text = If(drUsuarioEdicao.RowState = DataRowState.Detached, "Novo usuário", "Cadastro do usuário")
        ElseIf pnl Is pnlListagemUsuarios Then
            lblTitulo.Text = "Usuários"
        ElseIf pnl Is pnlEsqueciMinhaSenha Then
            lblTitulo.Text = "Esqueci minha senha"
        End If
    End Sub

    Private Sub btnEntrar_Click(sender As Object, e As EventArgs) Handles btnEntrar.Click
        doLogin(txtUsuarioLogin.Text, txtSenhaLogin.Text)
    End Sub

    ''' <summary>
    ''' Looks the name up in the cached table and checks the password. On success it saves
    ''' credentials if requested and sends client users straight to their own data and other roles
    ''' to the list. Everything runs inside Me.Invoke because tmrLoad_Tick calls this from a worker
    ''' thread and the body touches controls. When called on the UI thread, Invoke just runs it
    ''' there. SenhaSalva is True only for the auto-login with stored settings.
    ''' </summary>
    Friend Sub doLogin(usuario As String, senha As String, Optional SenhaSalva As Boolean = False)
        'carrega lista com usuários
        Me.Invoke(Sub()
                      Try
                          Me.Cursor = Cursors.WaitCursor
                          Application.DoEvents()
                          ' Under a debugger the table is reopened on every login. Otherwise the
                          ' cached dtUsuarios is reused and only fetched when it is Nothing, as
                          ' after a save or a password reset.
                          If Debugger.IsAttached Then
                              Me.dtUsuarios = BancoDados.AbreTabela("usuario", "")
                          End If
                          If Me.dtUsuarios Is Nothing Then Me.dtUsuarios = BancoDados.AbreTabela("usuario", "select * from usuario where CodigoGrupo = " & 11 & " order by CodigoCliente, CpfCnpj desc")
                          ' Matches either the login exactly as typed or the same text with . , -
                          ' / \ removed. Typing "12.345.678/0001-99" therefore also finds login
                          ' "12345678000199", while "00042.joao" matches through the first
                          ' alternative. Quotes are doubled for the DataTable filter syntax.
                          Dim Usuarios() As DataRow = Me.dtUsuarios.Select("login = '" & usuario.Replace("'", "''") & "' or login = '" & usuario.Replace(".", "").Replace(",", "").Replace("-", "").Replace("/", "").Replace("\", "").Replace("'", "''") & "'")
                          ' Exactly one match is required; none or several rows both fall through
                          ' to the generic invalid-credentials message.
                          If Usuarios.Length = 1 Then
                              Me.drUsuarioLogado = Usuarios(0)
                              ' A senha gravada com hash (SHA-1 em Base64: 28 caracteres terminados em "=") só vale como a senha salva do "permanecer conectado", nunca digitada
                              If (senha = Me.drUsuarioLogado.Item("Senha").ToString() AndAlso (SenhaSalva OrElse Not (senha.Length = 28 AndAlso senha.EndsWith("=")))) OrElse (clsCriptografia.Criptografa(senha) = Me.drUsuarioLogado.Item("Senha").ToString()) Then
                                  Me.lblMensagemLogin.Text = ""
                                  Me.lblUsuarioLogado.Text = Usuarios(0).Item("Login")
                                  If Me.chkPermanecerConectado.Checked() Then
                                      My.Settings.Usuario = usuario
                                      ' Settings always keep the stored form. If the literal
                                      ' stored value matched, it is saved as is; otherwise the
                                      ' typed text is run through Criptografa first. The next
                                      ' auto-login can then pass it with SenhaSalva = True.
                                      My.Settings.Senha = If(senha = Me.drUsuarioLogado.Item("Senha").ToString, senha, clsCriptografia.Criptografa(senha))
                                      My.Settings.Save()
                                  End If
                                  ' A client user only ever edits their own record. Every other
                                  ' role, including rows that classify as 0, gets the user list.
                                  If Me(Me.drUsuarioLogado) = TiposUsuario.UsuarioCliente Then
                                      Me.CarregaDadosUsuario(Me.drUsuarioLogado)
                                  Else
                                      Me.CarregaListaUsuarios(False)
                                  End If
                              Else
                                  Me.pnlLogin.Visible = True
                                  Me.lblMensagemLogin.Text = "Usuário e/ou senha inválido(s)."
                                  Me.lblMensagemLogin.ForeColor = Color.Red
                              End If
                          Else
                              Me.pnlLogin.Visible = True
                              Me.lblMensagemLogin.Text = "Usuário e/ou senha inválido(s)."
                              Me.lblMensagemLogin.ForeColor = Color.Red
                          End If
                      Catch ex As Exception
                          Me.MsgBoxEx(ex.Message, MsgBoxStyle.Critical)
                      Finally
                          Me.Cursor = Cursors.Default
                          ' Runs on success and failure alike, so the loading overlay from the
                          ' Load event never stays up after a login attempt.
                          Me.pnlLoading.Visible = False
                      End Try
                  End Sub)
    End Sub

    Private Sub btnCancelarLogin_Click(sender As Object, e As EventArgs) Handles btnCancelarLogin.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads group 11 users from the database on every call, whatever the value of RecarregaBD,
    ''' binds them to the grid and shows the list panel.
    ''' </summary>
    Private Sub CarregaListaUsuarios(Optional RecarregaBD As Boolean = False)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        'CARREGA LISTA COM USUÁRIOS
        Dim SQLUsuarios As String = "select * from usuario where CodigoGrupo = " & 11
        ' A ClientePrincipal sees only users sharing their CodigoCliente; Webmaster, Colaborador
        ' and unclassified roles see every group 11 user.
        If Me(Me.drUsuarioLogado) = TiposUsuario.ClientePrincipal Then SQLUsuarios &= " and CodigoCliente = " & drUsuarioLogado.Item("CodigoCliente")
        SQLUsuarios &= " order by CodigoCliente, CpfCnpj desc, NomeFantasia"
        Me.dtUsuarios = BancoDados.AbreTabela("usuario", SQLUsuarios)

        ' Columns are built only on the first call, while the grid has none; later calls just
        ' rebind DataSource to the freshly loaded table.
        If grdUsuarios.Columns.Count = 0 Then
            Dim StyleCabecalhoGrade As New DataGridViewCellStyle
            StyleCabecalhoGrade.Alignment = DataGridViewContentAlignment.MiddleLeft
            StyleCabecalhoGrade.Font = New Font(grdUsuarios.ColumnHeadersDefaultCellStyle.Font.FontFamily, 11, FontStyle.Bold)
            StyleCabecalhoGrade.WrapMode = DataGridViewTriState.True
            StyleCabecalhoGrade.SelectionBackColor = Color.White
            Me.grdUsuarios.EnableHeadersVisualStyles = False
            Me.grdUsuarios.RowHeadersVisible = False
            Me.grdUsuarios.AutoGenerateColumns = False
            Me.grdUsuarios.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            Me.grdUsuarios.ColumnHeadersHeight = 45
            Me.grdUsuarios.GridColor = Color.White
            Me.grdUsuarios.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
            Me.grdUsuarios.ColumnHeadersDefaultCellStyle = StyleCabecalhoGrade
            Me.grdUsuarios.Columns.Clear()
            Module1.AdicionaCampoGrid(Me.grdUsuarios, "Login", "Login", GetType(String), 160, 2, True)
            Module1.AdicionaCampoGrid(Me.grdUsuarios, "Nome", "NomeFantasia", GetType(String), 100, 2, True)
            For Each coluna As DataGridViewColumn In Me.grdUsuarios.Columns
                coluna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            Me.grdUsuarios.Columns.Item("Login").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Me.grdUsuarios.Columns.Item("NomeFantasia").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ' Login keeps a fixed 120-pixel width and NomeFantasia fills the rest, so the grid
            ' adapts to the form width.
            Me.grdUsuarios.Columns.Item("Login").Width = 120
        End If
        Me.grdUsuarios.DataSource = Me.dtUsuarios
        Me.ExibePanel(Me.pnlListagemUsuarios)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the edit panel from a row. The row may be an existing user from the grid, the logged
    ''' user, or a Detached new row, and the layout switches between the client-user form (prefix +
    ''' login, financial checkbox) and the plain form. The row is remembered in drUsuarioEdicao for
    ''' Consiste and btnGravarDadosUsuario_Click.
    ''' </summary>
    Private Sub CarregaDadosUsuario(drDadosUsuario As DataRow)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Me.drUsuarioEdicao = drDadosUsuario
        Dim gc As New dralalio.servicesSoapClient
        If Me(drDadosUsuario) = TiposUsuario.UsuarioCliente Then
            ' Client logins have the form "NNNNN.name", so Substring(6) drops the five-digit
            ' prefix and the dot: "00042.joao" shows as "joao". The prefix is shown separately in
            ' txtPrefixoLogin.
            Me.txtLogin.Text = If(drDadosUsuario.Item("Login").ToString.Length > 0, drDadosUsuario.Item("Login").ToString.Substring(6), "")
            Me.lblNomeExibicao.Text = "Nome para exibição"
            Me.chkAcessoFinanceiro.Visible = True
            Me.txtPrefixoLogin.Visible = True
            Me.lblSeparador.Visible = True
            Me.txtLogin.Width = 260
            Me.txtLogin.Left = Me.lblSeparador.Left + 13
            Me.chkAcessoFinanceiro.Checked = drDadosUsuario.Item("AcessoFinanceiroDralaLio").ToString = "1"
        Else
            Me.txtLogin.Text = drDadosUsuario.Item("Login")
            Me.lblNomeExibicao.Text = "Nome Fantasia"
            Me.chkAcessoFinanceiro.Visible = False
            Me.txtPrefixoLogin.Visible = False
            Me.lblSeparador.Visible = False
            Me.txtLogin.Width = 320
            Me.txtLogin.Left = Me.txtPrefixoLogin.Left
        End If

        ' CodigoCliente is padded to five digits, so 42 shows as "00042", the same prefix that
        ' btnGravarDadosUsuario_Click puts in front of new logins.
        Me.txtPrefixoLogin.Text = If(drDadosUsuario.Item("CodigoCliente") IsNot DBNull.Value, Format(Convert.ToInt32(drDadosUsuario.Item("CodigoCliente")), "00000"), "")
        Me.txtNomeExibicao.Text = drDadosUsuario.Item("NomeFantasia").ToString
        Me.txtEmail.Text = drDadosUsuario.Item("Email").ToString
        ' Existing users get the sentinel instead of the stored hash, and new users start blank so
        ' a password must be typed.
        If drDadosUsuario.RowState <> DataRowState.Detached Then
            Me.txtSenha.Text = SenhaInalterada
        Else
            Me.txtSenha.Text = ""
        End If


        ' The prefix can be edited only for new rows and only when the logged user is neither a
        ' ClientePrincipal nor a UsuarioCliente. The login itself can only be set on creation,
        ' because updates locate the row by Login.
        Me.txtPrefixoLogin.Enabled = (Me(Me.drUsuarioLogado) <> TiposUsuario.ClientePrincipal AndAlso Me(Me.drUsuarioLogado) <> TiposUsuario.UsuarioCliente) AndAlso (drDadosUsuario.RowState = DataRowState.Detached)
        Me.txtLogin.Enabled = (drDadosUsuario.RowState = DataRowState.Detached)
        ' Users cannot change their own financial access.
        Me.chkAcessoFinanceiro.Enabled = Not drDadosUsuario Is Me.drUsuarioLogado
        Me.ExibePanel(Me.pnlCadastroUsuario)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds the token sent to every dralalio.servicesSoapClient call. The current time and the
    ''' parameters are joined with "|" and encrypted with CriptografaString, so each call carries a
    ''' freshly timestamped token. For example, {Login, "SemAcessoPastaBancos"} becomes
    ''' "&lt;now&gt;|&lt;login&gt;|SemAcessoPastaBancos" before encryption.
    ''' </summary>
    Public Function GeraChave(Parametros As String()) As String
        Return clsCriptografia.CriptografaString(Now() & "|" & Join(Parametros, "|"), "SUA_CHAVE_AQUI")
    End Function

    ''' <summary>
    ''' Routes by sender rather than by which button was clicked, since btnLogoff_Click also calls
    ''' it. Logoff wipes the saved credentials and returns to login. A client user sees a
    ''' confirmation after saving, or otherwise makes the form raise BotaoFecharClicado. Other roles
    ''' reload the list after a save or simply return to it on cancel.
    ''' </summary>
    Private Sub btnCancelarEdicaoUsuario_Click(sender As Object, e As EventArgs) Handles btnCancelarEdicaoUsuario.Click
        If sender Is btnLogoff Then
            My.Settings.Usuario = ""
            My.Settings.Senha = ""
            My.Settings.Save()
            Me.txtUsuarioLogin.Text = ""
            Me.txtSenhaLogin.Text = ""
            Me.chkPermanecerConectado.Checked = False
            Me.lblMensagemLogin.Text = ""
            Me.ExibePanel(Me.pnlLogin)
        Else
            If Me(Me.drUsuarioLogado) = TiposUsuario.UsuarioCliente Then
                If sender Is btnGravarDadosUsuario Then
                    Me.lblMensagemEdicao.Text = "Dados alterados com sucesso!"
                    Me.lblMensagemEdicao.ForeColor = Color.White
                    Me.lblMensagemEdicao.Visible = True
                    Me.lblMensagemEdicao.BringToFront()
                    Me.tmrMensagemTemporaria.Start()
                Else
                    RaiseEvent BotaoFecharClicado(sender, e)
                End If
            Else
                If sender Is btnGravarDadosUsuario Then
                    Me.CarregaListaUsuarios()
                Else
                    Me.ExibePanel(Me.pnlListagemUsuarios)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the grid double-click and the Alterar menu item. It opens the first selected row,
    ''' reaching the DataRow through the bound DataRowView.
    ''' </summary>
    Private Sub grdUsuarios_CellContentDoubleClick(sender As Object, e As EventArgs) Handles grdUsuarios.CellDoubleClick, mnuAlterarDados.Click
        Me.CarregaDadosUsuario(Me.grdUsuarios.SelectedRows.Item(0).DataBoundItem.row)
    End Sub

    ''' <summary>
    ''' Same reset as the logoff branch of btnCancelarEdicaoUsuario_Click: clears saved credentials
    ''' and the login fields so no auto-login happens next time.
    ''' </summary>
    Private Sub SairToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SairToolStripMenuItem.Click
        My.Settings.Usuario = ""
        My.Settings.Senha = ""
        My.Settings.Save()
        Me.txtUsuarioLogin.Text = ""
        Me.txtSenhaLogin.Text = ""
        Me.chkPermanecerConectado.Checked = False
        Me.lblMensagemLogin.Text = ""
        Me.ExibePanel(Me.pnlLogin)
    End Sub

    Private Sub grdUsuarios_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles grdUsuarios.CellMouseEnter
        ' Row index -1 is the header, so the hand cursor appears only over data rows.
        If e.RowIndex >= 0 Then Me.Cursor = Cursors.Hand
    End Sub

    Private Sub grdUsuarios_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles grdUsuarios.CellMouseLeave
        If e.RowIndex >= 0 Then Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the row's AcessoFinanceiroDralaLio to the database, then syncs the web-service
    ''' restriction groups. If the group change throws, the row, the database and the user are all
    ''' set back to the original value; if the first update fails, only the row is reverted.
    ''' </summary>
    Private Sub grdUsuarios_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles grdUsuarios.CellValueChanged
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        With CType(Me.grdUsuarios.Rows(e.RowIndex).DataBoundItem.row, DataRow)
            ' The Boolean comparison is concatenated as True or False into the statement, which
            ' MySQL reads as 1 or 0.
            If BancoDados.ExecutaInstrucaoSQL("update usuario set AcessoFinanceiroDralaLio = " & (.Item("AcessoFinanceiroDralaLio").ToString = "1") & " where Login = '" & MySqlHelper.EscapeString(.Item("Login").ToString) & "'") Then
                Try
                    Me.AlteraPermissoesPastasFinanceiro(.Item("Login"), .Item("AcessoFinanceiroDralaLio").ToString = "1")
                Catch ex As Exception
                    ' Rejecting the changes restores the original value, and the original version
                    ' is assigned again so the grid shows it before the database is reset below.
                    .RejectChanges()
                    .Item("AcessoFinanceiroDralaLio") = .Item("AcessoFinanceiroDralaLio", DataRowVersion.Original)
                    Dim sqlOri As String = "update usuario set AcessoFinanceiroDralaLio = " & .Item("AcessoFinanceiroDralaLio").ToString & "  where Login = '" & MySqlHelper.EscapeString(.Item("Login").ToString) & "'"
                    BancoDados.ExecutaInstrucaoSQL(sqlOri)
                    Me.MsgBoxEx("Ocorreu um erro ao configurar as permissões para o usuário. Tente novamente mais tarde." & vbNewLine & "Se o problema persistir, entre em contato com o suporte.", MsgBoxStyle.Exclamation)
                End Try
            Else
                .RejectChanges()
                .Item("AcessoFinanceiroDralaLio") = .Item("AcessoFinanceiroDralaLio", DataRowVersion.Original)
                Me.MsgBoxEx("Ocorreu um erro na gravação dos dados.", MsgBoxStyle.Critical)
            End If
        End With
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub grdUsuarios_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdUsuarios.CellContentClick
        ' Pushes a pending grid edit into the bound row right away, so CellValueChanged fires on
        ' the click itself instead of when the cell loses focus.
        Me.grdUsuarios.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    ''' <summary>
    ''' Fires once (the timer is disabled at once) after Load has painted the loading panel. With
    ''' saved credentials it logs in on a background thread through doLogin, which marshals back to
    ''' the UI. Otherwise it reveals the login panel and focuses the first empty field.
    ''' </summary>
    Private Sub tmrLoad_Tick(sender As Object, e As EventArgs) Handles tmrLoad.Tick
        Me.tmrLoad.Enabled = False
        pnlConteudo.Visible = True
        If My.Settings.Usuario.Length > 0 Then
            Dim th As New Threading.Thread(Sub() doLogin(My.Settings.Usuario, My.Settings.Senha, True))
            th.Start()
        Else
            Me.pnlLoading.Visible = False
            Me.pnlLogin.Visible = True
            Me.pnlLogin.Dock = DockStyle.Fill
            If Me.txtUsuarioLogin.Text.Length = 0 Then
                Me.txtUsuarioLogin.Focus()
            Else
                Me.txtSenhaLogin.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Validates with Consiste, then inserts or updates the usuario row depending on whether
    ''' drUsuarioEdicao is Detached. Only after the database write succeeds does it mirror the
    ''' change to the web service and send the welcome e-mail. Web-service failures only roll back
    ''' the financial flag. Finally it routes through btnFechar_Click with this button as sender to
    ''' show the result.
    ''' </summary>
    Private Sub btnGravarDadosUsuario_Click(sender As Object, e As EventArgs) Handles btnGravarDadosUsuario.Click
        If Not Me.Consiste Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        ' Client users get a five-digit prefix: prefix "42" and login "joao" give "00042.joao".
        ' Other roles keep the login as typed. NomeUsuario always carries the prefix, for example
        ' "00042.Maria Silva".
        Dim Login As String = If(Me(Me.drUsuarioEdicao) = TiposUsuario.UsuarioCliente, Format(Convert.ToInt32(Me.txtPrefixoLogin.Text), "00000") & ".", "") & Me.txtLogin.Text
        Dim NomeUsuario As String = Format(Convert.ToInt32(Me.txtPrefixoLogin.Text), "00000") & "." & Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)
        Dim CodigoCliente As String = Me.txtPrefixoLogin.Text
        Dim Colunas As New List(Of String)
        Dim Valores As New List(Of String)
        Dim SQL As String = ""
        ' Colunas and Valores are parallel lists for the insert, so each Add pair must stay in the
        ' same order or values land in the wrong columns. Integer values become their string form
        ' when added.
        If Me.drUsuarioEdicao.RowState = DataRowState.Detached Then
            'insere
            Colunas.Add("Codigo")
            Valores.Add(BancoDados.NovoCodigo("usuario", "Codigo"))
            Colunas.Add("Login")
            Valores.Add("'" & MySqlHelper.EscapeString(Login) & "'")
            Colunas.Add("DataCriacao")
            Valores.Add("'" & Format(Now, "yyyy-MM-dd HH:mm") & "'")
            Colunas.Add("CodigoGrupo")
            ' New users always join group 11, the only group the listing and duplicate checks
            ' read.
            Valores.Add(11)
            Colunas.Add("Bloqueado")
            Valores.Add(0)
            Colunas.Add("Verificado")
            Valores.Add(0)
            Colunas.Add("PodeAlterarSenha")
            Valores.Add(1)
            Colunas.Add("AlteraSenhaProximoLogin")
            Valores.Add(0)
            Colunas.Add("CodigoCliente")
            Valores.Add(Me.txtPrefixoLogin.Text)
            Colunas.Add("NomeFantasia")
            Valores.Add("'" & MySqlHelper.EscapeString(Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)) & "'")
            Colunas.Add("RazaoSocial")
            Valores.Add("'" & MySqlHelper.EscapeString(Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)) & "'")
            Colunas.Add("Email")
            Valores.Add("'" & MySqlHelper.EscapeString(Me.txtEmail.Text) & "'")
            Colunas.Add("Senha")
            Valores.Add("'" & clsCriptografia.Criptografa(Me.txtSenha.Text) & "'")
            Colunas.Add("AcessoFinanceiroDralaLio")
            Valores.Add(If(Me.chkAcessoFinanceiro.Checked, 1, 0))
            Colunas.Add("DataModificacao")
            Valores.Add("'" & Format(Now, "yyyy-MM-dd HH:mm") & "'")
            SQL &= "insert into usuario (" & Join(Colunas.ToArray, ", ") & ") values (" & Join(Valores.ToArray, ", ") & ")"
        Else
            'altera 
            Colunas.Add("NomeFantasia = '" & MySqlHelper.EscapeString(Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)) & "'")
            Colunas.Add("RazaoSocial = '" & MySqlHelper.EscapeString(Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)) & "'")
            Colunas.Add("Email = '" & MySqlHelper.EscapeString(Me.txtEmail.Text) & "'")
            ' Only client users can hold financial access; for every other role 0 is written even
            ' if the checkbox was checked.
            Colunas.Add("AcessoFinanceiroDralaLio = " & If(Me(Me.drUsuarioEdicao) <> TiposUsuario.UsuarioCliente OrElse (Not Me.chkAcessoFinanceiro.Checked), 0, 1))
            ' The password is changed only when the box holds new text: blank or the untouched
            ' sentinel leaves the stored one as is.
            If Me.txtSenha.Text.Length > 0 AndAlso Me.txtSenha.Text <> SenhaInalterada Then
                Colunas.Add("Senha = '" & clsCriptografia.Criptografa(Me.txtSenha.Text) & "'")
            End If
            Colunas.Add("DataModificacao ='" & Format(Now, "yyyy-MM-dd HH:mm") & "'")
            ' Updates are keyed by the composed Login, which is why the login field is locked for
            ' existing rows.
            SQL &= "update usuario set " & Join(Colunas.ToArray, ", ") & " where Login = '" & MySqlHelper.EscapeString(Login) & "'"
        End If
        Try
            If BancoDados.ExecutaInstrucaoSQL(SQL) Then
                Me.dtUsuarios = Nothing 'a próxima entrada lê do banco os dados gravados (senha nova)
                Dim gc As New dralalio.servicesSoapClient
                Try
                    If Me.drUsuarioEdicao.RowState = DataRowState.Detached Then
                        'inclui
                        Module1.IncluiLog(drUsuarioLogado.Item("Codigo"), "Inclusão de novo " & If(Login.Length = 14 AndAlso IsNumeric(Login), "cliente  GE Web: " & CodigoCliente, "usuário GE Web: " & Login))
                        ' Before creating the web user, the client's group (named by
                        ' CodigoCliente) is created if it does not yet exist.
                        If IsNumeric(CodigoCliente) AndAlso Not gc.GrupoExiste(GeraChave({CodigoCliente & ""})) Then
                            gc.CriaGrupo(GeraChave({CodigoCliente & "", CodigoCliente}))
                        End If

                        ' A 14-digit numeric login is a CNPJ-style principal account, for which no
                        ' web user is created here; only prefixed client users are.
                        If Login.Length = 14 AndAlso IsNumeric(Login) Then
                        Else
                            Dim Grupos As New List(Of String)
                            Grupos.Add("Clientes")
                            Grupos.Add(CodigoCliente)
                            ' Without financial access the user also joins both restriction
                            ' groups, the same pair that AlteraPermissoesPastasFinanceiro adds and
                            ' removes.
                            If Not Me.chkAcessoFinanceiro.Checked Then
                                Grupos.Add("SemAcessoPastaBancos")
                                Grupos.Add("SemAcessoPastaNfe")
                            End If
                            gc.CriaUsuario(GeraChave({NomeUsuario, Login, Me.txtEmail.Text.ToLower, Me.txtSenha.Text, CodigoCliente, Join(Grupos.ToArray, ",")}))
                            If Me.txtEmail.Text.Trim.Length > 0 Then Me.EnviaEmail(False, Me.txtEmail.Text, Login, Me.txtSenha.Text, Me.txtNomeExibicao.Text)
                        End If

                    Else
                        'altera
                        Module1.IncluiLog(drUsuarioLogado.Item("Codigo"), "Alteração de dados do " & If(Login.Length = 14 AndAlso IsNumeric(Login), "cliente GE Web: " & CodigoCliente, "usuário GE Web: " & Login))
                        If gc.UsuarioExiste(GeraChave({Login})) Then
                            ' An empty password tells the web service to keep the current one when
                            ' the sentinel was left in place.
                            gc.AlteraDadosUsuario(GeraChave({NomeUsuario, Login, Me.txtEmail.Text, If(Me.txtSenha.Text = SenhaInalterada, "", Me.txtSenha.Text)}))

                            ' The flag is True when the user is not in SemAcessoPastaBancos. The
                            ' user is removed from both groups only when access is granted and
                            ' they are still in that group, and added only when access is revoked
                            ' and they are not. Otherwise nothing is called.
                            Dim SemAcessoFinanceiro As Boolean = Not gc.UsuarioEstaNoGrupo(GeraChave({Login, "SemAcessoPastaBancos"}))
                            If Me.chkAcessoFinanceiro.Checked AndAlso Not SemAcessoFinanceiro Then
                                gc.ExcluiUsuarioDoGrupo(GeraChave({Login, "SemAcessoPastaBancos"}))
                                gc.ExcluiUsuarioDoGrupo(GeraChave({Login, "SemAcessoPastaNfe"}))
                            ElseIf Not Me.chkAcessoFinanceiro.Checked AndAlso SemAcessoFinanceiro Then
                                gc.IncluiUsuarioNoGrupo(GeraChave({Login, "SemAcessoPastaBancos"}))
                                gc.IncluiUsuarioNoGrupo(GeraChave({Login, "SemAcessoPastaNfe"}))
                            End If
                        End If
                    End If
                Catch ex As Exception
                    'Gravar o valor original para o campo AcessoFinanceiroDralaLio
                    Me.chkAcessoFinanceiro.Checked = Me.drUsuarioEdicao.Item("AcessoFinanceiroDralaLio") IsNot DBNull.Value AndAlso Me.drUsuarioEdicao.Item("AcessoFinanceiroDralaLio") = 1
                    Dim sqlOri As String = "update usuario set AcessoFinanceiroDralaLio = " & If(Me.chkAcessoFinanceiro.Checked, 1, 0) & "  where Login = '" & MySqlHelper.EscapeString(Login) & "'"
                    BancoDados.ExecutaInstrucaoSQL(sqlOri)
                    Me.MsgBoxEx("Ocorreu um erro ao configurar as permissões para o usuário. Tente novamente mais tarde." & vbNewLine & "Se o problema persistir, entre em contato com o suporte.", MsgBoxStyle.Exclamation)
                Finally
                    ' A faulted client channel must be aborted, since Close on it throws; a
                    ' healthy one is closed normally.
                    If gc.State = ServiceModel.CommunicationState.Faulted Then gc.Abort() Else gc.Close()
                End Try
                ' Passing btnGravarDadosUsuario as sender makes btnFechar_Click show the saved
                ' message to a client user or reload the list for other roles.
                Me.btnFechar_Click(Me.btnGravarDadosUsuario, Nothing)
            Else
                Me.MsgBoxEx("Ocorreu um erro na gravação dos dados.", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            Me.MsgBoxEx("Ocorreu um erro na gravação dos dados. " & vbNewLine & ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Same group-sync rule as the update path of btnGravarDadosUsuario_Click. It returns True when
    ''' nothing needs changing. AndAlso means the Nfe group is touched only after the Bancos call
    ''' returns True. Exceptions are rethrown so grdUsuarios_CellValueChanged can roll back, and the
    ''' client is closed or aborted either way.
    ''' </summary>
    Private Function AlteraPermissoesPastasFinanceiro(NomeUsuario As String, PermitirAcessoFinanceiro As Boolean) As Boolean
        Dim gc As New dralalio.servicesSoapClient
        Try
            Dim SemAcessoFinanceiro As Boolean = Not gc.UsuarioEstaNoGrupo(GeraChave({NomeUsuario, "SemAcessoPastaBancos"}))
            If PermitirAcessoFinanceiro AndAlso Not SemAcessoFinanceiro Then
                Return gc.ExcluiUsuarioDoGrupo(GeraChave({NomeUsuario, "SemAcessoPastaBancos"})) AndAlso gc.ExcluiUsuarioDoGrupo(GeraChave({NomeUsuario, "SemAcessoPastaNfe"}))
            ElseIf Not PermitirAcessoFinanceiro AndAlso SemAcessoFinanceiro Then
                Return gc.IncluiUsuarioNoGrupo(GeraChave({NomeUsuario, "SemAcessoPastaBancos"})) AndAlso gc.IncluiUsuarioNoGrupo(GeraChave({NomeUsuario, "SemAcessoPastaNfe"}))
            Else
                Return True
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        Finally
            If gc.State = ServiceModel.CommunicationState.Faulted Then gc.Abort() Else gc.Close()
        End Try

    End Function

    ''' <summary>
    ''' Collects every validation message before showing them in one box, and returns True only when
    ''' there are none. Database duplicate checks run only if the field checks passed, so they never
    ''' see a malformed prefix or login.
    ''' </summary>
    Private Function Consiste() As Boolean
        Dim Erros As New List(Of String)
        If Me.txtNomeExibicao.Text.Trim.Length = 0 Then Erros.Add("- " & If(Me(Me.drUsuarioEdicao) = TiposUsuario.ClientePrincipal, "Nome fantasia", "Nome para exibição") & " é obrigatório")
        ' E-mail is mandatory for a ClientePrincipal; for other roles it is checked only when
        ' something was typed.
        If (Me(Me.drUsuarioEdicao) = TiposUsuario.ClientePrincipal OrElse Me.txtEmail.Text.Trim.Length > 0) AndAlso Not clsEmail.ValidaEmail(Me.txtEmail.Text) Then Erros.Add("- E-mail inválido")
        If Me(Me.drUsuarioEdicao) = TiposUsuario.UsuarioCliente AndAlso (Me.txtPrefixoLogin.Text.Trim.Length = 0 OrElse (Not IsNumeric(Me.txtPrefixoLogin.Text))) Then Erros.Add("- Prefixo de login inválido")
        If Me.txtLogin.Text.Trim.Length = 0 Then Erros.Add("- Login inválido")
        ' The password is checked for new users, and for existing users whenever the box is not
        ' empty. That includes the sentinel, which meets the rules.
        If Me.drUsuarioEdicao.RowState = DataRowState.Detached OrElse Me.txtSenha.Text.Length > 0 Then
            'Verifica a senha
            Dim regexpSenha As New System.Text.RegularExpressions.Regex("((?=.*\d)(?=.*[a-z])(?=.*[A-Z])(?=.*[@#$%&*+=.,<>{}?/:;!]).{8,30})")
            If Not regexpSenha.IsMatch(Me.txtSenha.Text) Then
                Erros.Add("- A senha não atende aos requisitos mínimos de segurança.")
            End If
            If Me.txtLogin.Text.Length > 0 AndAlso Me.txtSenha.Text.ToLower.Contains(Me.txtLogin.Text.ToLower) Then
                Erros.Add("- A senha não pode conter o nome de usuário (login)")
            End If
        End If
        If Erros.Count = 0 Then
            Dim CodigoCliente As String = Format(Convert.ToInt32(Me.txtPrefixoLogin.Text), "00000")
            Dim Login As String = If(Me(Me.drUsuarioEdicao) = TiposUsuario.UsuarioCliente, CodigoCliente & ".", "") & Me.txtLogin.Text
            Dim NomeUsuario As String = If(Me(Me.drUsuarioEdicao) = TiposUsuario.UsuarioCliente, CodigoCliente & ".", "") & Module1.PrimeiraLetraMaiuscula(Me.txtNomeExibicao.Text, True)
            ' When editing, the row's own login is passed as IgnorarLogin so a record never counts
            ' as a duplicate of itself; new rows pass "" and check against everyone.
            If Me(Me.drUsuarioEdicao) = TiposUsuario.ClientePrincipal AndAlso CpfCnpjJaCadastrado(Me.txtLogin.Text, If(drUsuarioEdicao.RowState = DataRowState.Detached, "", Login)) Then Erros.Add("- Cnpj já cadastrado.")
            ' Fantasy names only need to be unique within one CodigoCliente, so two clients may
            ' reuse the same name.
            If NomeFantasiaJaCadastrado(Me.txtNomeExibicao.Text, CodigoCliente, If(drUsuarioEdicao.RowState = DataRowState.Detached, "", Login)) Then Erros.Add("- Nome fantasia já cadastrado.")
            If Me.txtEmail.Text.Trim.Length > 0 AndAlso EmailJaCadastrado(Me.txtEmail.Text, If(drUsuarioEdicao.RowState = DataRowState.Detached, "", Login)) Then Erros.Add("- E-mail já cadastrado.")
        End If
        If Erros.Count > 0 Then Me.MsgBoxEx("Não foi possível gravar os dados." & vbNewLine & vbNewLine & Join(Erros.ToArray, vbNewLine), MsgBoxStyle.Exclamation)

        Return Erros.Count = 0
    End Function

    ''' <summary>
    ''' Compares digits only, so "12.345.678/0001-99" and "12345678000199" are the same CNPJ. Only
    ''' group 11 rows are searched, and IgnorarLogin excludes one login when non-empty.
    ''' </summary>
    Private Function CpfCnpjJaCadastrado(CpfCnpj As String, Optional IgnorarLogin As String = "") As Boolean
        Dim SqlCpfCnpj As String = "select * from usuario where CodigoGrupo = 11 and CpfCnpj = '" & Module1.SomenteNumeros(CpfCnpj) & "'" & If(IgnorarLogin.Length > 0, " and Login <> '" & MySqlHelper.EscapeString(IgnorarLogin) & "'", "")
        Dim dtCpfCnpj As DataTable = BancoDados.AbreTabela("usuario", SqlCpfCnpj)
        Return dtCpfCnpj.Rows.Count > 0
    End Function
    ''' <summary>
    ''' Matches the name against RazaoSocial, which btnGravarDadosUsuario_Click always fills with
    ''' the same text as NomeFantasia.
    ''' </summary>
    Private Function NomeFantasiaJaCadastrado(NomeFantasia As String, CodigoCliente As Integer, Optional IgnorarLogin As String = "") As Boolean
        Dim SqlRazaoSocial As String = "select * from usuario where CodigoGrupo = 11 and RazaoSocial = '" & MySqlHelper.EscapeString(NomeFantasia) & "' and CodigoCliente = " & CodigoCliente & If(IgnorarLogin.Length > 0, " and Login <> '" & MySqlHelper.EscapeString(IgnorarLogin) & "'", "")
        Dim dtRazaoSocial As DataTable = BancoDados.AbreTabela("usuario", SqlRazaoSocial)
        Return dtRazaoSocial.Rows.Count > 0
    End Function
    Private Function EmailJaCadastrado(Email As String, Optional IgnorarLogin As String = "") As Boolean
        Dim SqlEmail As String = "select * from usuario where CodigoGrupo = 11 and Email = '" & MySqlHelper.EscapeString(Email) & "'" & If(IgnorarLogin.Length > 0, " and Login <> '" & MySqlHelper.EscapeString(IgnorarLogin) & "'", "")
        Dim dtEmail As DataTable = BancoDados.AbreTabela("usuario", SqlEmail)
        Return dtEmail.Rows.Count > 0
    End Function

    ''' <summary>
    ''' Single wrapper over MsgBox, so every prompt in the form goes through one place.
    ''' </summary>
    Private Function MsgBoxEx(mensagem As String, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.OkOnly) As MsgBoxResult
        Return MsgBox(mensagem, buttons)
    End Function

    ''' <summary>
    ''' Builds the welcome message for a new login, with the credentials in the body. UsuarioCnpj
    ''' picks the principal-account template; btnGravarDadosUsuario_Click calls it with False for
    ''' client users. Send errors are rethrown with the original message and inner exception.
    ''' </summary>
    Private Function EnviaEmail(UsuarioCnpj As Boolean, Email As String, NomeUsuario As String, Senha As String, Optional NomeExibicao As String = "") As Boolean
        Dim Assunto As String = If(UsuarioCnpj, "Gerenciamento de usuários para acesso ao GE Web", "Acesso ao GE Web")
        Dim HTML As String = ""

        If UsuarioCnpj Then
            HTML = "<p>Prezado(a),</p>
                     <p>Gostaríamos de informar que um usuário e senha foram criados em nosso site para que você possa incluir e gerenciar os acessos de sua equipe ao GE Web.</p>
                     <p>Abaixo estão os detalhes do seu login:</p>
                     <p><b>Usuário:</b> " & NomeUsuario & "<br>
                     <b>Senha:</b> " & Senha & "</p>
                     <p><a href='https://empresa.example/login' target='_blank'>Clique aqui para acessar</a>. Por meio dessa página você poderá incluir, excluir e alterar os acessos dos colaboradores da sua empresa no GE Web.</p>
                     <p>Caso tenha alguma dúvida ou precise de suporte técnico, nossa equipe de atendimento estará à disposição para ajudar.</p>
                     <p>Agradecemos a confiança em nossos serviços e esperamos que o GE Web traga benefícios significativos para o seu negócio. Caso tenha qualquer feedback ou sugestão, não hesite em compartilhar conosco.</p>
                     <p>Atenciosamente,</p>
                     <p>Equipe Empresa Exemplo<br>
                     (11) 5555-0100</p>"
        Else
            HTML = "Prezado(a) " & NomeExibicao & ",</p>
                     <p>Gostaríamos de informar que o gestor da sua empresa criou um usuário e senha para que você possa acessar o GE Web.</p>
                     <p>Abaixo estão os detalhes do seu login:</p>
                     <p><b>Usuário:</b> " & NomeUsuario & "<br>
                     <b>Senha:</b> " & Senha & "</p>
                     <p>Existem duas formas de acessar o GE Web:</p>
                     <p>1.	Acesso através de um atalho na área de trabalho:</p>
                     <ul><li>Baixe e execute o aplicativo do GE Web através do seguinte link: <a href='https://empresa.example/arquivos/DralaLio.exe' target='_blank'>https://empresa.example/arquivos/DralaLio.exe</a></li>
                     <li>Após executar o aplicativo, siga as instruções da tela.</li>
                     <li>Clique duas vezes no atalho para iniciar o aplicativo e inserir suas credenciais de login (usuário e senha) para acessar o GE Web de forma rápida e prática.</li>
                     </ul>
                     <p>2.	Acesso através do navegador de internet:</p>
                     <ul><li>Abra seu navegador preferido (como Google Chrome, Mozilla Firefox, etc.).</li>
                     <li>Acesse <a href='https://dralalio.empresa.example/' target='_blank'>dralalio.empresa.example</a>.</li>
                     <li>Insira seu nome de usuário e senha nos campos fornecidos.</li>
                     <li>Clique em 'Entrar'.</li></ul>
                     <p>Com essas opções de acesso, você poderá aproveitar todos os recursos e benefícios do GE Web, permitindo uma gestão eficiente e produtiva das atividades da sua equipe.</p>
                     <p>Em caso de dúvidas, dificuldades técnicas ou suporte adicional, nossa equipe de atendimento estará à disposição para ajudar. Não hesite em entrar em contato conosco caso precise de qualquer assistência.</p>
                     <p>Agradecemos pela confiança em nossos serviços e estamos ansiosos para auxiliá-lo(a) a obter o máximo do GE Web.</p>
                     <p>Atenciosamente,</p>
                     <p>Equipe Empresa Exemplo<br>
                     (11) 5555-0100</p>"
        End If

        Try
            ' Returns whatever clsEmail.enviaEmail reports, and a thrown error reaches
            ' btnGravarDadosUsuario_Click, where it triggers the financial-flag rollback.
            Return clsEmail.enviaEmail("info@empresa.example", Email, Assunto, HTML)
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try

    End Function

#End Region

#Region "Sobrescrita dados novo usuário"
    ''' <summary>
    ''' Creates a Detached row, which TipoUsuario treats as a UsuarioCliente and CarregaDadosUsuario
    ''' as insert mode. Copying the logged user's CodigoCliente pre-fills the prefix, so a principal
    ''' account creates users under its own code.
    ''' </summary>
    Private Sub btnNovoUsuario_Click(sender As Object, e As EventArgs) Handles btnNovoUsuario.Click
        Dim drNovoUsuario As DataRow = Me.dtUsuarios.NewRow()
        drNovoUsuario.Item("CodigoCliente") = Me.drUsuarioLogado.Item("CodigoCliente")
        Me.CarregaDadosUsuario(drNovoUsuario)
    End Sub

    Private Sub grdUsuarios_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles grdUsuarios.CellFormatting
        Dim dgvr As DataGridViewRow = Me.grdUsuarios.Rows(e.RowIndex)
        Dim dr As DataRow = dgvr.DataBoundItem.row
        ' Principal (CNPJ) accounts are drawn in SteelBlue to stand out from their client users in
        ' the list.
        dgvr.DefaultCellStyle.ForeColor = If(Me(dr) = TiposUsuario.ClientePrincipal, Color.SteelBlue, Color.Black)
    End Sub

    Private Sub frmCadastroUsuarios_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Enter triggers the main button of the visible login or reset panel. Escape acts only on
        ' a standalone window showing the edit or reset panel, where it prefers cancel and
        ' otherwise closes.
        If e.KeyCode = Keys.Enter Then
            If Me.pnlLogin.Visible Then
                Me.btnEntrar.PerformClick()
            ElseIf Me.pnlEsqueciMinhaSenha.Visible Then
                Me.btnEsqueciMinhaSenha.PerformClick()
            End If
        ElseIf e.KeyCode = Keys.Escape AndAlso (Me.pnlCadastroUsuario.Visible OrElse Me.pnlEsqueciMinhaSenha.Visible) AndAlso Me.Parent Is Nothing Then
            If Me.btnCancelarEdicaoUsuario.Visible AndAlso Me.btnCancelarEdicaoUsuario.Enabled Then
                Me.btnCancelarEdicaoUsuario.PerformClick()
            Else
                Me.btnFechar.PerformClick()
            End If
        End If
    End Sub

    Private Sub tmrMensagemTemporaria_Tick(sender As Object, e As EventArgs) Handles tmrMensagemTemporaria.Tick
        ' One tick hides the "saved" message; the check keeps it from touching the label after the
        ' user has moved to another panel.
        Me.tmrMensagemTemporaria.Stop()
        If Me.pnlCadastroUsuario.Visible Then
            Me.lblMensagemEdicao.Visible = False
        End If
    End Sub

#End Region

#Region "Esqueci minha senha"

    ''' <summary>
    ''' Decides what "close" means from the current state. The checks run in order: logoff sender,
    ''' client user (message after save, otherwise close or raise BotaoFecharClicado), edit panel
    ''' back to list, reset panel back to login, and finally closing the window or notifying the
    ''' host.
    ''' </summary>
    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        If sender Is btnLogoff Then
            My.Settings.Usuario = ""
            My.Settings.Senha = ""
            My.Settings.Save()
            Me.txtUsuarioLogin.Text = ""
            Me.txtSenhaLogin.Text = ""
            Me.chkPermanecerConectado.Checked = False
            Me.lblMensagemLogin.Text = ""
            Me.ExibePanel(Me.pnlLogin)
        Else
            If Me(Me.drUsuarioLogado) = TiposUsuario.UsuarioCliente Then
                If sender Is btnGravarDadosUsuario Then
                    Me.lblMensagemEdicao.Text = "Dados alterados com sucesso!"
                    Me.lblMensagemEdicao.ForeColor = Color.White
                    Me.lblMensagemEdicao.Visible = True
                    Me.lblMensagemEdicao.BringToFront()
                    Me.tmrMensagemTemporaria.Start()
                ElseIf Me.Parent Is Nothing Then
                    MyBase.Close()
                Else
                    RaiseEvent BotaoFecharClicado(sender, e)
                End If
            Else
                If sender Is btnGravarDadosUsuario Then
                    Me.CarregaListaUsuarios()
                ElseIf Me.pnlCadastroUsuario.Visible Then
                    Me.ExibePanel(Me.pnlListagemUsuarios)
                ElseIf Me.pnlEsqueciMinhaSenha.Visible Then
                    Me.ExibePanel(Me.pnlLogin)
                ElseIf Me.Parent Is Nothing Then
                    MyBase.Close()
                Else
                    RaiseEvent BotaoFecharClicado(sender, e)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Delegates with btnLogoff as sender, which selects the logoff branch there.
    ''' </summary>
    Private Sub btnLogoff_Click(sender As Object, e As EventArgs) Handles btnLogoff.Click
        Me.btnCancelarEdicaoUsuario_Click(btnLogoff, e)
    End Sub

    ''' <summary>
    ''' One button drives three stages chosen by the visible sub-panel: find the account and send a
    ''' code (pnlEsqueciSenha1, or the resend label), check the code (pnlEsqueciSenha2), then save
    ''' the new password (pnlNovaSenha). State between stages lives in Tag values:
    ''' btnEsqueciMinhaSenha.Tag holds {email, code, send time}, txtNovaSenha.Tag holds the filter
    ''' for the one matched row, and tmrEsqueciMinhaSenha.Tag holds the resend countdown.
    ''' </summary>
    Private Sub btnEsqueciMinhaSenha_Click(sender As Object, e As EventArgs) Handles btnEsqueciMinhaSenha.Click, lblReenviarCodigoRedefinicaoSenha.Click
        If Me.pnlEsqueciSenha1.Visible OrElse (sender Is lblReenviarCodigoRedefinicaoSenha) Then
            Dim Where As String = ""
            ' An entry with "@" is looked up by e-mail.
            If Me.txtLoginEsqueciSenha.Text.Contains("@") Then
                If Not clsEmail.ValidaEmail(Me.txtLoginEsqueciSenha.Text) Then
                    Me.MsgBoxEx("O endereço de e-mail digitado não é valido.", MsgBoxStyle.Exclamation)
                    Me.txtLoginEsqueciSenha.Focus()
                    Exit Sub
                End If
                ' A client-user login "NNNNN.name" must have five digits before the dot, and they
                ' must equal My.Settings.CodigoCliente. For "00042.joao", character 5 is "." and
                ' "00042" converts to 42.
                Where = "email = '" & Me.txtLoginEsqueciSenha.Text & "'"
            ElseIf Me.txtLoginEsqueciSenha.Text.Length > 6 AndAlso Me.txtLoginEsqueciSenha.Text.Substring(5, 1) = "." Then
                'Redefinição de senha dos usuários do cliente
                If Not (Me.txtLoginEsqueciSenha.Text.Length > 5 AndAlso IsNumeric(Me.txtLoginEsqueciSenha.Text.Substring(0, 5))) Then
                    Me.MsgBoxEx("O nome de usuário digitado não é valido.", MsgBoxStyle.Exclamation)
                    Me.txtLoginEsqueciSenha.Focus()
                    Exit Sub
                ElseIf (Convert.ToInt32(Me.txtLoginEsqueciSenha.Text.Substring(0, 5)) <> My.Settings.CodigoCliente) Then
                    Me.MsgBoxEx("Nome de usuário inválido para este CNPJ.", MsgBoxStyle.Exclamation)
                    Me.txtLoginEsqueciSenha.Focus()
                    Exit Sub
                End If
                Where = "login = '" & Me.txtLoginEsqueciSenha.Text.Replace("'", "''") & "'"
            ElseIf Module1.SomenteNumeros(Me.txtLoginEsqueciSenha.Text).Length = 14 Then
                If Not (Module1.SomenteNumeros(Me.txtLoginEsqueciSenha.Text.Trim) = Module1.SomenteNumeros(My.Settings.Cnpj)) Then
                    Me.MsgBoxEx("Nome de usuário inválido para este CNPJ.", MsgBoxStyle.Exclamation)
                    Me.txtLoginEsqueciSenha.Focus()
                    Exit Sub
                End If
                Where = "login = '" & Module1.SomenteNumeros(Me.txtLoginEsqueciSenha.Text) & "'"
            Else
                Me.MsgBoxEx("O nome de usuário digitado não é valido.", MsgBoxStyle.Exclamation)
                Me.txtLoginEsqueciSenha.Focus()
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If Me.dtUsuarios Is Nothing Then Me.dtUsuarios = BancoDados.AbreTabela("usuario", "select * from usuario where CodigoGrupo = " & 11 & " order by CodigoCliente, CpfCnpj desc")
            Dim Usuarios() As DataRow = Me.dtUsuarios.Select(Where)
            ' Code and name come from the first match before any fallback below, so the e-mail can
            ' still name the original account when it goes to the CNPJ address.
            Dim CodigoUsuario As Integer = If(Usuarios.Length > 0, Usuarios(0).Item("Codigo"), 0)
            Dim NomeFantasiaUsuario As String = If(Usuarios.Length > 0, Usuarios(0).Item("NomeFantasia"), "")
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            ' The filter is remembered only when it found exactly one row; stage three treats an
            ' empty Tag as an error.
            Me.txtNovaSenha.Tag = If(Usuarios.Length = 1, Where, "")
            ' A client user without e-mail falls back to the address of the CNPJ login from
            ' settings after the user confirms. A resend skips the question because it was already
            ' answered.
            If Usuarios.Length > 0 AndAlso Usuarios(0)("email").ToString.Trim.Length = 0 AndAlso Me.txtLoginEsqueciSenha.Text.Length > 6 AndAlso Me.txtLoginEsqueciSenha.Text.Substring(5, 1) = "." Then
                'Caso um usuário do cliente não tenha e-mail, será apurado se já existe e-mail cadastrado para o CNPJ no GE Web.
                Where = "login = '" & Module1.SomenteNumeros(My.Settings.Cnpj) & "'"
                Usuarios = Me.dtUsuarios.Select(Where)
                If Usuarios.Length = 1 AndAlso Not (sender Is lblReenviarCodigoRedefinicaoSenha) AndAlso Me.MsgBoxEx("Nenhum endereço de e-mail cadastrado para este usuário." & vbNewLine & vbNewLine & "Deseja que o código para redefinição de senha seja enviado para " & Usuarios(0).Item("email").ToString & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            If Usuarios.Length = 0 Then
                Me.txtLoginEsqueciSenha.Focus()
                Me.MsgBoxEx("Não foi possível localizar o usuário com base nas informações digitadas.", MsgBoxStyle.Exclamation)
            ElseIf Usuarios.Length > 1 Then
                Me.txtLoginEsqueciSenha.Focus()
                Me.MsgBoxEx("Mais de uma conta encontrada. Entre em contato com o suporte.", MsgBoxStyle.Exclamation)
            ElseIf (Usuarios(0)("CodigoCliente") <> My.Settings.CodigoCliente) Then
                Me.MsgBoxEx("Endereço de e-mail inválido para este CNPJ.", MsgBoxStyle.Exclamation)
                Me.txtLoginEsqueciSenha.Focus()
            ElseIf Usuarios(0)("email").ToString.Trim.Length = 0 Then
                Me.MsgBoxEx("Nenhum endereço de e-mail associado a esse usuário.", MsgBoxStyle.Exclamation)
                Me.txtLoginEsqueciSenha.Focus()
            ElseIf (Me.tmrEsqueciMinhaSenha.Enabled AndAlso (Usuarios(0)("Email").ToString = Me.btnEsqueciMinhaSenha.Tag(0))) OrElse EnviaEmailRedefinicaoSenha(Usuarios(0)("NomeFantasia"), Usuarios(0)("email"), NomeFantasiaUsuario) Then
                'Envia o e-mail
                Module1.IncluiLog(Usuarios(0)("Codigo"), "Solicitação de redefinição da senha do usuário " & CodigoUsuario)
                Me.pnlEsqueciSenha1.Visible = False
                Me.pnlEsqueciSenha2.Visible = True
                Me.txtCodigoEsqueciSenha.Focus()
                ' Only a fresh send restarts the 60-step countdown and updates the message; a
                ' skipped resend leaves the running timer alone.
                If Not Me.tmrEsqueciMinhaSenha.Enabled OrElse (Usuarios(0)("Email").ToString <> Me.btnEsqueciMinhaSenha.Tag(0)) Then
                    Me.lblMensagemEsqueciSenha.Text = "Enviamos um e-mail para " & Usuarios(0)("email").ToString & " contendo o código de verificação para redefinição da sua senha."
                    Me.tmrEsqueciMinhaSenha.Tag = 60
                    Me.lblReenviarCodigoRedefinicaoSenha.Text = "Aguarde " & tmrEsqueciMinhaSenha.Tag & " segundos para reenviá-lo."
                    Me.lblReenviarCodigoRedefinicaoSenha.Cursor = Cursors.Default
                    Me.tmrEsqueciMinhaSenha.Start()
                End If
            Else
                ' Clearing the Tag drops any earlier code so it cannot be used after a failed
                ' send.
                Me.btnEsqueciMinhaSenha.Tag = "" 'Limpa o código de redefinição de senha
                Me.MsgBoxEx("Não foi possível enviar o e-mail para redefinição da senha.", MsgBoxStyle.Exclamation)
            End If
        ElseIf Me.pnlEsqueciSenha2.Visible Then
            ' The code expires one hour after the send time stored in the Tag: a code sent at
            ' 10:00 is refused after 11:00.
            Dim Codigo As String = Me.btnEsqueciMinhaSenha.Tag(1)
            Dim DataEnvio As DateTime = Convert.ToDateTime(Me.btnEsqueciMinhaSenha.Tag(2)).AddHours(1)
            If Codigo <> Me.txtCodigoEsqueciSenha.Text Then
                Me.MsgBoxEx("O código digitado é inválido.", MsgBoxStyle.Exclamation)
                Me.txtCodigoEsqueciSenha.Focus()
            ElseIf Now() > DataEnvio Then
                Me.MsgBoxEx("Esse código expirou. Envie uma nova solicitação para redefinição da senha.", MsgBoxStyle.Exclamation)
                Me.txtCodigoEsqueciSenha.Focus()
            Else
                Me.tmrEsqueciMinhaSenha.Stop()
                Me.lblMensagemEsqueciSenha.Text = "Agora é hora de alterar sua senha. Basta digitar a nova senha no campo abaixo e clicar no botão para confirmar."
                Me.pnlEsqueciSenha2.Visible = False
                Me.pnlNovaSenha.Visible = True
                Me.txtNovaSenha.Focus()
            End If
        Else
            'Verifica a senha
            Dim regexpSenha As New System.Text.RegularExpressions.Regex("((?=.*\d)(?=.*[a-z])(?=.*[A-Z])(?=.*[@#$%&*+=.,<>{}?/:;!]).{8,30})")
            If Not regexpSenha.IsMatch(Me.txtNovaSenha.Text) Then
                Me.MsgBoxEx("A senha não atende aos requisitos mínimos de segurança.", MsgBoxStyle.Exclamation)
                Me.txtNovaSenha.Focus()
            ElseIf Me.txtNovaSenha.Tag.ToString.Length > 0 AndAlso Me.txtNovaSenha.Text.ToLower.Contains(Me.dtUsuarios.Select(Me.txtNovaSenha.Tag)(0)("Login").ToString.ToLower.Split("."c).Last) Then
                Me.MsgBoxEx("A senha não pode conter o nome de usuário (login).", MsgBoxStyle.Exclamation)
                Me.txtNovaSenha.Focus()
            ElseIf Me.txtNovaSenha.Tag.ToString.Length = 0 Then
                Me.MsgBoxEx("Erro inesperado.", MsgBoxStyle.Critical)
            Else
                ' The row is found again from the stored filter, and the update is keyed by
                ' Codigo, so exactly the account identified in stage one is changed.
                Dim Usuarios() As DataRow = Me.dtUsuarios.Select(Me.txtNovaSenha.Tag)
                If Usuarios.Length = 1 Then
                    Dim SQL As String = ""
                    Dim Colunas As New List(Of String)
                    Colunas.Add("Senha = '" & clsCriptografia.Criptografa(Me.txtNovaSenha.Text) & "'")
                    Colunas.Add("DataModificacao ='" & Format(Now, "yyyy-MM-dd HH:mm") & "'")
                    SQL = "update usuario set " & Join(Colunas.ToArray, ", ") & " where Codigo = '" & Usuarios(0).Item("Codigo") & "'"
                    Try
                        If BancoDados.ExecutaInstrucaoSQL(SQL) Then
                            ' The log is attributed to the logged user if there is one, otherwise
                            ' to the account whose password was reset.
                            Module1.IncluiLog(If(Me.drUsuarioLogado IsNot Nothing, Me.drUsuarioLogado.Item("Codigo"), Usuarios(0).Item("Codigo")), "Redefinição de senha do " & If(Usuarios(0).Item("login").Length = 14 AndAlso IsNumeric(Usuarios(0).Item("login")), "cliente GE Web: " & Usuarios(0).Item("CodigoCliente"), "usuário GE Web: " & Usuarios(0).Item("login")))
                            Me.dtUsuarios = Nothing 'a próxima entrada lê a senha nova do banco
                            Dim gc As New dralalio.servicesSoapClient
                            Try
                                ' The web-service password is updated only for users that already
                                ' exist there; a principal CNPJ account without a web user changes
                                ' only in the database.
                                If gc.UsuarioExiste(GeraChave({Usuarios(0).Item("login")})) Then
                                    gc.AlteraDadosUsuario(GeraChave({Usuarios(0).Item("NomeFantasia"), Usuarios(0).Item("login"), Usuarios(0).Item("Email").ToString, If(Me.txtNovaSenha.Text = SenhaInalterada, "", Me.txtNovaSenha.Text)}))
                                End If
                            Finally
                                If gc.State = ServiceModel.CommunicationState.Faulted Then gc.Abort() Else gc.Close()
                            End Try

                            Me.MsgBoxEx("Senha alterada com sucesso!", MsgBoxStyle.Information)
                            ' Closing routes through btnFechar_Click, which sends the user from
                            ' the reset panel back to login.
                            Me.btnFechar.PerformClick()
                        Else
                            Me.MsgBoxEx("Ocorreu um erro ao gravar a nova senha. Entre em contato com o suporte.", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                    Catch ex As Exception
                        Me.MsgBoxEx("Erro inesperado ao gravar a nova senha. Entre em contato com o suporte.", MsgBoxStyle.Exclamation)
                    End Try
                Else
                    Me.MsgBoxEx("Mais de uma conta encontrada. Entre em contato com o suporte.", MsgBoxStyle.Exclamation)

                End If

            End If
        End If
    End Sub

    Private Sub btnAbrePanelEsqueciMinhaSenha_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btnAbrePanelEsqueciMinhaSenha.LinkClicked
        Me.pnlEsqueciSenha1.Visible = True
        Me.pnlEsqueciSenha2.Visible = False
        Me.lblMensagemEsqueciSenha.Text = "Esqueceu sua senha?" & vbNewLine & "Preencha o campo abaixo para redefiní-la."
        Me.ExibePanel(Me.pnlEsqueciMinhaSenha)
        Me.txtLoginEsqueciSenha.Focus()
    End Sub


    ''' <summary>
    ''' Counts the Tag down by one per tick, from the 60 set when a code was sent. When it would
    ''' reach 1 the timer stops and the label becomes a clickable resend link, which
    ''' btnEsqueciMinhaSenha_Click treats as a new send.
    ''' </summary>
    Private Sub tmrEsqueciMinhaSenha_Tick(sender As Object, e As EventArgs) Handles tmrEsqueciMinhaSenha.Tick
        If Convert.ToInt16(Me.tmrEsqueciMinhaSenha.Tag) > 1 Then
            Me.tmrEsqueciMinhaSenha.Tag = Convert.ToInt16(Me.tmrEsqueciMinhaSenha.Tag) - 1
            Me.lblReenviarCodigoRedefinicaoSenha.Text = "Aguarde " & Me.tmrEsqueciMinhaSenha.Tag & " segundos para reenviá-lo."
        Else
            Me.tmrEsqueciMinhaSenha.Stop()
            Me.lblReenviarCodigoRedefinicaoSenha.Text = "Clique aqui para reenviá-lo"
            Me.lblReenviarCodigoRedefinicaoSenha.Cursor = Cursors.Hand
        End If
    End Sub

    ''' <summary>
    ''' Generates a six-digit code, stores it with the address and time in btnEsqueciMinhaSenha.Tag
    ''' for stage two, and mails it. The countdown timer is stopped first so the caller restarts it
    ''' only after a successful send. Errors are shown here and reported as False instead of being
    ''' thrown.
    ''' </summary>
    Private Function EnviaEmailRedefinicaoSenha(NomeFantasiaDestinatario As String, EmailDestinatario As String, Optional NomeFantasiaConta As String = "") As Boolean
        Me.tmrEsqueciMinhaSenha.Stop()
        Dim BytesCodigo(3) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(BytesCodigo)
        End Using
        ' Four random bytes form a UInt32, and Mod 999999 plus 1 keeps the code between 1 and
        ' 999999, padded to six digits. A value of 1000000 gives 1000000 Mod 999999 = 1, plus 1 =
        ' 2, shown as "000002".
        Dim Codigo As String = Format((BitConverter.ToUInt32(BytesCodigo, 0) Mod 999999UI) + 1UI, "000000")
        Me.btnEsqueciMinhaSenha.Tag = {EmailDestinatario, Codigo, Now}
        Dim Assunto As String = "Código de Verificação para Redefinição de Senha"
        Dim HTML As String = "<p>Olá " & NomeFantasiaDestinatario & ",</p>
                               <p>Recebemos uma solicitação para redefinir a senha da " & If(NomeFantasiaConta.Length > 0 AndAlso NomeFantasiaConta <> NomeFantasiaDestinatario, "conta do(a) '" & NomeFantasiaConta & "' do DralaLio", "sua conta do DralaLio") & ". Se você não reconhece essa solicitação, por favor, ignore este e-mail. Caso contrário, use o código de verificação abaixo para a redefinição da senha.</p>
                               <p><strong>O código de verificação é: " & Codigo & "</strong></p>
                               <p>Por motivos de segurança, este código será válido por uma hora. Se o código não for utilizado dentro desse período, será necessário solicitar um novo código de verificação.</p>
                               <p>Se você tiver alguma dúvida ou precisar de ajuda, não hesite em entrar em contato com nosso suporte.</p>
                               <p>Atenciosamente,</p>
                               <p>Equipe de Suporte<br>
                               Empresa Exemplo<br>
                               (11) 5555-0100</p>"

        Try
            Return clsEmail.enviaEmail("info@empresa.example", EmailDestinatario, Assunto, HTML)
        Catch ex As Exception
            Me.MsgBoxEx("Ocorreu um erro ao tentar enviar o e-mail para redefinição da senha." & vbNewLine & ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub lblRegrasNovaSenha_Click(sender As Object, e As EventArgs) Handles lblRegrasNovaSenha.Click
        Me.MsgBoxEx("", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Deletes by Login after confirmation, and removes the grid row only when the database delete
    ''' reports success.
    ''' </summary>
    Private Sub mnuExcluirUsuario_Click(sender As Object, e As EventArgs) Handles mnuExcluirUsuario.Click
        If Me.grdUsuarios.SelectedRows.Count > 0 Then
            If Me.MsgBoxEx("Tem certeza que deseja excluir o usuário " & Me.grdUsuarios.SelectedRows.Item(0).DataBoundItem.row.Item("Login"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Dim SQL As String = "delete from usuario where login = '" & MySqlHelper.EscapeString(Me.grdUsuarios.SelectedRows.Item(0).DataBoundItem.row.Item("Login").ToString) & "'"
                If BancoDados.ExecutaInstrucaoSQL(SQL) Then
                    Me.grdUsuarios.Rows.Remove(Me.grdUsuarios.SelectedRows.Item(0))
                End If
            End If
        End If
    End Sub

    Private Sub grdUsuarios_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles grdUsuarios.CellMouseDown
        ' A right-click first moves the current cell under the pointer, so the context-menu
        ' actions that read SelectedRows(0) act on the row that was clicked.
        If e.Button = Windows.Forms.MouseButtons.Right Then Me.grdUsuarios.CurrentCell = Me.grdUsuarios.Item(e.ColumnIndex, e.RowIndex)
    End Sub

#End Region

End Class
