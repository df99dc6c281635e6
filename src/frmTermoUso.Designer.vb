<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Partial Class frmTermoUso
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRodape = New System.Windows.Forms.Panel()
        Me.btnCancelar = New System.Windows.Forms.Button()
        Me.btnContinuar = New System.Windows.Forms.Button()
        Me.chkAceite = New System.Windows.Forms.CheckBox()
        Me.pnlConteudo = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.pnlRodape.SuspendLayout()
        Me.pnlConteudo.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRodape
        '
        Me.pnlRodape.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRodape.Controls.Add(Me.btnCancelar)
        Me.pnlRodape.Controls.Add(Me.btnContinuar)
        Me.pnlRodape.Controls.Add(Me.chkAceite)
        Me.pnlRodape.Location = New System.Drawing.Point(10, 454)
        Me.pnlRodape.Name = "pnlRodape"
        Me.pnlRodape.Size = New System.Drawing.Size(600, 74)
        Me.pnlRodape.TabIndex = 1
        '
        'btnCancelar
        '
        Me.btnCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelar.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCancelar.FlatAppearance.BorderSize = 2
        Me.btnCancelar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelar.Location = New System.Drawing.Point(276, 18)
        Me.btnCancelar.Name = "btnCancelar"
        Me.btnCancelar.Size = New System.Drawing.Size(127, 38)
        Me.btnCancelar.TabIndex = 3
        Me.btnCancelar.Text = "Cancelar"
        Me.btnCancelar.UseVisualStyleBackColor = True
        '
        'btnContinuar
        '
        Me.btnContinuar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContinuar.BackColor = System.Drawing.Color.SteelBlue
        Me.btnContinuar.Enabled = False
        Me.btnContinuar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnContinuar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnContinuar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinuar.ForeColor = System.Drawing.Color.White
        Me.btnContinuar.Location = New System.Drawing.Point(409, 18)
        Me.btnContinuar.Name = "btnContinuar"
        Me.btnContinuar.Size = New System.Drawing.Size(188, 38)
        Me.btnContinuar.TabIndex = 2
        Me.btnContinuar.Text = "Continuar"
        Me.btnContinuar.UseVisualStyleBackColor = False
        '
        'chkAceite
        '
        Me.chkAceite.AutoSize = True
        Me.chkAceite.Location = New System.Drawing.Point(1, 6)
        Me.chkAceite.Name = "chkAceite"
        Me.chkAceite.Size = New System.Drawing.Size(207, 17)
        Me.chkAceite.TabIndex = 1
        Me.chkAceite.Text = "Aceito os termos de uso aqui descritos"
        Me.chkAceite.UseVisualStyleBackColor = True
        '
        'pnlConteudo
        '
        Me.pnlConteudo.AutoScroll = True
        Me.pnlConteudo.Controls.Add(Me.WebBrowser1)
        Me.pnlConteudo.Controls.Add(Me.pnlRodape)
        Me.pnlConteudo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlConteudo.Location = New System.Drawing.Point(5, 5)
        Me.pnlConteudo.Name = "pnlConteudo"
        Me.pnlConteudo.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlConteudo.Size = New System.Drawing.Size(620, 541)
        Me.pnlConteudo.TabIndex = 2
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WebBrowser1.Location = New System.Drawing.Point(10, 10)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScrollBarsEnabled = False
        Me.WebBrowser1.Size = New System.Drawing.Size(600, 438)
        Me.WebBrowser1.TabIndex = 0
        '
        'frmTermoUso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(630, 551)
        Me.Controls.Add(Me.pnlConteudo)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTermoUso"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Termos de Uso"
        Me.pnlRodape.ResumeLayout(False)
        Me.pnlRodape.PerformLayout()
        Me.pnlConteudo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlRodape As System.Windows.Forms.Panel
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents btnContinuar As System.Windows.Forms.Button
    Friend WithEvents chkAceite As System.Windows.Forms.CheckBox
    Friend WithEvents pnlConteudo As System.Windows.Forms.Panel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
