<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class uclNotificacao
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.pnlGeral = New System.Windows.Forms.GroupBox()
        Me.pnlConteudo = New System.Windows.Forms.Panel()
        Me.lblMensagem = New System.Windows.Forms.Label()
        Me.btnFechar = New System.Windows.Forms.Label()
        Me.lblTitulo = New System.Windows.Forms.Label()
        Me.pnlBotoesArquivo = New System.Windows.Forms.Panel()
        Me.btnAbrirArquivo = New System.Windows.Forms.LinkLabel()
        Me.btnAbrirPasta = New System.Windows.Forms.LinkLabel()
        Me.pnlIcone = New System.Windows.Forms.Panel()
        Me.pctIcone = New System.Windows.Forms.PictureBox()
        Me.pnlGeral.SuspendLayout()
        Me.pnlConteudo.SuspendLayout()
        Me.pnlBotoesArquivo.SuspendLayout()
        Me.pnlIcone.SuspendLayout()
        CType(Me.pctIcone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlGeral
        '
        Me.pnlGeral.BackColor = System.Drawing.Color.White
        Me.pnlGeral.Controls.Add(Me.pnlConteudo)
        Me.pnlGeral.Controls.Add(Me.pnlIcone)
        Me.pnlGeral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlGeral.Location = New System.Drawing.Point(5, 5)
        Me.pnlGeral.Name = "pnlGeral"
        Me.pnlGeral.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.pnlGeral.Size = New System.Drawing.Size(590, 105)
        Me.pnlGeral.TabIndex = 0
        Me.pnlGeral.TabStop = False
        '
        'pnlConteudo
        '
        Me.pnlConteudo.Controls.Add(Me.lblMensagem)
        Me.pnlConteudo.Controls.Add(Me.btnFechar)
        Me.pnlConteudo.Controls.Add(Me.lblTitulo)
        Me.pnlConteudo.Controls.Add(Me.pnlBotoesArquivo)
        Me.pnlConteudo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlConteudo.Location = New System.Drawing.Point(59, 13)
        Me.pnlConteudo.Name = "pnlConteudo"
        Me.pnlConteudo.Padding = New System.Windows.Forms.Padding(3, 10, 10, 10)
        Me.pnlConteudo.Size = New System.Drawing.Size(528, 89)
        Me.pnlConteudo.TabIndex = 2
        '
        'lblMensagem
        '
        Me.lblMensagem.AutoSize = True
        Me.lblMensagem.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensagem.ForeColor = System.Drawing.Color.DimGray
        Me.lblMensagem.Location = New System.Drawing.Point(3, 33)
        Me.lblMensagem.MaximumSize = New System.Drawing.Size(550, 0)
        Me.lblMensagem.MinimumSize = New System.Drawing.Size(550, 0)
        Me.lblMensagem.Name = "lblMensagem"
        Me.lblMensagem.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblMensagem.Size = New System.Drawing.Size(550, 14)
        Me.lblMensagem.TabIndex = 6
        '
        'btnFechar
        '
        Me.btnFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFechar.AutoSize = True
        Me.btnFechar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFechar.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.Location = New System.Drawing.Point(511, -5)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(18, 23)
        Me.btnFechar.TabIndex = 5
        Me.btnFechar.Text = "x"
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitulo.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblTitulo.Location = New System.Drawing.Point(3, 10)
        Me.lblTitulo.MaximumSize = New System.Drawing.Size(550, 0)
        Me.lblTitulo.MinimumSize = New System.Drawing.Size(550, 23)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Padding = New System.Windows.Forms.Padding(0, 0, 15, 0)
        Me.lblTitulo.Size = New System.Drawing.Size(550, 23)
        Me.lblTitulo.TabIndex = 0
        '
        'pnlBotoesArquivo
        '
        Me.pnlBotoesArquivo.Controls.Add(Me.btnAbrirArquivo)
        Me.pnlBotoesArquivo.Controls.Add(Me.btnAbrirPasta)
        Me.pnlBotoesArquivo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBotoesArquivo.Location = New System.Drawing.Point(3, 54)
        Me.pnlBotoesArquivo.Name = "pnlBotoesArquivo"
        Me.pnlBotoesArquivo.Size = New System.Drawing.Size(515, 25)
        Me.pnlBotoesArquivo.TabIndex = 4
        '
        'btnAbrirArquivo
        '
        Me.btnAbrirArquivo.AutoSize = True
        Me.btnAbrirArquivo.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirArquivo.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.btnAbrirArquivo.LinkColor = System.Drawing.Color.SteelBlue
        Me.btnAbrirArquivo.Location = New System.Drawing.Point(3, 8)
        Me.btnAbrirArquivo.Name = "btnAbrirArquivo"
        Me.btnAbrirArquivo.Size = New System.Drawing.Size(76, 14)
        Me.btnAbrirArquivo.TabIndex = 1
        Me.btnAbrirArquivo.TabStop = True
        Me.btnAbrirArquivo.Text = "Abrir arquivo"
        '
        'btnAbrirPasta
        '
        Me.btnAbrirPasta.AutoSize = True
        Me.btnAbrirPasta.Font = New System.Drawing.Font("Lucida Sans", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAbrirPasta.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.btnAbrirPasta.LinkColor = System.Drawing.Color.SteelBlue
        Me.btnAbrirPasta.Location = New System.Drawing.Point(107, 8)
        Me.btnAbrirPasta.Name = "btnAbrirPasta"
        Me.btnAbrirPasta.Size = New System.Drawing.Size(64, 14)
        Me.btnAbrirPasta.TabIndex = 2
        Me.btnAbrirPasta.TabStop = True
        Me.btnAbrirPasta.Text = "Abrir pasta"
        '
        'pnlIcone
        '
        Me.pnlIcone.Controls.Add(Me.pctIcone)
        Me.pnlIcone.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlIcone.Location = New System.Drawing.Point(3, 13)
        Me.pnlIcone.Name = "pnlIcone"
        Me.pnlIcone.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlIcone.Size = New System.Drawing.Size(56, 89)
        Me.pnlIcone.TabIndex = 1
        '
        'pctIcone
        '
        Me.pctIcone.Dock = System.Windows.Forms.DockStyle.Top
        Me.pctIcone.Location = New System.Drawing.Point(10, 10)
        Me.pctIcone.Name = "pctIcone"
        Me.pctIcone.Size = New System.Drawing.Size(36, 36)
        Me.pctIcone.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pctIcone.TabIndex = 0
        Me.pctIcone.TabStop = False
        '
        'uclNotificacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pnlGeral)
        Me.MaximumSize = New System.Drawing.Size(0, 700)
        Me.MinimumSize = New System.Drawing.Size(50, 70)
        Me.Name = "uclNotificacao"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(600, 115)
        Me.pnlGeral.ResumeLayout(False)
        Me.pnlConteudo.ResumeLayout(False)
        Me.pnlConteudo.PerformLayout()
        Me.pnlBotoesArquivo.ResumeLayout(False)
        Me.pnlBotoesArquivo.PerformLayout()
        Me.pnlIcone.ResumeLayout(False)
        CType(Me.pctIcone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlGeral As GroupBox
    Friend WithEvents pnlIcone As Panel
    Friend WithEvents pctIcone As PictureBox
    Friend WithEvents pnlConteudo As Panel
    Friend WithEvents btnAbrirPasta As LinkLabel
    Friend WithEvents lblTitulo As Label
    Friend WithEvents pnlBotoesArquivo As Panel
    Friend WithEvents btnFechar As Label
    Friend WithEvents btnAbrirArquivo As LinkLabel
    Friend WithEvents lblMensagem As Label
End Class
