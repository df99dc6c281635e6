Partial Class frmNovo
    Inherits System.Windows.Forms.Form

    'Note: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNovo))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.mnuNotifyIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSair = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlCabecalho = New System.Windows.Forms.Panel()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pctPrincipal = New System.Windows.Forms.PictureBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusConexaoOLD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnExpandirDadosConexaoOLD = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlDadosConexao = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblStatusGe = New System.Windows.Forms.Label()
        Me.lblTituloStatusGe = New System.Windows.Forms.Label()
        Me.pctIconeStatusGe = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblServidorTS = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblServidorDados = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.lblStatusMensageiro = New System.Windows.Forms.Label()
        Me.lblTituloStatusMensageiro = New System.Windows.Forms.Label()
        Me.pctIconeStatusMensageiro = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblQualidadeConexao = New System.Windows.Forms.Label()
        Me.lblTituloQualidadeConexao = New System.Windows.Forms.Label()
        Me.pctIconeQualidadeConexao = New System.Windows.Forms.PictureBox()
        Me.tmrConectaMensageiro = New System.Windows.Forms.Timer(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlParadoParaManutencao = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lnkFechar = New System.Windows.Forms.LinkLabel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.pnlQualidadeConexao = New System.Windows.Forms.Panel()
        Me.lblMediaUltimoMinuto = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnFecharPanelQualidadeConexao = New System.Windows.Forms.Button()
        Me.lblPingMedia = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblPingMaximo = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblPingMinimo = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblPingsPerdidos = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblPingsRecebidos = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblPingsEnviados = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblPing = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblQualidadeConexao2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlSelecaoCliente = New System.Windows.Forms.Panel()
        Me.pnlCadastroUsuarios = New System.Windows.Forms.Panel()
        Me.pnlNotificacoes = New System.Windows.Forms.Panel()
        Me.pctLogoGe = New System.Windows.Forms.PictureBox()
        Me.pnlConfiguracoes = New System.Windows.Forms.Panel()
        Me.txtCnpj = New System.Windows.Forms.MaskedTextBox()
        Me.btnFecharConfiguracoes = New System.Windows.Forms.Button()
        Me.btnProcurarPastaBancos = New System.Windows.Forms.Button()
        Me.btnProcurarPastaNfe = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPastaNfe = New System.Windows.Forms.TextBox()
        Me.chkSincronizarNfe = New System.Windows.Forms.CheckBox()
        Me.btnCancelarConfiguracoes = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPastaBancos = New System.Windows.Forms.TextBox()
        Me.chkSincronizarDocumentos = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkSincronizarBancos = New System.Windows.Forms.CheckBox()
        Me.chkSincronizarDesktop = New System.Windows.Forms.CheckBox()
        Me.btnGravarConfiguracoes = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlFerramentas = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnUsuarios = New System.Windows.Forms.Button()
        Me.btnTeamviewer = New System.Windows.Forms.Button()
        Me.btnExplorer = New System.Windows.Forms.Button()
        Me.btnCmd = New System.Windows.Forms.Button()
        Me.btnCertificados = New System.Windows.Forms.Button()
        Me.btnInetcpl = New System.Windows.Forms.Button()
        Me.btnConfiguracoes = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.tmrOcultaBarraFerramentas = New System.Windows.Forms.Timer(Me.components)
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlRodape = New System.Windows.Forms.Panel()
        Me.btnExpandirDadosConexao = New System.Windows.Forms.PictureBox()
        Me.pctStatus = New System.Windows.Forms.PictureBox()
        Me.tmrNotifyIconClick = New System.Windows.Forms.Timer(Me.components)
        Me.mnuNotifyIcon.SuspendLayout()
        Me.pnlCabecalho.SuspendLayout()
        CType(Me.pctPrincipal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlDadosConexao.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.pctIconeStatusGe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.pctIconeStatusMensageiro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.pctIconeQualidadeConexao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlParadoParaManutencao.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlQualidadeConexao.SuspendLayout()
        CType(Me.pctLogoGe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlConfiguracoes.SuspendLayout()
        Me.pnlFerramentas.SuspendLayout()
        Me.pnlRodape.SuspendLayout()
        CType(Me.btnExpandirDadosConexao, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListBox1.ForeColor = System.Drawing.Color.Gray
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(3, 147)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(374, 93)
        Me.ListBox1.TabIndex = 0
        Me.ListBox1.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "teste"
        Me.NotifyIcon1.BalloonTipTitle = "Ge"
        Me.NotifyIcon1.ContextMenuStrip = Me.mnuNotifyIcon
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "DralaLio"
        Me.NotifyIcon1.Visible = True
        '
        'mnuNotifyIcon
        '
        Me.mnuNotifyIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSair})
        Me.mnuNotifyIcon.Name = "mnuNotifyIcon"
        Me.mnuNotifyIcon.Size = New System.Drawing.Size(94, 26)
        '
        'mnuSair
        '
        Me.mnuSair.Name = "mnuSair"
        Me.mnuSair.Size = New System.Drawing.Size(93, 22)
        Me.mnuSair.Text = "&Sair"
        '
        'pnlCabecalho
        '
        Me.pnlCabecalho.Controls.Add(Me.btnMenu)
        Me.pnlCabecalho.Controls.Add(Me.lblTitulo)
        Me.pnlCabecalho.Controls.Add(Me.pctPrincipal)
        Me.pnlCabecalho.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlCabecalho.Location = New System.Drawing.Point(0, 0)
        Me.pnlCabecalho.Name = "pnlCabecalho"
        Me.pnlCabecalho.Padding = New System.Windows.Forms.Padding(7, 0, 0, 2)
        Me.pnlCabecalho.Size = New System.Drawing.Size(384, 43)
        Me.pnlCabecalho.TabIndex = 2
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.White
        Me.btnMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMenu.FlatAppearance.BorderSize = 0
        Me.btnMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMenu.ForeColor = System.Drawing.Color.Black
        Me.btnMenu.Image = CType(resources.GetObject("btnMenu.Image"), System.Drawing.Image)
        Me.btnMenu.Location = New System.Drawing.Point(344, 5)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(31, 31)
        Me.btnMenu.TabIndex = 20
        Me.btnMenu.TabStop = False
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'lblTitulo
        '
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTitulo.Location = New System.Drawing.Point(56, 0)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(328, 41)
        Me.lblTitulo.TabIndex = 7
        Me.lblTitulo.Text = "Integrador DralaLio"
        Me.lblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pctPrincipal
        '
        Me.pctPrincipal.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctPrincipal.Dock = System.Windows.Forms.DockStyle.Left
        Me.pctPrincipal.Image = CType(resources.GetObject("pctPrincipal.Image"), System.Drawing.Image)
        Me.pctPrincipal.Location = New System.Drawing.Point(7, 0)
        Me.pctPrincipal.Name = "pctPrincipal"
        Me.pctPrincipal.Size = New System.Drawing.Size(49, 41)
        Me.pctPrincipal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctPrincipal.TabIndex = 6
        Me.pctPrincipal.TabStop = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Silver
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.lblStatusConexaoOLD, Me.btnExpandirDadosConexaoOLD})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 506)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(384, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.StatusStrip1.Visible = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = " "
        '
        'lblStatusConexaoOLD
        '
        Me.lblStatusConexaoOLD.Image = CType(resources.GetObject("lblStatusConexaoOLD.Image"), System.Drawing.Image)
        Me.lblStatusConexaoOLD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblStatusConexaoOLD.Name = "lblStatusConexaoOLD"
        Me.lblStatusConexaoOLD.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.lblStatusConexaoOLD.Size = New System.Drawing.Size(343, 17)
        Me.lblStatusConexaoOLD.Spring = True
        Me.lblStatusConexaoOLD.Text = "Conectado"
        Me.lblStatusConexaoOLD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExpandirDadosConexaoOLD
        '
        Me.btnExpandirDadosConexaoOLD.Image = CType(resources.GetObject("btnExpandirDadosConexaoOLD.Image"), System.Drawing.Image)
        Me.btnExpandirDadosConexaoOLD.Name = "btnExpandirDadosConexaoOLD"
        Me.btnExpandirDadosConexaoOLD.Size = New System.Drawing.Size(16, 17)
        '
        'pnlDadosConexao
        '
        Me.pnlDadosConexao.BackColor = System.Drawing.Color.White
        Me.pnlDadosConexao.Controls.Add(Me.FlowLayoutPanel1)
        Me.pnlDadosConexao.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDadosConexao.Location = New System.Drawing.Point(0, 328)
        Me.pnlDadosConexao.Name = "pnlDadosConexao"
        Me.pnlDadosConexao.Padding = New System.Windows.Forms.Padding(3, 5, 0, 0)
        Me.pnlDadosConexao.Size = New System.Drawing.Size(384, 255)
        Me.pnlDadosConexao.TabIndex = 12
        Me.pnlDadosConexao.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel5)
        Me.FlowLayoutPanel1.Controls.Add(Me.ListBox1)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 5)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(381, 250)
        Me.FlowLayoutPanel1.TabIndex = 17
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel1.Size = New System.Drawing.Size(184, 42)
        Me.Panel1.TabIndex = 0
        '
        'lblUsuario
        '
        Me.lblUsuario.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblUsuario.ForeColor = System.Drawing.Color.DimGray
        Me.lblUsuario.Location = New System.Drawing.Point(41, 18)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(138, 17)
        Me.lblUsuario.TabIndex = 8
        Me.lblUsuario.Text = "-"
        Me.lblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(41, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(138, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Nome do Usuário"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox2
        '
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(36, 32)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox2.TabIndex = 13
        Me.PictureBox2.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblStatusGe)
        Me.Panel6.Controls.Add(Me.lblTituloStatusGe)
        Me.Panel6.Controls.Add(Me.pctIconeStatusGe)
        Me.Panel6.Location = New System.Drawing.Point(193, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel6.Size = New System.Drawing.Size(184, 42)
        Me.Panel6.TabIndex = 4
        '
        'lblStatusGe
        '
        Me.lblStatusGe.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatusGe.ForeColor = System.Drawing.Color.DimGray
        Me.lblStatusGe.Location = New System.Drawing.Point(41, 18)
        Me.lblStatusGe.Name = "lblStatusGe"
        Me.lblStatusGe.Size = New System.Drawing.Size(138, 17)
        Me.lblStatusGe.TabIndex = 8
        Me.lblStatusGe.Text = "-"
        Me.lblStatusGe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTituloStatusGe
        '
        Me.lblTituloStatusGe.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTituloStatusGe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloStatusGe.ForeColor = System.Drawing.Color.Gray
        Me.lblTituloStatusGe.Location = New System.Drawing.Point(41, 5)
        Me.lblTituloStatusGe.Name = "lblTituloStatusGe"
        Me.lblTituloStatusGe.Size = New System.Drawing.Size(138, 13)
        Me.lblTituloStatusGe.TabIndex = 7
        Me.lblTituloStatusGe.Text = "GE"
        Me.lblTituloStatusGe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pctIconeStatusGe
        '
        Me.pctIconeStatusGe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctIconeStatusGe.Dock = System.Windows.Forms.DockStyle.Left
        Me.pctIconeStatusGe.Image = CType(resources.GetObject("pctIconeStatusGe.Image"), System.Drawing.Image)
        Me.pctIconeStatusGe.Location = New System.Drawing.Point(5, 5)
        Me.pctIconeStatusGe.Name = "pctIconeStatusGe"
        Me.pctIconeStatusGe.Size = New System.Drawing.Size(36, 32)
        Me.pctIconeStatusGe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctIconeStatusGe.TabIndex = 13
        Me.pctIconeStatusGe.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lblServidorTS)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.PictureBox5)
        Me.Panel4.Location = New System.Drawing.Point(3, 51)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel4.Size = New System.Drawing.Size(184, 42)
        Me.Panel4.TabIndex = 2
        '
        'lblServidorTS
        '
        Me.lblServidorTS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblServidorTS.ForeColor = System.Drawing.Color.DimGray
        Me.lblServidorTS.Location = New System.Drawing.Point(41, 18)
        Me.lblServidorTS.Name = "lblServidorTS"
        Me.lblServidorTS.Size = New System.Drawing.Size(138, 17)
        Me.lblServidorTS.TabIndex = 8
        Me.lblServidorTS.Text = "-"
        Me.lblServidorTS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(41, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Servidor de Acesso"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox5
        '
        Me.PictureBox5.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox5.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(36, 32)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox5.TabIndex = 13
        Me.PictureBox5.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblServidorDados)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.PictureBox4)
        Me.Panel2.Location = New System.Drawing.Point(193, 51)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel2.Size = New System.Drawing.Size(184, 42)
        Me.Panel2.TabIndex = 1
        '
        'lblServidorDados
        '
        Me.lblServidorDados.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblServidorDados.ForeColor = System.Drawing.Color.DimGray
        Me.lblServidorDados.Location = New System.Drawing.Point(41, 18)
        Me.lblServidorDados.Name = "lblServidorDados"
        Me.lblServidorDados.Size = New System.Drawing.Size(138, 17)
        Me.lblServidorDados.TabIndex = 8
        Me.lblServidorDados.Text = "-"
        Me.lblServidorDados.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(41, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Servidor de Dados"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox4
        '
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(36, 32)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox4.TabIndex = 13
        Me.PictureBox4.TabStop = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.lblStatusMensageiro)
        Me.Panel7.Controls.Add(Me.lblTituloStatusMensageiro)
        Me.Panel7.Controls.Add(Me.pctIconeStatusMensageiro)
        Me.Panel7.Location = New System.Drawing.Point(3, 99)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel7.Size = New System.Drawing.Size(184, 42)
        Me.Panel7.TabIndex = 5
        '
        'lblStatusMensageiro
        '
        Me.lblStatusMensageiro.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStatusMensageiro.ForeColor = System.Drawing.Color.DimGray
        Me.lblStatusMensageiro.Location = New System.Drawing.Point(41, 18)
        Me.lblStatusMensageiro.Name = "lblStatusMensageiro"
        Me.lblStatusMensageiro.Size = New System.Drawing.Size(138, 17)
        Me.lblStatusMensageiro.TabIndex = 8
        Me.lblStatusMensageiro.Text = "-"
        Me.lblStatusMensageiro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTituloStatusMensageiro
        '
        Me.lblTituloStatusMensageiro.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTituloStatusMensageiro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloStatusMensageiro.ForeColor = System.Drawing.Color.Gray
        Me.lblTituloStatusMensageiro.Location = New System.Drawing.Point(41, 5)
        Me.lblTituloStatusMensageiro.Name = "lblTituloStatusMensageiro"
        Me.lblTituloStatusMensageiro.Size = New System.Drawing.Size(138, 13)
        Me.lblTituloStatusMensageiro.TabIndex = 7
        Me.lblTituloStatusMensageiro.Text = "Integração"
        Me.lblTituloStatusMensageiro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pctIconeStatusMensageiro
        '
        Me.pctIconeStatusMensageiro.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctIconeStatusMensageiro.Dock = System.Windows.Forms.DockStyle.Left
        Me.pctIconeStatusMensageiro.Image = CType(resources.GetObject("pctIconeStatusMensageiro.Image"), System.Drawing.Image)
        Me.pctIconeStatusMensageiro.Location = New System.Drawing.Point(5, 5)
        Me.pctIconeStatusMensageiro.Name = "pctIconeStatusMensageiro"
        Me.pctIconeStatusMensageiro.Size = New System.Drawing.Size(36, 32)
        Me.pctIconeStatusMensageiro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctIconeStatusMensageiro.TabIndex = 13
        Me.pctIconeStatusMensageiro.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lblQualidadeConexao)
        Me.Panel5.Controls.Add(Me.lblTituloQualidadeConexao)
        Me.Panel5.Controls.Add(Me.pctIconeQualidadeConexao)
        Me.Panel5.Location = New System.Drawing.Point(193, 99)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel5.Size = New System.Drawing.Size(184, 42)
        Me.Panel5.TabIndex = 3
        '
        'lblQualidadeConexao
        '
        Me.lblQualidadeConexao.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblQualidadeConexao.ForeColor = System.Drawing.Color.DimGray
        Me.lblQualidadeConexao.Location = New System.Drawing.Point(41, 18)
        Me.lblQualidadeConexao.Name = "lblQualidadeConexao"
        Me.lblQualidadeConexao.Size = New System.Drawing.Size(138, 17)
        Me.lblQualidadeConexao.TabIndex = 8
        Me.lblQualidadeConexao.Text = "-"
        Me.lblQualidadeConexao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTituloQualidadeConexao
        '
        Me.lblTituloQualidadeConexao.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTituloQualidadeConexao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloQualidadeConexao.ForeColor = System.Drawing.Color.Gray
        Me.lblTituloQualidadeConexao.Location = New System.Drawing.Point(41, 5)
        Me.lblTituloQualidadeConexao.Name = "lblTituloQualidadeConexao"
        Me.lblTituloQualidadeConexao.Size = New System.Drawing.Size(138, 13)
        Me.lblTituloQualidadeConexao.TabIndex = 7
        Me.lblTituloQualidadeConexao.Text = "Qualidade da conexão"
        Me.lblTituloQualidadeConexao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pctIconeQualidadeConexao
        '
        Me.pctIconeQualidadeConexao.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctIconeQualidadeConexao.Dock = System.Windows.Forms.DockStyle.Left
        Me.pctIconeQualidadeConexao.Image = CType(resources.GetObject("pctIconeQualidadeConexao.Image"), System.Drawing.Image)
        Me.pctIconeQualidadeConexao.Location = New System.Drawing.Point(5, 5)
        Me.pctIconeQualidadeConexao.Name = "pctIconeQualidadeConexao"
        Me.pctIconeQualidadeConexao.Size = New System.Drawing.Size(36, 32)
        Me.pctIconeQualidadeConexao.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctIconeQualidadeConexao.TabIndex = 13
        Me.pctIconeQualidadeConexao.TabStop = False
        '
        'tmrConectaMensageiro
        '
        Me.tmrConectaMensageiro.Interval = 1000
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 43)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlParadoParaManutencao)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlQualidadeConexao)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlSelecaoCliente)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlCadastroUsuarios)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlNotificacoes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pctLogoGe)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlConfiguracoes)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlFerramentas)
        Me.SplitContainer1.Size = New System.Drawing.Size(384, 263)
        Me.SplitContainer1.SplitterDistance = 358
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 14
        '
        'pnlParadoParaManutencao
        '
        Me.pnlParadoParaManutencao.Controls.Add(Me.Label17)
        Me.pnlParadoParaManutencao.Controls.Add(Me.PictureBox1)
        Me.pnlParadoParaManutencao.Controls.Add(Me.lnkFechar)
        Me.pnlParadoParaManutencao.Controls.Add(Me.Label14)
        Me.pnlParadoParaManutencao.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlParadoParaManutencao.Location = New System.Drawing.Point(0, 0)
        Me.pnlParadoParaManutencao.Name = "pnlParadoParaManutencao"
        Me.pnlParadoParaManutencao.Size = New System.Drawing.Size(358, 263)
        Me.pnlParadoParaManutencao.TabIndex = 32
        Me.pnlParadoParaManutencao.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DarkRed
        Me.Label17.Location = New System.Drawing.Point(2, 88)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(354, 45)
        Me.Label17.TabIndex = 14
        Me.Label17.Text = "SISTEMA PARADO PARA MANUTENÇÃO"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.PictureBox1.Image = My.Resources.Resources.warning
        Me.PictureBox1.Location = New System.Drawing.Point(143, 41)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(73, 53)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'lnkFechar
        '
        Me.lnkFechar.ActiveLinkColor = System.Drawing.Color.SteelBlue
        Me.lnkFechar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lnkFechar.BackColor = System.Drawing.Color.White
        Me.lnkFechar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lnkFechar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkFechar.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lnkFechar.LinkColor = System.Drawing.Color.SteelBlue
        Me.lnkFechar.Location = New System.Drawing.Point(16, 199)
        Me.lnkFechar.Name = "lnkFechar"
        Me.lnkFechar.Size = New System.Drawing.Size(327, 29)
        Me.lnkFechar.TabIndex = 16
        Me.lnkFechar.TabStop = True
        Me.lnkFechar.Text = "Não quero esperar, encerrar a conexão"
        Me.lnkFechar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(2, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(354, 39)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Assim que a manutenção terminar, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "o GE irá abrir aut" & _
    "omaticamente. "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlQualidadeConexao
        '
        Me.pnlQualidadeConexao.BackColor = System.Drawing.Color.White
        Me.pnlQualidadeConexao.Controls.Add(Me.lblMediaUltimoMinuto)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label15)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label10)
        Me.pnlQualidadeConexao.Controls.Add(Me.btnFecharPanelQualidadeConexao)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingMedia)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label20)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingMaximo)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label22)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingMinimo)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label24)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingsPerdidos)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label18)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingsRecebidos)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label16)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPingsEnviados)
        Me.pnlQualidadeConexao.Controls.Add(Me.Panel3)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label13)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblPing)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label11)
        Me.pnlQualidadeConexao.Controls.Add(Me.lblQualidadeConexao2)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label4)
        Me.pnlQualidadeConexao.Controls.Add(Me.Label1)
        Me.pnlQualidadeConexao.Location = New System.Drawing.Point(0, 0)
        Me.pnlQualidadeConexao.Name = "pnlQualidadeConexao"
        Me.pnlQualidadeConexao.Size = New System.Drawing.Size(171, 136)
        Me.pnlQualidadeConexao.TabIndex = 3
        Me.pnlQualidadeConexao.Visible = False
        '
        'lblMediaUltimoMinuto
        '
        Me.lblMediaUltimoMinuto.AutoSize = True
        Me.lblMediaUltimoMinuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.lblMediaUltimoMinuto.ForeColor = System.Drawing.Color.Gray
        Me.lblMediaUltimoMinuto.Location = New System.Drawing.Point(142, 89)
        Me.lblMediaUltimoMinuto.Name = "lblMediaUltimoMinuto"
        Me.lblMediaUltimoMinuto.Size = New System.Drawing.Size(10, 13)
        Me.lblMediaUltimoMinuto.TabIndex = 27
        Me.lblMediaUltimoMinuto.Text = "-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(25, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(118, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Média do último minuto:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label10.Location = New System.Drawing.Point(21, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(228, 25)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Qualidade da conexão"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'btnFecharPanelQualidadeConexao
        '
        Me.btnFecharPanelQualidadeConexao.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFecharPanelQualidadeConexao.BackColor = System.Drawing.Color.White
        Me.btnFecharPanelQualidadeConexao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFecharPanelQualidadeConexao.FlatAppearance.BorderSize = 0
        Me.btnFecharPanelQualidadeConexao.ForeColor = System.Drawing.Color.Black
        Me.btnFecharPanelQualidadeConexao.Image = CType(resources.GetObject("btnFecharPanelQualidadeConexao.Image"), System.Drawing.Image)
        Me.btnFecharPanelQualidadeConexao.Location = New System.Drawing.Point(144, 3)
        Me.btnFecharPanelQualidadeConexao.Name = "btnFecharPanelQualidadeConexao"
        Me.btnFecharPanelQualidadeConexao.Size = New System.Drawing.Size(24, 24)
        Me.btnFecharPanelQualidadeConexao.TabIndex = 21
        Me.btnFecharPanelQualidadeConexao.TabStop = False
        Me.btnFecharPanelQualidadeConexao.UseVisualStyleBackColor = False
        '
        'lblPingMedia
        '
        Me.lblPingMedia.AutoSize = True
        Me.lblPingMedia.Location = New System.Drawing.Point(291, 232)
        Me.lblPingMedia.Name = "lblPingMedia"
        Me.lblPingMedia.Size = New System.Drawing.Size(10, 13)
        Me.lblPingMedia.TabIndex = 17
        Me.lblPingMedia.Text = "-"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(246, 232)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(39, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Média:"
        '
        'lblPingMaximo
        '
        Me.lblPingMaximo.AutoSize = True
        Me.lblPingMaximo.Location = New System.Drawing.Point(184, 232)
        Me.lblPingMaximo.Name = "lblPingMaximo"
        Me.lblPingMaximo.Size = New System.Drawing.Size(10, 13)
        Me.lblPingMaximo.TabIndex = 15
        Me.lblPingMaximo.Text = "-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(132, 232)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 13)
        Me.Label22.TabIndex = 14
        Me.Label22.Text = "Máximo:"
        '
        'lblPingMinimo
        '
        Me.lblPingMinimo.AutoSize = True
        Me.lblPingMinimo.Location = New System.Drawing.Point(76, 232)
        Me.lblPingMinimo.Name = "lblPingMinimo"
        Me.lblPingMinimo.Size = New System.Drawing.Size(10, 13)
        Me.lblPingMinimo.TabIndex = 13
        Me.lblPingMinimo.Text = "-"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(25, 232)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(45, 13)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Mínimo:"
        '
        'lblPingsPerdidos
        '
        Me.lblPingsPerdidos.AutoSize = True
        Me.lblPingsPerdidos.Location = New System.Drawing.Point(301, 208)
        Me.lblPingsPerdidos.Name = "lblPingsPerdidos"
        Me.lblPingsPerdidos.Size = New System.Drawing.Size(10, 13)
        Me.lblPingsPerdidos.TabIndex = 11
        Me.lblPingsPerdidos.Text = "-"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(246, 208)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(51, 13)
        Me.Label18.TabIndex = 10
        Me.Label18.Text = "Perdidos:"
        '
        'lblPingsRecebidos
        '
        Me.lblPingsRecebidos.AutoSize = True
        Me.lblPingsRecebidos.Location = New System.Drawing.Point(193, 208)
        Me.lblPingsRecebidos.Name = "lblPingsRecebidos"
        Me.lblPingsRecebidos.Size = New System.Drawing.Size(10, 13)
        Me.lblPingsRecebidos.TabIndex = 9
        Me.lblPingsRecebidos.Text = "-"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(132, 208)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 13)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Recebidos:"
        '
        'lblPingsEnviados
        '
        Me.lblPingsEnviados.AutoSize = True
        Me.lblPingsEnviados.Location = New System.Drawing.Point(85, 208)
        Me.lblPingsEnviados.Name = "lblPingsEnviados"
        Me.lblPingsEnviados.Size = New System.Drawing.Size(10, 13)
        Me.lblPingsEnviados.TabIndex = 7
        Me.lblPingsEnviados.Text = "-"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(28, 197)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(116, 1)
        Me.Panel3.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(25, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Enviados:"
        '
        'lblPing
        '
        Me.lblPing.AutoSize = True
        Me.lblPing.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPing.Location = New System.Drawing.Point(71, 124)
        Me.lblPing.Name = "lblPing"
        Me.lblPing.Size = New System.Drawing.Size(13, 17)
        Me.lblPing.TabIndex = 4
        Me.lblPing.Text = "-"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(25, 177)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(189, 17)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Estatísticas dos pacotes:"
        '
        'lblQualidadeConexao2
        '
        Me.lblQualidadeConexao2.AutoSize = True
        Me.lblQualidadeConexao2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQualidadeConexao2.ForeColor = System.Drawing.Color.Gray
        Me.lblQualidadeConexao2.Location = New System.Drawing.Point(157, 66)
        Me.lblQualidadeConexao2.Name = "lblQualidadeConexao2"
        Me.lblQualidadeConexao2.Size = New System.Drawing.Size(117, 20)
        Me.lblQualidadeConexao2.TabIndex = 2
        Me.lblQualidadeConexao2.Text = "[sem avaliação]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(25, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Ping:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(137, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Sua conexão está"
        '
        'pnlSelecaoCliente
        '
        Me.pnlSelecaoCliente.Location = New System.Drawing.Point(41, 6)
        Me.pnlSelecaoCliente.Name = "pnlSelecaoCliente"
        Me.pnlSelecaoCliente.Size = New System.Drawing.Size(174, 205)
        Me.pnlSelecaoCliente.TabIndex = 4
        Me.pnlSelecaoCliente.Visible = False
        '
        'pnlCadastroUsuarios
        '
        Me.pnlCadastroUsuarios.Location = New System.Drawing.Point(227, 10)
        Me.pnlCadastroUsuarios.Name = "pnlCadastroUsuarios"
        Me.pnlCadastroUsuarios.Size = New System.Drawing.Size(88, 53)
        Me.pnlCadastroUsuarios.TabIndex = 3
        Me.pnlCadastroUsuarios.Visible = False
        '
        'pnlNotificacoes
        '
        Me.pnlNotificacoes.Location = New System.Drawing.Point(240, 221)
        Me.pnlNotificacoes.Name = "pnlNotificacoes"
        Me.pnlNotificacoes.Size = New System.Drawing.Size(88, 45)
        Me.pnlNotificacoes.TabIndex = 2
        Me.pnlNotificacoes.Visible = False
        '
        'pctLogoGe
        '
        Me.pctLogoGe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctLogoGe.Image = CType(resources.GetObject("pctLogoGe.Image"), System.Drawing.Image)
        Me.pctLogoGe.Location = New System.Drawing.Point(20, 226)
        Me.pctLogoGe.Name = "pctLogoGe"
        Me.pctLogoGe.Size = New System.Drawing.Size(200, 200)
        Me.pctLogoGe.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctLogoGe.TabIndex = 7
        Me.pctLogoGe.TabStop = False
        '
        'pnlConfiguracoes
        '
        Me.pnlConfiguracoes.BackColor = System.Drawing.Color.White
        Me.pnlConfiguracoes.Controls.Add(Me.txtCnpj)
        Me.pnlConfiguracoes.Controls.Add(Me.btnFecharConfiguracoes)
        Me.pnlConfiguracoes.Controls.Add(Me.btnProcurarPastaBancos)
        Me.pnlConfiguracoes.Controls.Add(Me.btnProcurarPastaNfe)
        Me.pnlConfiguracoes.Controls.Add(Me.Label9)
        Me.pnlConfiguracoes.Controls.Add(Me.txtPastaNfe)
        Me.pnlConfiguracoes.Controls.Add(Me.chkSincronizarNfe)
        Me.pnlConfiguracoes.Controls.Add(Me.btnCancelarConfiguracoes)
        Me.pnlConfiguracoes.Controls.Add(Me.Label2)
        Me.pnlConfiguracoes.Controls.Add(Me.txtPastaBancos)
        Me.pnlConfiguracoes.Controls.Add(Me.chkSincronizarDocumentos)
        Me.pnlConfiguracoes.Controls.Add(Me.Label8)
        Me.pnlConfiguracoes.Controls.Add(Me.chkSincronizarBancos)
        Me.pnlConfiguracoes.Controls.Add(Me.chkSincronizarDesktop)
        Me.pnlConfiguracoes.Controls.Add(Me.btnGravarConfiguracoes)
        Me.pnlConfiguracoes.Controls.Add(Me.GroupBox1)
        Me.pnlConfiguracoes.Location = New System.Drawing.Point(8, 19)
        Me.pnlConfiguracoes.Name = "pnlConfiguracoes"
        Me.pnlConfiguracoes.Size = New System.Drawing.Size(333, 438)
        Me.pnlConfiguracoes.TabIndex = 31
        Me.pnlConfiguracoes.Visible = False
        '
        'txtCnpj
        '
        Me.txtCnpj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCnpj.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCnpj.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCnpj.Location = New System.Drawing.Point(51, 93)
        Me.txtCnpj.Mask = "99,999,999/9999-99"
        Me.txtCnpj.Name = "txtCnpj"
        Me.txtCnpj.Size = New System.Drawing.Size(229, 24)
        Me.txtCnpj.TabIndex = 106
        Me.txtCnpj.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnFecharConfiguracoes
        '
        Me.btnFecharConfiguracoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFecharConfiguracoes.BackColor = System.Drawing.Color.White
        Me.btnFecharConfiguracoes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFecharConfiguracoes.FlatAppearance.BorderSize = 0
        Me.btnFecharConfiguracoes.ForeColor = System.Drawing.Color.Black
        Me.btnFecharConfiguracoes.Image = CType(resources.GetObject("btnFecharConfiguracoes.Image"), System.Drawing.Image)
        Me.btnFecharConfiguracoes.Location = New System.Drawing.Point(306, 3)
        Me.btnFecharConfiguracoes.Name = "btnFecharConfiguracoes"
        Me.btnFecharConfiguracoes.Size = New System.Drawing.Size(24, 24)
        Me.btnFecharConfiguracoes.TabIndex = 103
        Me.btnFecharConfiguracoes.TabStop = False
        Me.btnFecharConfiguracoes.UseVisualStyleBackColor = False
        '
        'btnProcurarPastaBancos
        '
        Me.btnProcurarPastaBancos.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcurarPastaBancos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcurarPastaBancos.Enabled = False
        Me.btnProcurarPastaBancos.FlatAppearance.BorderSize = 0
        Me.btnProcurarPastaBancos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcurarPastaBancos.ForeColor = System.Drawing.Color.Blue
        Me.btnProcurarPastaBancos.Image = CType(resources.GetObject("btnProcurarPastaBancos.Image"), System.Drawing.Image)
        Me.btnProcurarPastaBancos.Location = New System.Drawing.Point(252, 225)
        Me.btnProcurarPastaBancos.Name = "btnProcurarPastaBancos"
        Me.btnProcurarPastaBancos.Size = New System.Drawing.Size(28, 23)
        Me.btnProcurarPastaBancos.TabIndex = 110
        Me.btnProcurarPastaBancos.Text = " "
        Me.btnProcurarPastaBancos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcurarPastaBancos.UseVisualStyleBackColor = True
        '
        'btnProcurarPastaNfe
        '
        Me.btnProcurarPastaNfe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProcurarPastaNfe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcurarPastaNfe.Enabled = False
        Me.btnProcurarPastaNfe.FlatAppearance.BorderSize = 0
        Me.btnProcurarPastaNfe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnProcurarPastaNfe.ForeColor = System.Drawing.Color.Blue
        Me.btnProcurarPastaNfe.Image = CType(resources.GetObject("btnProcurarPastaNfe.Image"), System.Drawing.Image)
        Me.btnProcurarPastaNfe.Location = New System.Drawing.Point(252, 296)
        Me.btnProcurarPastaNfe.Name = "btnProcurarPastaNfe"
        Me.btnProcurarPastaNfe.Size = New System.Drawing.Size(28, 23)
        Me.btnProcurarPastaNfe.TabIndex = 113
        Me.btnProcurarPastaNfe.Text = " "
        Me.btnProcurarPastaNfe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnProcurarPastaNfe.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(55, 285)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 12)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Pasta arquivos NFe:"
        '
        'txtPastaNfe
        '
        Me.txtPastaNfe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPastaNfe.Enabled = False
        Me.txtPastaNfe.Location = New System.Drawing.Point(58, 299)
        Me.txtPastaNfe.Name = "txtPastaNfe"
        Me.txtPastaNfe.Size = New System.Drawing.Size(192, 20)
        Me.txtPastaNfe.TabIndex = 112
        '
        'chkSincronizarNfe
        '
        Me.chkSincronizarNfe.AutoSize = True
        Me.chkSincronizarNfe.Location = New System.Drawing.Point(26, 261)
        Me.chkSincronizarNfe.Name = "chkSincronizarNfe"
        Me.chkSincronizarNfe.Size = New System.Drawing.Size(122, 17)
        Me.chkSincronizarNfe.TabIndex = 111
        Me.chkSincronizarNfe.Text = "Enviar arquivos NFe"
        Me.chkSincronizarNfe.UseVisualStyleBackColor = True
        '
        'btnCancelarConfiguracoes
        '
        Me.btnCancelarConfiguracoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelarConfiguracoes.BackColor = System.Drawing.Color.LightCoral
        Me.btnCancelarConfiguracoes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancelarConfiguracoes.ForeColor = System.Drawing.Color.Black
        Me.btnCancelarConfiguracoes.Location = New System.Drawing.Point(179, 375)
        Me.btnCancelarConfiguracoes.Name = "btnCancelarConfiguracoes"
        Me.btnCancelarConfiguracoes.Size = New System.Drawing.Size(120, 40)
        Me.btnCancelarConfiguracoes.TabIndex = 116
        Me.btnCancelarConfiguracoes.Text = "Cancelar"
        Me.btnCancelarConfiguracoes.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(55, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Pasta arquivos CNAB:"
        '
        'txtPastaBancos
        '
        Me.txtPastaBancos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPastaBancos.Enabled = False
        Me.txtPastaBancos.Location = New System.Drawing.Point(58, 227)
        Me.txtPastaBancos.Name = "txtPastaBancos"
        Me.txtPastaBancos.Size = New System.Drawing.Size(192, 20)
        Me.txtPastaBancos.TabIndex = 109
        '
        'chkSincronizarDocumentos
        '
        Me.chkSincronizarDocumentos.AutoSize = True
        Me.chkSincronizarDocumentos.Enabled = False
        Me.chkSincronizarDocumentos.Location = New System.Drawing.Point(40, 341)
        Me.chkSincronizarDocumentos.Name = "chkSincronizarDocumentos"
        Me.chkSincronizarDocumentos.Size = New System.Drawing.Size(262, 17)
        Me.chkSincronizarDocumentos.TabIndex = 114
        Me.chkSincronizarDocumentos.Text = "Baixar arquivos da pasta documentos do GE Web"
        Me.chkSincronizarDocumentos.UseVisualStyleBackColor = True
        Me.chkSincronizarDocumentos.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label8.Location = New System.Drawing.Point(12, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(151, 25)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Configurações"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'chkSincronizarBancos
        '
        Me.chkSincronizarBancos.AutoSize = True
        Me.chkSincronizarBancos.Location = New System.Drawing.Point(26, 189)
        Me.chkSincronizarBancos.Name = "chkSincronizarBancos"
        Me.chkSincronizarBancos.Size = New System.Drawing.Size(153, 17)
        Me.chkSincronizarBancos.TabIndex = 108
        Me.chkSincronizarBancos.Text = "Sincronizar arquivos CNAB"
        Me.chkSincronizarBancos.UseVisualStyleBackColor = True
        '
        'chkSincronizarDesktop
        '
        Me.chkSincronizarDesktop.AutoSize = True
        Me.chkSincronizarDesktop.Checked = True
        Me.chkSincronizarDesktop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSincronizarDesktop.Location = New System.Drawing.Point(26, 159)
        Me.chkSincronizarDesktop.Name = "chkSincronizarDesktop"
        Me.chkSincronizarDesktop.Size = New System.Drawing.Size(307, 17)
        Me.chkSincronizarDesktop.TabIndex = 107
        Me.chkSincronizarDesktop.Text = "Baixar arquivos das pastas desktop/download/documentos"
        Me.chkSincronizarDesktop.UseVisualStyleBackColor = True
        '
        'btnGravarConfiguracoes
        '
        Me.btnGravarConfiguracoes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGravarConfiguracoes.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.btnGravarConfiguracoes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGravarConfiguracoes.ForeColor = System.Drawing.Color.Black
        Me.btnGravarConfiguracoes.Location = New System.Drawing.Point(33, 375)
        Me.btnGravarConfiguracoes.Name = "btnGravarConfiguracoes"
        Me.btnGravarConfiguracoes.Size = New System.Drawing.Size(120, 40)
        Me.btnGravarConfiguracoes.TabIndex = 115
        Me.btnGravarConfiguracoes.Text = "Gravar"
        Me.btnGravarConfiguracoes.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 61)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(307, 81)
        Me.GroupBox1.TabIndex = 105
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CNPJ"
        '
        'pnlFerramentas
        '
        Me.pnlFerramentas.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlFerramentas.Controls.Add(Me.btnUsuarios)
        Me.pnlFerramentas.Controls.Add(Me.btnTeamviewer)
        Me.pnlFerramentas.Controls.Add(Me.btnExplorer)
        Me.pnlFerramentas.Controls.Add(Me.btnCmd)
        Me.pnlFerramentas.Controls.Add(Me.btnCertificados)
        Me.pnlFerramentas.Controls.Add(Me.btnInetcpl)
        Me.pnlFerramentas.Controls.Add(Me.btnConfiguracoes)
        Me.pnlFerramentas.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlFerramentas.Location = New System.Drawing.Point(-25, 0)
        Me.pnlFerramentas.Name = "pnlFerramentas"
        Me.pnlFerramentas.Padding = New System.Windows.Forms.Padding(2, 7, 0, 0)
        Me.pnlFerramentas.Size = New System.Drawing.Size(50, 263)
        Me.pnlFerramentas.TabIndex = 12
        '
        'btnUsuarios
        '
        Me.btnUsuarios.BackColor = System.Drawing.Color.White
        Me.btnUsuarios.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUsuarios.ForeColor = System.Drawing.Color.Black
        Me.btnUsuarios.Image = CType(resources.GetObject("btnUsuarios.Image"), System.Drawing.Image)
        Me.btnUsuarios.Location = New System.Drawing.Point(5, 10)
        Me.btnUsuarios.Name = "btnUsuarios"
        Me.btnUsuarios.Size = New System.Drawing.Size(40, 40)
        Me.btnUsuarios.TabIndex = 21
        Me.btnUsuarios.TabStop = False
        Me.btnUsuarios.UseVisualStyleBackColor = False
        '
        'btnTeamviewer
        '
        Me.btnTeamviewer.BackColor = System.Drawing.Color.White
        Me.btnTeamviewer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTeamviewer.ForeColor = System.Drawing.Color.Black
        Me.btnTeamviewer.Image = My.Resources.Resources.teamviewer
        Me.btnTeamviewer.Location = New System.Drawing.Point(5, 56)
        Me.btnTeamviewer.Name = "btnTeamviewer"
        Me.btnTeamviewer.Size = New System.Drawing.Size(40, 40)
        Me.btnTeamviewer.TabIndex = 19
        Me.btnTeamviewer.TabStop = False
        Me.btnTeamviewer.UseVisualStyleBackColor = False
        '
        'btnExplorer
        '
        Me.btnExplorer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExplorer.ForeColor = System.Drawing.Color.Blue
        Me.btnExplorer.Image = CType(resources.GetObject("btnExplorer.Image"), System.Drawing.Image)
        Me.btnExplorer.Location = New System.Drawing.Point(5, 102)
        Me.btnExplorer.Name = "btnExplorer"
        Me.btnExplorer.Size = New System.Drawing.Size(40, 40)
        Me.btnExplorer.TabIndex = 18
        Me.btnExplorer.TabStop = False
        Me.btnExplorer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExplorer.UseVisualStyleBackColor = True
        Me.btnExplorer.Visible = False
        '
        'btnCmd
        '
        Me.btnCmd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCmd.ForeColor = System.Drawing.Color.Blue
        Me.btnCmd.Image = CType(resources.GetObject("btnCmd.Image"), System.Drawing.Image)
        Me.btnCmd.Location = New System.Drawing.Point(5, 148)
        Me.btnCmd.Name = "btnCmd"
        Me.btnCmd.Size = New System.Drawing.Size(40, 40)
        Me.btnCmd.TabIndex = 16
        Me.btnCmd.TabStop = False
        Me.btnCmd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCmd.UseVisualStyleBackColor = True
        Me.btnCmd.Visible = False
        '
        'btnCertificados
        '
        Me.btnCertificados.BackColor = System.Drawing.Color.White
        Me.btnCertificados.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCertificados.ForeColor = System.Drawing.Color.Black
        Me.btnCertificados.Image = CType(resources.GetObject("btnCertificados.Image"), System.Drawing.Image)
        Me.btnCertificados.Location = New System.Drawing.Point(5, 194)
        Me.btnCertificados.Name = "btnCertificados"
        Me.btnCertificados.Size = New System.Drawing.Size(40, 40)
        Me.btnCertificados.TabIndex = 17
        Me.btnCertificados.TabStop = False
        Me.btnCertificados.UseVisualStyleBackColor = False
        Me.btnCertificados.Visible = False
        '
        'btnInetcpl
        '
        Me.btnInetcpl.BackColor = System.Drawing.Color.White
        Me.btnInetcpl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInetcpl.ForeColor = System.Drawing.Color.Black
        Me.btnInetcpl.Image = CType(resources.GetObject("btnInetcpl.Image"), System.Drawing.Image)
        Me.btnInetcpl.Location = New System.Drawing.Point(5, 240)
        Me.btnInetcpl.Name = "btnInetcpl"
        Me.btnInetcpl.Size = New System.Drawing.Size(40, 40)
        Me.btnInetcpl.TabIndex = 23
        Me.btnInetcpl.TabStop = False
        Me.btnInetcpl.UseVisualStyleBackColor = False
        Me.btnInetcpl.Visible = False
        '
        'btnConfiguracoes
        '
        Me.btnConfiguracoes.BackColor = System.Drawing.Color.White
        Me.btnConfiguracoes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConfiguracoes.ForeColor = System.Drawing.Color.Black
        Me.btnConfiguracoes.Image = CType(resources.GetObject("btnConfiguracoes.Image"), System.Drawing.Image)
        Me.btnConfiguracoes.Location = New System.Drawing.Point(5, 286)
        Me.btnConfiguracoes.Name = "btnConfiguracoes"
        Me.btnConfiguracoes.Size = New System.Drawing.Size(40, 40)
        Me.btnConfiguracoes.TabIndex = 22
        Me.btnConfiguracoes.TabStop = False
        Me.btnConfiguracoes.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStatus.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblStatus.ForeColor = System.Drawing.Color.Black
        Me.lblStatus.Location = New System.Drawing.Point(25, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(334, 22)
        Me.lblStatus.TabIndex = 8
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tmrOcultaBarraFerramentas
        '
        Me.tmrOcultaBarraFerramentas.Interval = 1000
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "icons8-collapse-arrow-16.png")
        Me.ImageList1.Images.SetKeyName(1, "icons8-expand-arrow-16.png")
        '
        'pnlRodape
        '
        Me.pnlRodape.BackColor = System.Drawing.Color.Silver
        Me.pnlRodape.Controls.Add(Me.lblStatus)
        Me.pnlRodape.Controls.Add(Me.btnExpandirDadosConexao)
        Me.pnlRodape.Controls.Add(Me.pctStatus)
        Me.pnlRodape.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlRodape.Location = New System.Drawing.Point(0, 306)
        Me.pnlRodape.Name = "pnlRodape"
        Me.pnlRodape.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.pnlRodape.Size = New System.Drawing.Size(384, 22)
        Me.pnlRodape.TabIndex = 32
        '
        'btnExpandirDadosConexao
        '
        Me.btnExpandirDadosConexao.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExpandirDadosConexao.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnExpandirDadosConexao.Image = CType(resources.GetObject("btnExpandirDadosConexao.Image"), System.Drawing.Image)
        Me.btnExpandirDadosConexao.Location = New System.Drawing.Point(359, 0)
        Me.btnExpandirDadosConexao.Name = "btnExpandirDadosConexao"
        Me.btnExpandirDadosConexao.Size = New System.Drawing.Size(20, 22)
        Me.btnExpandirDadosConexao.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.btnExpandirDadosConexao.TabIndex = 10
        Me.btnExpandirDadosConexao.TabStop = False
        '
        'pctStatus
        '
        Me.pctStatus.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.pctStatus.Dock = System.Windows.Forms.DockStyle.Left
        Me.pctStatus.Image = CType(resources.GetObject("pctStatus.Image"), System.Drawing.Image)
        Me.pctStatus.Location = New System.Drawing.Point(5, 0)
        Me.pctStatus.Name = "pctStatus"
        Me.pctStatus.Size = New System.Drawing.Size(20, 22)
        Me.pctStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pctStatus.TabIndex = 9
        Me.pctStatus.TabStop = False
        Me.pctStatus.Visible = False
        '
        'tmrNotifyIconClick
        '
        '
        'frmNovo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(384, 583)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pnlRodape)
        Me.Controls.Add(Me.pnlDadosConexao)
        Me.Controls.Add(Me.pnlCabecalho)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximumSize = New System.Drawing.Size(400, 2000)
        Me.MinimumSize = New System.Drawing.Size(400, 380)
        Me.Name = "frmNovo"
        Me.ShowInTaskbar = False
        Me.mnuNotifyIcon.ResumeLayout(False)
        Me.pnlCabecalho.ResumeLayout(False)
        CType(Me.pctPrincipal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlDadosConexao.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.pctIconeStatusGe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.pctIconeStatusMensageiro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me.pctIconeQualidadeConexao, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlParadoParaManutencao.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlQualidadeConexao.ResumeLayout(False)
        Me.pnlQualidadeConexao.PerformLayout()
        CType(Me.pctLogoGe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlConfiguracoes.ResumeLayout(False)
        Me.pnlConfiguracoes.PerformLayout()
        Me.pnlFerramentas.ResumeLayout(False)
        Me.pnlRodape.ResumeLayout(False)
        CType(Me.btnExpandirDadosConexao, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
