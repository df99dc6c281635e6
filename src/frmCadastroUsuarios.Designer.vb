<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCadastroUsuarios
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCadastroUsuarios))
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.lblMensagemLogin = New System.Windows.Forms.Label()
        Me.btnAbrePanelEsqueciMinhaSenha = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUsuarioLogin = New System.Windows.Forms.TextBox()
        Me.txtSenhaLogin = New System.Windows.Forms.TextBox()
        Me.chkPermanecerConectado = New System.Windows.Forms.CheckBox()
        Me.btnCancelarLogin = New System.Windows.Forms.Button()
        Me.btnEntrar = New System.Windows.Forms.Button()
        Me.pnlCadastroUsuario = New System.Windows.Forms.Panel()
        Me.btnCancelarEdicaoUsuario = New System.Windows.Forms.Button()
        Me.btnGravarDadosUsuario = New System.Windows.Forms.Button()
        Me.lblSenha = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.lblSeparador = New System.Windows.Forms.Label()
        Me.txtLogin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrefixoLogin = New System.Windows.Forms.TextBox()
        Me.chkAcessoFinanceiro = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblNomeExibicao = New System.Windows.Forms.Label()
        Me.txtNomeExibicao = New System.Windows.Forms.TextBox()
        Me.pnlListagemUsuarios = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.grdUsuarios = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnNovoUsuario = New System.Windows.Forms.Button()
        Me.pnlEsqueciMinhaSenha = New System.Windows.Forms.Panel()
        Me.pnlNovaSenha = New System.Windows.Forms.GroupBox()
        Me.lblRegrasNovaSenha = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNovaSenha = New System.Windows.Forms.TextBox()
        Me.lblMensagemEsqueciSenha = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnEsqueciMinhaSenha = New System.Windows.Forms.Button()
        Me.pnlEsqueciSenha2 = New System.Windows.Forms.GroupBox()
        Me.lblReenviarCodigoRedefinicaoSenha = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCodigoEsqueciSenha = New System.Windows.Forms.TextBox()
        Me.pnlEsqueciSenha1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtLoginEsqueciSenha = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAlterarDados = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExcluirUsuario = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlterarSenhaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SairToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlLoading = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCabecalho = New System.Windows.Forms.Panel()
        Me.pnlUsuarioLogado = New System.Windows.Forms.Panel()
        Me.btnLogoff = New System.Windows.Forms.Button()
        Me.lblUsuarioLogado = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Button()
        Me.lblMensagemEdicao = New System.Windows.Forms.Label()
        Me.pnlConteudo = New System.Windows.Forms.Panel()
        Me.tmrMensagemTemporaria = New System.Windows.Forms.Timer(Me.components)
        Me.tmrEsqueciMinhaSenha = New System.Windows.Forms.Timer(Me.components)
        Me.pnlLogin.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlCadastroUsuario.SuspendLayout()
        Me.pnlListagemUsuarios.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdUsuarios, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.pnlEsqueciMinhaSenha.SuspendLayout()
        Me.pnlNovaSenha.SuspendLayout()
        Me.pnlEsqueciSenha2.SuspendLayout()
        Me.pnlEsqueciSenha1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.pnlLoading.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCabecalho.SuspendLayout()
        Me.pnlUsuarioLogado.SuspendLayout()
        Me.pnlConteudo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLogin
        '
        Me.pnlLogin.Controls.Add(Me.lblMensagemLogin)
        Me.pnlLogin.Controls.Add(Me.btnAbrePanelEsqueciMinhaSenha)
        Me.pnlLogin.Controls.Add(Me.GroupBox1)
        Me.pnlLogin.Controls.Add(Me.btnCancelarLogin)
        Me.pnlLogin.Controls.Add(Me.btnEntrar)
        Me.pnlLogin.Location = New System.Drawing.Point(14, 17)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(429, 392)
        Me.pnlLogin.TabIndex = 33
        Me.pnlLogin.Visible = False
        '
        'lblMensagemLogin
        '
        Me.lblMensagemLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMensagemLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagemLogin.ForeColor = System.Drawing.Color.Red
        Me.lblMensagemLogin.Location = New System.Drawing.Point(14, 13)
        Me.lblMensagemLogin.Name = "lblMensagemLogin"
        Me.lblMensagemLogin.Size = New System.Drawing.Size(400, 35)
        Me.lblMensagemLogin.TabIndex = 109
        Me.lblMensagemLogin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAbrePanelEsqueciMinhaSenha
        '
        Me.btnAbrePanelEsqueciMinhaSenha.AutoSize = True
        Me.btnAbrePanelEsqueciMinhaSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrePanelEsqueciMinhaSenha.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.btnAbrePanelEsqueciMinhaSenha.Location = New System.Drawing.Point(21, 231)
        Me.btnAbrePanelEsqueciMinhaSenha.Name = "btnAbrePanelEsqueciMinhaSenha"
        Me.btnAbrePanelEsqueciMinhaSenha.Size = New System.Drawing.Size(92, 12)
        Me.btnAbrePanelEsqueciMinhaSenha.TabIndex = 4
        Me.btnAbrePanelEsqueciMinhaSenha.TabStop = True
        Me.btnAbrePanelEsqueciMinhaSenha.Text = "Esqueci minha senha"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtUsuarioLogin)
        Me.GroupBox1.Controls.Add(Me.txtSenhaLogin)
        Me.GroupBox1.Controls.Add(Me.chkPermanecerConectado)
        Me.GroupBox1.Location = New System.Drawing.Point(23, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 177)
        Me.GroupBox1.TabIndex = 108
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(25, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 105
        Me.Label10.Text = "Usuário:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Senha:"
        '
        'txtUsuarioLogin
        '
        Me.txtUsuarioLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUsuarioLogin.Location = New System.Drawing.Point(28, 42)
        Me.txtUsuarioLogin.Name = "txtUsuarioLogin"
        Me.txtUsuarioLogin.Size = New System.Drawing.Size(325, 20)
        Me.txtUsuarioLogin.TabIndex = 1
        '
        'txtSenhaLogin
        '
        Me.txtSenhaLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSenhaLogin.Location = New System.Drawing.Point(28, 96)
        Me.txtSenhaLogin.Name = "txtSenhaLogin"
        Me.txtSenhaLogin.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaLogin.Size = New System.Drawing.Size(325, 20)
        Me.txtSenhaLogin.TabIndex = 2
        '
        'chkPermanecerConectado
        '
        Me.chkPermanecerConectado.AutoSize = True
        Me.chkPermanecerConectado.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPermanecerConectado.Location = New System.Drawing.Point(28, 137)
        Me.chkPermanecerConectado.Name = "chkPermanecerConectado"
        Me.chkPermanecerConectado.Size = New System.Drawing.Size(119, 16)
        Me.chkPermanecerConectado.TabIndex = 3
        Me.chkPermanecerConectado.Text = "Permanecer conectado"
        Me.chkPermanecerConectado.UseVisualStyleBackColor = True
        '
        'btnCancelarLogin
        '
        Me.btnCancelarLogin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelarLogin.BackColor = System.Drawing.Color.LightCoral
        Me.btnCancelarLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarLogin.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarLogin.Location = New System.Drawing.Point(291, 264)
        Me.btnCancelarLogin.Name = "btnCancelarLogin"
        Me.btnCancelarLogin.Size = New System.Drawing.Size(116, 40)
        Me.btnCancelarLogin.TabIndex = 6
        Me.btnCancelarLogin.Text = "Cancelar"
        Me.btnCancelarLogin.UseVisualStyleBackColor = False
        Me.btnCancelarLogin.Visible = False
        '
        'btnEntrar
        '
        Me.btnEntrar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEntrar.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnEntrar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEntrar.ForeColor = System.Drawing.Color.Black
        Me.btnEntrar.Location = New System.Drawing.Point(156, 264)
        Me.btnEntrar.Name = "btnEntrar"
        Me.btnEntrar.Size = New System.Drawing.Size(116, 40)
        Me.btnEntrar.TabIndex = 5
        Me.btnEntrar.Text = "Entrar"
        Me.btnEntrar.UseVisualStyleBackColor = False
        '
        'pnlCadastroUsuario
        '
        Me.pnlCadastroUsuario.Controls.Add(Me.btnCancelarEdicaoUsuario)
        Me.pnlCadastroUsuario.Controls.Add(Me.btnGravarDadosUsuario)
        Me.pnlCadastroUsuario.Controls.Add(Me.lblSenha)
        Me.pnlCadastroUsuario.Controls.Add(Me.txtSenha)
        Me.pnlCadastroUsuario.Controls.Add(Me.lblSeparador)
        Me.pnlCadastroUsuario.Controls.Add(Me.txtLogin)
        Me.pnlCadastroUsuario.Controls.Add(Me.Label5)
        Me.pnlCadastroUsuario.Controls.Add(Me.txtPrefixoLogin)
        Me.pnlCadastroUsuario.Controls.Add(Me.chkAcessoFinanceiro)
        Me.pnlCadastroUsuario.Controls.Add(Me.Label2)
        Me.pnlCadastroUsuario.Controls.Add(Me.txtEmail)
        Me.pnlCadastroUsuario.Controls.Add(Me.lblNomeExibicao)
        Me.pnlCadastroUsuario.Controls.Add(Me.txtNomeExibicao)
        Me.pnlCadastroUsuario.Location = New System.Drawing.Point(465, 17)
        Me.pnlCadastroUsuario.Name = "pnlCadastroUsuario"
        Me.pnlCadastroUsuario.Size = New System.Drawing.Size(429, 392)
        Me.pnlCadastroUsuario.TabIndex = 34
        Me.pnlCadastroUsuario.Visible = False
        '
        'btnCancelarEdicaoUsuario
        '
        Me.btnCancelarEdicaoUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelarEdicaoUsuario.BackColor = System.Drawing.Color.LightCoral
        Me.btnCancelarEdicaoUsuario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarEdicaoUsuario.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarEdicaoUsuario.Location = New System.Drawing.Point(155, 320)
        Me.btnCancelarEdicaoUsuario.Name = "btnCancelarEdicaoUsuario"
        Me.btnCancelarEdicaoUsuario.Size = New System.Drawing.Size(116, 40)
        Me.btnCancelarEdicaoUsuario.TabIndex = 14
        Me.btnCancelarEdicaoUsuario.Text = "Cancelar"
        Me.btnCancelarEdicaoUsuario.UseVisualStyleBackColor = False
        Me.btnCancelarEdicaoUsuario.Visible = False
        '
        'btnGravarDadosUsuario
        '
        Me.btnGravarDadosUsuario.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGravarDadosUsuario.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnGravarDadosUsuario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGravarDadosUsuario.ForeColor = System.Drawing.Color.Black
        Me.btnGravarDadosUsuario.Location = New System.Drawing.Point(155, 252)
        Me.btnGravarDadosUsuario.Name = "btnGravarDadosUsuario"
        Me.btnGravarDadosUsuario.Size = New System.Drawing.Size(116, 40)
        Me.btnGravarDadosUsuario.TabIndex = 13
        Me.btnGravarDadosUsuario.Text = "Gravar"
        Me.btnGravarDadosUsuario.UseVisualStyleBackColor = False
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenha.Location = New System.Drawing.Point(41, 164)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(41, 13)
        Me.lblSenha.TabIndex = 116
        Me.lblSenha.Text = "Senha:"
        '
        'txtSenha
        '
        Me.txtSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSenha.Location = New System.Drawing.Point(44, 178)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(338, 20)
        Me.txtSenha.TabIndex = 11
        '
        'lblSeparador
        '
        Me.lblSeparador.AutoSize = True
        Me.lblSeparador.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeparador.Location = New System.Drawing.Point(83, 127)
        Me.lblSeparador.Name = "lblSeparador"
        Me.lblSeparador.Size = New System.Drawing.Size(14, 23)
        Me.lblSeparador.TabIndex = 114
        Me.lblSeparador.Text = "."
        '
        'txtLogin
        '
        Me.txtLogin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLogin.Location = New System.Drawing.Point(94, 130)
        Me.txtLogin.Name = "txtLogin"
        Me.txtLogin.Size = New System.Drawing.Size(286, 20)
        Me.txtLogin.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(41, 115)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 13)
        Me.Label5.TabIndex = 112
        Me.Label5.Text = "Nome de usuário (login):"
        '
        'txtPrefixoLogin
        '
        Me.txtPrefixoLogin.Enabled = False
        Me.txtPrefixoLogin.Location = New System.Drawing.Point(44, 130)
        Me.txtPrefixoLogin.Name = "txtPrefixoLogin"
        Me.txtPrefixoLogin.Size = New System.Drawing.Size(43, 20)
        Me.txtPrefixoLogin.TabIndex = 9
        Me.txtPrefixoLogin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkAcessoFinanceiro
        '
        Me.chkAcessoFinanceiro.AutoSize = True
        Me.chkAcessoFinanceiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAcessoFinanceiro.Location = New System.Drawing.Point(44, 212)
        Me.chkAcessoFinanceiro.Name = "chkAcessoFinanceiro"
        Me.chkAcessoFinanceiro.Size = New System.Drawing.Size(224, 17)
        Me.chkAcessoFinanceiro.TabIndex = 12
        Me.chkAcessoFinanceiro.Text = "Permitir acesso às pastas de NFe e CNAB"
        Me.chkAcessoFinanceiro.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(41, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 109
        Me.Label2.Text = "E-mail:"
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.Location = New System.Drawing.Point(44, 82)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(338, 20)
        Me.txtEmail.TabIndex = 8
        '
        'lblNomeExibicao
        '
        Me.lblNomeExibicao.AutoSize = True
        Me.lblNomeExibicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeExibicao.Location = New System.Drawing.Point(41, 20)
        Me.lblNomeExibicao.Name = "lblNomeExibicao"
        Me.lblNomeExibicao.Size = New System.Drawing.Size(104, 13)
        Me.lblNomeExibicao.TabIndex = 107
        Me.lblNomeExibicao.Text = "Nome para exibição:"
        '
        'txtNomeExibicao
        '
        Me.txtNomeExibicao.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeExibicao.Location = New System.Drawing.Point(44, 35)
        Me.txtNomeExibicao.Name = "txtNomeExibicao"
        Me.txtNomeExibicao.Size = New System.Drawing.Size(338, 20)
        Me.txtNomeExibicao.TabIndex = 7
        '
        'pnlListagemUsuarios
        '
        Me.pnlListagemUsuarios.Controls.Add(Me.Panel2)
        Me.pnlListagemUsuarios.Controls.Add(Me.Panel1)
        Me.pnlListagemUsuarios.Location = New System.Drawing.Point(465, 420)
        Me.pnlListagemUsuarios.Name = "pnlListagemUsuarios"
        Me.pnlListagemUsuarios.Size = New System.Drawing.Size(429, 392)
        Me.pnlListagemUsuarios.TabIndex = 119
        Me.pnlListagemUsuarios.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grdUsuarios)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 33)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(10, 12, 10, 12)
        Me.Panel2.Size = New System.Drawing.Size(429, 359)
        Me.Panel2.TabIndex = 121
        '
        'grdUsuarios
        '
        Me.grdUsuarios.AllowUserToAddRows = False
        Me.grdUsuarios.AllowUserToDeleteRows = False
        Me.grdUsuarios.AllowUserToResizeRows = False
        Me.grdUsuarios.BackgroundColor = System.Drawing.Color.White
        Me.grdUsuarios.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdUsuarios.ContextMenuStrip = Me.ContextMenuStrip1
        Me.grdUsuarios.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdUsuarios.Location = New System.Drawing.Point(10, 12)
        Me.grdUsuarios.MultiSelect = False
        Me.grdUsuarios.Name = "grdUsuarios"
        Me.grdUsuarios.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdUsuarios.Size = New System.Drawing.Size(409, 335)
        Me.grdUsuarios.TabIndex = 119
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.btnNovoUsuario)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(429, 33)
        Me.Panel1.TabIndex = 120
        '
        'btnNovoUsuario
        '
        Me.btnNovoUsuario.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNovoUsuario.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovoUsuario.FlatAppearance.BorderSize = 0
        Me.btnNovoUsuario.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNovoUsuario.Image = CType(resources.GetObject("btnNovoUsuario.Image"), System.Drawing.Image)
        Me.btnNovoUsuario.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNovoUsuario.Location = New System.Drawing.Point(289, 7)
        Me.btnNovoUsuario.Name = "btnNovoUsuario"
        Me.btnNovoUsuario.Size = New System.Drawing.Size(130, 23)
        Me.btnNovoUsuario.TabIndex = 120
        Me.btnNovoUsuario.Text = "Incluir Novo Usuário"
        Me.btnNovoUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnNovoUsuario.UseVisualStyleBackColor = True
        '
        'pnlEsqueciMinhaSenha
        '
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.pnlNovaSenha)
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.lblMensagemEsqueciSenha)
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.Button3)
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.btnEsqueciMinhaSenha)
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.pnlEsqueciSenha2)
        Me.pnlEsqueciMinhaSenha.Controls.Add(Me.pnlEsqueciSenha1)
        Me.pnlEsqueciMinhaSenha.Location = New System.Drawing.Point(14, 420)
        Me.pnlEsqueciMinhaSenha.Name = "pnlEsqueciMinhaSenha"
        Me.pnlEsqueciMinhaSenha.Size = New System.Drawing.Size(429, 392)
        Me.pnlEsqueciMinhaSenha.TabIndex = 120
        Me.pnlEsqueciMinhaSenha.Visible = False
        '
        'pnlNovaSenha
        '
        Me.pnlNovaSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlNovaSenha.Controls.Add(Me.lblRegrasNovaSenha)
        Me.pnlNovaSenha.Controls.Add(Me.Label3)
        Me.pnlNovaSenha.Controls.Add(Me.txtNovaSenha)
        Me.pnlNovaSenha.Location = New System.Drawing.Point(23, 74)
        Me.pnlNovaSenha.Name = "pnlNovaSenha"
        Me.pnlNovaSenha.Size = New System.Drawing.Size(382, 141)
        Me.pnlNovaSenha.TabIndex = 111
        Me.pnlNovaSenha.TabStop = False
        Me.pnlNovaSenha.Visible = False
        '
        'lblRegrasNovaSenha
        '
        Me.lblRegrasNovaSenha.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblRegrasNovaSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegrasNovaSenha.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblRegrasNovaSenha.Location = New System.Drawing.Point(25, 104)
        Me.lblRegrasNovaSenha.Name = "lblRegrasNovaSenha"
        Me.lblRegrasNovaSenha.Size = New System.Drawing.Size(326, 13)
        Me.lblRegrasNovaSenha.TabIndex = 106
        Me.lblRegrasNovaSenha.Text = "Clique aqui para ver as regras da nova senha"
        Me.lblRegrasNovaSenha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(326, 13)
        Me.Label3.TabIndex = 105
        Me.Label3.Text = "Nova senha:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNovaSenha
        '
        Me.txtNovaSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNovaSenha.Location = New System.Drawing.Point(28, 62)
        Me.txtNovaSenha.Name = "txtNovaSenha"
        Me.txtNovaSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNovaSenha.Size = New System.Drawing.Size(323, 20)
        Me.txtNovaSenha.TabIndex = 15
        Me.txtNovaSenha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMensagemEsqueciSenha
        '
        Me.lblMensagemEsqueciSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMensagemEsqueciSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagemEsqueciSenha.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblMensagemEsqueciSenha.Location = New System.Drawing.Point(14, 9)
        Me.lblMensagemEsqueciSenha.Name = "lblMensagemEsqueciSenha"
        Me.lblMensagemEsqueciSenha.Size = New System.Drawing.Size(400, 52)
        Me.lblMensagemEsqueciSenha.TabIndex = 110
        Me.lblMensagemEsqueciSenha.Text = "Esqueceu sua senha? " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Preencha o campo abaixo para redefiní-la."
        Me.lblMensagemEsqueciSenha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.LightCoral
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(289, 340)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(116, 40)
        Me.Button3.TabIndex = 102
        Me.Button3.Text = "Cancelar"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'btnEsqueciMinhaSenha
        '
        Me.btnEsqueciMinhaSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEsqueciMinhaSenha.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnEsqueciMinhaSenha.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnEsqueciMinhaSenha.ForeColor = System.Drawing.Color.Black
        Me.btnEsqueciMinhaSenha.Location = New System.Drawing.Point(156, 237)
        Me.btnEsqueciMinhaSenha.Name = "btnEsqueciMinhaSenha"
        Me.btnEsqueciMinhaSenha.Size = New System.Drawing.Size(116, 40)
        Me.btnEsqueciMinhaSenha.TabIndex = 101
        Me.btnEsqueciMinhaSenha.Text = "Enviar"
        Me.btnEsqueciMinhaSenha.UseVisualStyleBackColor = False
        '
        'pnlEsqueciSenha2
        '
        Me.pnlEsqueciSenha2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEsqueciSenha2.Controls.Add(Me.lblReenviarCodigoRedefinicaoSenha)
        Me.pnlEsqueciSenha2.Controls.Add(Me.Label1)
        Me.pnlEsqueciSenha2.Controls.Add(Me.Label9)
        Me.pnlEsqueciSenha2.Controls.Add(Me.txtCodigoEsqueciSenha)
        Me.pnlEsqueciSenha2.Location = New System.Drawing.Point(23, 68)
        Me.pnlEsqueciSenha2.Name = "pnlEsqueciSenha2"
        Me.pnlEsqueciSenha2.Size = New System.Drawing.Size(382, 147)
        Me.pnlEsqueciSenha2.TabIndex = 109
        Me.pnlEsqueciSenha2.TabStop = False
        Me.pnlEsqueciSenha2.Visible = False
        '
        'lblReenviarCodigoRedefinicaoSenha
        '
        Me.lblReenviarCodigoRedefinicaoSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReenviarCodigoRedefinicaoSenha.Location = New System.Drawing.Point(27, 116)
        Me.lblReenviarCodigoRedefinicaoSenha.Name = "lblReenviarCodigoRedefinicaoSenha"
        Me.lblReenviarCodigoRedefinicaoSenha.Size = New System.Drawing.Size(326, 13)
        Me.lblReenviarCodigoRedefinicaoSenha.TabIndex = 107
        Me.lblReenviarCodigoRedefinicaoSenha.Text = "Aguarde 60 segundos para reenviá-lo."
        Me.lblReenviarCodigoRedefinicaoSenha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(27, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(326, 13)
        Me.Label1.TabIndex = 106
        Me.Label1.Text = "Não recebeu o e-mail? " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aguarde 60 segundos para reenviá-lo."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(25, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(326, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Digite o código enviado por e-mail:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCodigoEsqueciSenha
        '
        Me.txtCodigoEsqueciSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCodigoEsqueciSenha.Location = New System.Drawing.Point(28, 62)
        Me.txtCodigoEsqueciSenha.Name = "txtCodigoEsqueciSenha"
        Me.txtCodigoEsqueciSenha.Size = New System.Drawing.Size(323, 20)
        Me.txtCodigoEsqueciSenha.TabIndex = 103
        Me.txtCodigoEsqueciSenha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlEsqueciSenha1
        '
        Me.pnlEsqueciSenha1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlEsqueciSenha1.Controls.Add(Me.Label8)
        Me.pnlEsqueciSenha1.Controls.Add(Me.txtLoginEsqueciSenha)
        Me.pnlEsqueciSenha1.Location = New System.Drawing.Point(23, 74)
        Me.pnlEsqueciSenha1.Name = "pnlEsqueciSenha1"
        Me.pnlEsqueciSenha1.Size = New System.Drawing.Size(382, 123)
        Me.pnlEsqueciSenha1.TabIndex = 108
        Me.pnlEsqueciSenha1.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(25, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(326, 13)
        Me.Label8.TabIndex = 105
        Me.Label8.Text = "Nome de usuário ou endereço de e-mail:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLoginEsqueciSenha
        '
        Me.txtLoginEsqueciSenha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoginEsqueciSenha.Location = New System.Drawing.Point(28, 62)
        Me.txtLoginEsqueciSenha.Name = "txtLoginEsqueciSenha"
        Me.txtLoginEsqueciSenha.Size = New System.Drawing.Size(323, 20)
        Me.txtLoginEsqueciSenha.TabIndex = 15
        Me.txtLoginEsqueciSenha.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlterarDados, Me.mnuExcluirUsuario, Me.AlterarSenhaToolStripMenuItem, Me.SairToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(181, 114)
        '
        'mnuAlterarDados
        '
        Me.mnuAlterarDados.Name = "mnuAlterarDados"
        Me.mnuAlterarDados.Size = New System.Drawing.Size(151, 22)
        Me.mnuAlterarDados.Text = "Alterar dados"
        '
        'mnuExcluirUsuario
        '
        Me.mnuExcluirUsuario.Name = "mnuExcluirUsuario"
        Me.mnuExcluirUsuario.Size = New System.Drawing.Size(180, 22)
        Me.mnuExcluirUsuario.Text = "Excluir usuário"
        '
        'AlterarSenhaToolStripMenuItem
        '
        Me.AlterarSenhaToolStripMenuItem.Name = "AlterarSenhaToolStripMenuItem"
        Me.AlterarSenhaToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AlterarSenhaToolStripMenuItem.Text = "Alterar senha"
        Me.AlterarSenhaToolStripMenuItem.Visible = False
        '
        'SairToolStripMenuItem
        '
        Me.SairToolStripMenuItem.Name = "SairToolStripMenuItem"
        Me.SairToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SairToolStripMenuItem.Text = "Sair"
        Me.SairToolStripMenuItem.Visible = False
        '
        'pnlLoading
        '
        Me.pnlLoading.Controls.Add(Me.PictureBox1)
        Me.pnlLoading.Location = New System.Drawing.Point(937, 280)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(69, 119)
        Me.pnlLoading.TabIndex = 122
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(69, 119)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 122
        Me.PictureBox1.TabStop = False
        '
        'tmrLoad
        '
        Me.tmrLoad.Interval = 300
        '
        'pnlCabecalho
        '
        Me.pnlCabecalho.Controls.Add(Me.pnlUsuarioLogado)
        Me.pnlCabecalho.Controls.Add(Me.lblTitulo)
        Me.pnlCabecalho.Controls.Add(Me.btnFechar)
        Me.pnlCabecalho.Controls.Add(Me.lblMensagemEdicao)
        Me.pnlCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.pnlCabecalho.Name = "pnlCabecalho"
        Me.pnlCabecalho.Size = New System.Drawing.Size(1014, 69)
        Me.pnlCabecalho.TabIndex = 123
        Me.pnlCabecalho.Visible = False
        '
        'pnlUsuarioLogado
        '
        Me.pnlUsuarioLogado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlUsuarioLogado.Controls.Add(Me.btnLogoff)
        Me.pnlUsuarioLogado.Controls.Add(Me.lblUsuarioLogado)
        Me.pnlUsuarioLogado.Location = New System.Drawing.Point(706, 0)
        Me.pnlUsuarioLogado.Name = "pnlUsuarioLogado"
        Me.pnlUsuarioLogado.Size = New System.Drawing.Size(308, 27)
        Me.pnlUsuarioLogado.TabIndex = 122
        Me.pnlUsuarioLogado.Visible = False
        '
        'btnLogoff
        '
        Me.btnLogoff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLogoff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLogoff.FlatAppearance.BorderSize = 0
        Me.btnLogoff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLogoff.ForeColor = System.Drawing.Color.Blue
        Me.btnLogoff.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnLogoff.Location = New System.Drawing.Point(262, 3)
        Me.btnLogoff.Name = "btnLogoff"
        Me.btnLogoff.Size = New System.Drawing.Size(43, 23)
        Me.btnLogoff.TabIndex = 121
        Me.btnLogoff.Text = "Sair"
        Me.btnLogoff.UseVisualStyleBackColor = True
        '
        'lblUsuarioLogado
        '
        Me.lblUsuarioLogado.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUsuarioLogado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuarioLogado.Location = New System.Drawing.Point(35, 8)
        Me.lblUsuarioLogado.Name = "lblUsuarioLogado"
        Me.lblUsuarioLogado.Size = New System.Drawing.Size(221, 13)
        Me.lblUsuarioLogado.TabIndex = 113
        Me.lblUsuarioLogado.Text = "Logado como:"
        Me.lblUsuarioLogado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTitulo.Location = New System.Drawing.Point(12, 40)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(97, 25)
        Me.lblTitulo.TabIndex = 27
        Me.lblTitulo.Text = "Usuários"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btnFechar
        '
        Me.btnFechar.BackColor = System.Drawing.Color.White
        Me.btnFechar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFechar.FlatAppearance.BorderSize = 0
        Me.btnFechar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFechar.ForeColor = System.Drawing.Color.Black
        Me.btnFechar.Image = CType(resources.GetObject("btnFechar.Image"), System.Drawing.Image)
        Me.btnFechar.Location = New System.Drawing.Point(4, 1)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(27, 25)
        Me.btnFechar.TabIndex = 26
        Me.btnFechar.TabStop = False
        Me.btnFechar.UseVisualStyleBackColor = False
        '
        'lblMensagemEdicao
        '
        Me.lblMensagemEdicao.BackColor = System.Drawing.Color.Green
        Me.lblMensagemEdicao.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblMensagemEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagemEdicao.ForeColor = System.Drawing.Color.White
        Me.lblMensagemEdicao.Location = New System.Drawing.Point(0, 0)
        Me.lblMensagemEdicao.Name = "lblMensagemEdicao"
        Me.lblMensagemEdicao.Size = New System.Drawing.Size(1014, 32)
        Me.lblMensagemEdicao.TabIndex = 108
        Me.lblMensagemEdicao.Text = "Dados gravados com sucesso!"
        Me.lblMensagemEdicao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMensagemEdicao.Visible = False
        '
        'pnlConteudo
        '
        Me.pnlConteudo.BackColor = System.Drawing.Color.White
        Me.pnlConteudo.Controls.Add(Me.pnlLogin)
        Me.pnlConteudo.Controls.Add(Me.pnlCadastroUsuario)
        Me.pnlConteudo.Controls.Add(Me.pnlListagemUsuarios)
        Me.pnlConteudo.Controls.Add(Me.pnlEsqueciMinhaSenha)
        Me.pnlConteudo.Location = New System.Drawing.Point(12, 79)
        Me.pnlConteudo.Name = "pnlConteudo"
        Me.pnlConteudo.Padding = New System.Windows.Forms.Padding(30)
        Me.pnlConteudo.Size = New System.Drawing.Size(919, 821)
        Me.pnlConteudo.TabIndex = 124
        '
        'tmrMensagemTemporaria
        '
        Me.tmrMensagemTemporaria.Interval = 2000
        '
        'tmrEsqueciMinhaSenha
        '
        Me.tmrEsqueciMinhaSenha.Interval = 1000
        '
        'frmCadastroUsuarios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1014, 904)
        Me.Controls.Add(Me.pnlConteudo)
        Me.Controls.Add(Me.pnlLoading)
        Me.Controls.Add(Me.pnlCabecalho)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCadastroUsuarios"
        Me.ShowInTaskbar = False
        Me.Text = "Usuários"
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlCadastroUsuario.ResumeLayout(False)
        Me.pnlCadastroUsuario.PerformLayout()
        Me.pnlListagemUsuarios.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.grdUsuarios, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.pnlEsqueciMinhaSenha.ResumeLayout(False)
        Me.pnlNovaSenha.ResumeLayout(False)
        Me.pnlNovaSenha.PerformLayout()
        Me.pnlEsqueciSenha2.ResumeLayout(False)
        Me.pnlEsqueciSenha2.PerformLayout()
        Me.pnlEsqueciSenha1.ResumeLayout(False)
        Me.pnlEsqueciSenha1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.pnlLoading.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCabecalho.ResumeLayout(False)
        Me.pnlCabecalho.PerformLayout()
        Me.pnlUsuarioLogado.ResumeLayout(False)
        Me.pnlConteudo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLogin As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSenhaLogin As System.Windows.Forms.TextBox
    Friend WithEvents chkPermanecerConectado As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCancelarLogin As System.Windows.Forms.Button
    Friend WithEvents btnEntrar As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAbrePanelEsqueciMinhaSenha As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlCadastroUsuario As System.Windows.Forms.Panel
    Friend WithEvents chkAcessoFinanceiro As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeExibicao As System.Windows.Forms.Label
    Friend WithEvents txtNomeExibicao As System.Windows.Forms.TextBox
    Friend WithEvents lblSeparador As System.Windows.Forms.Label
    Friend WithEvents txtLogin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPrefixoLogin As System.Windows.Forms.TextBox
    Friend WithEvents lblSenha As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents btnCancelarEdicaoUsuario As System.Windows.Forms.Button
    Friend WithEvents btnGravarDadosUsuario As System.Windows.Forms.Button
    Friend WithEvents pnlListagemUsuarios As System.Windows.Forms.Panel
    Friend WithEvents pnlEsqueciMinhaSenha As System.Windows.Forms.Panel
    Friend WithEvents pnlEsqueciSenha1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLoginEsqueciSenha As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btnEsqueciMinhaSenha As System.Windows.Forms.Button
    Friend WithEvents pnlEsqueciSenha2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoEsqueciSenha As System.Windows.Forms.TextBox
    Friend WithEvents grdUsuarios As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AlterarSenhaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SairToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMensagemLogin As System.Windows.Forms.Label
    Friend WithEvents txtUsuarioLogin As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnNovoUsuario As System.Windows.Forms.Button
    Friend WithEvents pnlLoading As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents pnlCabecalho As System.Windows.Forms.Panel
    Friend WithEvents lblTitulo As System.Windows.Forms.Label
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents pnlConteudo As System.Windows.Forms.Panel
    Friend WithEvents btnLogoff As System.Windows.Forms.Button
    Friend WithEvents lblUsuarioLogado As System.Windows.Forms.Label
    Friend WithEvents lblMensagemEdicao As System.Windows.Forms.Label
    Friend WithEvents tmrMensagemTemporaria As System.Windows.Forms.Timer
    Friend WithEvents pnlUsuarioLogado As System.Windows.Forms.Panel
    Friend WithEvents lblMensagemEsqueciSenha As System.Windows.Forms.Label
    Friend WithEvents lblReenviarCodigoRedefinicaoSenha As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrEsqueciMinhaSenha As System.Windows.Forms.Timer
    Friend WithEvents pnlNovaSenha As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNovaSenha As System.Windows.Forms.TextBox
    Friend WithEvents lblRegrasNovaSenha As System.Windows.Forms.Label
    Friend WithEvents mnuAlterarDados As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExcluirUsuario As System.Windows.Forms.ToolStripMenuItem
End Class
