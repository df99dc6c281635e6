''' <summary>
''' Validates a numeric client code and a password derived from the date and that code, and sets
''' Result to 1 on success. The same form works either embedded in a parent control, where it fills
''' the parent and shows its header panel, or as a standalone window that closes itself after a
''' valid login. ValidaSenha is shared, so other code can check passwords without an instance.
''' </summary>
Public Class frmSelecaoCliente

    ''' <summary>
    ''' Stays -1 until a password is accepted, then becomes 1.
    ''' </summary>
    Public Result As Integer = -1
    Public Event BotaoConectarClicado()

    Private Sub btnConectar_Click(sender As Object, e As EventArgs) Handles btnConectar.Click
        ' Rejecting non-integer codes here also keeps the Convert.ToInt32 call below from
        ' throwing.
        If Not Integer.TryParse(Me.txtCodigo.Text, Nothing) Then
            MsgBox("Código do cliente inválido.", MsgBoxStyle.Exclamation)
            txtCodigo.Focus()
            Exit Sub
        End If
        If ValidaSenha(Me.txtSenha.Text, Convert.ToInt32(Me.txtCodigo.Text)) = False Then
            MsgBox("Senha inválida.", MsgBoxStyle.Exclamation)
            txtSenha.Focus()
            Exit Sub
        End If

        Result = 1
        ' Embedded instances stay open, so the host must read Result; only a standalone form
        ' closes itself.
        If Me.Parent IsNot Nothing Then
        Else
            Me.Close()
        End If
    End Sub

    Public Shared Function ValidaSenha(Senha As String, CodigoCliente As Int32, Optional VariacaoData As Integer = 0) As Boolean
        ' IsNumeric lets the Long-to-String comparison below succeed.
        If Senha Is Nothing OrElse IsNumeric(Senha) = False Then Return False

        ' Counts down from today, accepting a password from up to VariacaoData days back; with 0
        ' only today is checked, and a negative value checks no days.
        For i As Integer = 0 To -1 * VariacaoData Step -1
            Dim data As Date = Now.AddDays(i)
            Dim senhaCalculada As Long = CalculaSenhaDia(data)
            senhaCalculada += Convert.ToInt32(Format(data, "dd")) * CodigoCliente * 3
            If senhaCalculada = Senha Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' With day d, month m and year y, the result is d³ + d²·m + d·m² + d·y.
    ''' </summary>
    Private Shared Function CalculaSenhaDia(Optional DataBase As Date = Nothing) As Long
        Dim senha As Long = 0

        ' An omitted argument is Date's default, whose year is 1, so it falls back to the current
        ' date.
        If DataBase.Year = 1 Then DataBase = Now

        senha += Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "dd"))
        senha += Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "MM"))
        senha += Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "MM")) * Convert.ToInt32(Format(DataBase, "MM"))
        senha += Convert.ToInt32(Format(DataBase, "dd")) * Convert.ToInt32(Format(DataBase, "yyyy"))

        Return senha
    End Function

    Private Sub frmSelecaoCliente_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.Parent IsNot Nothing Then
            Me.pnlCabecalho.Visible = True
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            Me.Dock = Windows.Forms.DockStyle.Fill
        Else
            Me.pnlCabecalho.Visible = False
        End If
        Me.txtCodigo.Focus()
    End Sub

    Private Sub frmSelecaoCliente_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Me.txtCodigo.Focus()
    End Sub
End Class
