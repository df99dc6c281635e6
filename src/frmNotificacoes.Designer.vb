<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotificacoes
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
    'Ele pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlNotificacoes = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'pnlNotificacoes
        '
        Me.pnlNotificacoes.AutoScroll = True
        Me.pnlNotificacoes.BackColor = System.Drawing.Color.White
        Me.pnlNotificacoes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlNotificacoes.Location = New System.Drawing.Point(10, 10)
        Me.pnlNotificacoes.Name = "pnlNotificacoes"
        Me.pnlNotificacoes.Size = New System.Drawing.Size(780, 430)
        Me.pnlNotificacoes.TabIndex = 0
        '
        'frmNotificacoes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.pnlNotificacoes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmNotificacoes"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Text = "frmNotificacoes"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlNotificacoes As System.Windows.Forms.Panel
End Class
