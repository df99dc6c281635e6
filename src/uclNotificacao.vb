''' <summary>
''' A notification card that shows a title, a message and an icon. For received files it also shows
''' links to open the file or its folder. The constructor stores the values and picks an icon from
''' the type, letting an explicit image override it. It then sizes the card through the resize
''' handler, which recomputes the height from the label heights each time the card resizes. Clicking
''' close only raises BotaoFecharClicado with the card itself, so the subscriber decides whether to
''' remove it.
''' </summary>
Public Class uclNotificacao

    Public Event BotaoFecharClicado(sender As uclNotificacao)

    Public Property Codigo As Integer
        Get
            ' Codigo is kept in Tag, so CInt throws if Tag holds something that cannot convert to
            ' Integer.
            Return CInt(Tag)
        End Get
        Set(value As Integer)
            Tag = value
        End Set
    End Property

    Private _TipoNotificacao As TipoNotificacao
    Public Property Tipo As TipoNotificacao
        Get
            Return _TipoNotificacao
        End Get
        Set(value As TipoNotificacao)
            _TipoNotificacao = value
        End Set
    End Property

    Public Property Titulo As String
        Get
            Return lblTitulo.Text
        End Get
        Set(value As String)
            lblTitulo.Text = value
        End Set
    End Property


    Public Property Mensagem As String
        Get
            Return lblMensagem.Text
        End Get
        Set(value As String)
            lblMensagem.Text = value
        End Set
    End Property

    Public Property Arquivo As String
    Public Property Ordem As Integer

    Public Sub New(_Codigo As Integer, _Tipo As TipoNotificacao, _Titulo As String, _Mensagem As String, Optional _Arquivo As String = "", Optional Imagem As Bitmap = Nothing, Optional _Ordem As Integer = 5, Optional PermiteFecharNotificacao As Boolean = True)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Codigo = _Codigo
        Tipo = _Tipo
        Titulo = _Titulo
        Mensagem = _Mensagem
        Arquivo = _Arquivo
        Ordem = _Ordem

        ' Mensagem and NotificacaoTemporaria match no branch and keep the designer's image.
        If _Tipo = TipoNotificacao.ArquivoEnviado Then
            pctIcone.Image = My.Resources.uploads
        ElseIf _Tipo = TipoNotificacao.ArquivoRecebido Then
            pctIcone.Image = My.Resources.downloads
        ElseIf _Tipo = TipoNotificacao.ObtendoInformacoesConexao OrElse _Tipo = TipoNotificacao.ConectandoMensageiro Then
            pctIcone.Image = My.Resources.loading
        ElseIf _Tipo = TipoNotificacao.QualidadeConexao Then
            pctIcone.Image = My.Resources.conexao
        End If

        btnFechar.Visible = PermiteFecharNotificacao

        ' Applied after the type icon, so a supplied image always wins.
        If Imagem IsNot Nothing Then
            pctIcone.Image = Imagem
        End If

        lblTitulo.Visible = _Titulo.Trim.Length > 0
        pnlBotoesArquivo.Visible = _Tipo = TipoNotificacao.ArquivoRecebido
        ' For every type except ArquivoRecebido, the hidden link panel's height is taken off the
        ' card.
        If Not pnlBotoesArquivo.Visible Then
            Me.Height -= pnlBotoesArquivo.Height
        End If
        If Mensagem.Length > 0 Then
            ' Adds 20 px per counted break, so a message with two line feeds adds 40.
            Me.Height += (Me.ContaQuebrasDeLinha(lblMensagem.Text) * 20)
        End If
        ' The handler is attached here instead of with Handles so that it can detach itself while
        ' setting Height. It is also called once so the layout applies at construction.
        AddHandler Me.Resize, AddressOf uclNotificacao_Resize
        uclNotificacao_Resize(Me, Nothing)

    End Sub

    Public Function ContaQuebrasDeLinha(value As String) As Integer
        Dim contador = 0
        For Each caracter In value
            ' A Char never equals the two-character vbCrLf, so a CRLF pair is counted once through
            ' its LF; "a\r\nb" gives 1.
            If caracter = vbCrLf OrElse caracter = vbLf Then contador += 1
        Next
        Return contador
    End Function

    Public Enum TipoNotificacao
        ArquivoRecebido = 1
        ArquivoEnviado = 2
        Mensagem = 3
        ObtendoInformacoesConexao = 4
        ConectandoMensageiro = 5
        QualidadeConexao = 6
        NotificacaoTemporaria = 99
    End Enum


    ''' <summary>
    ''' One handler serves both links, and the sender decides which path is opened.
    ''' </summary>
    Private Sub btnAbrirArquivo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles btnAbrirArquivo.LinkClicked, btnAbrirPasta.LinkClicked

        If sender Is btnAbrirArquivo Then
            If IO.File.Exists(Arquivo) Then
                Using Processo As New Process
                    Processo.StartInfo = New ProcessStartInfo(Arquivo)
                    Processo.Start()
                End Using
            Else
                MsgBox("O arquivo não foi localizado.", MsgBoxStyle.Exclamation)
            End If
        End If


        If sender Is btnAbrirPasta Then
            ' The folder is derived from Arquivo, so it depends on that path being set.
            If IO.Directory.Exists(IO.Path.GetDirectoryName(Arquivo)) Then
                Using Processo As New Process
                    Processo.StartInfo = New ProcessStartInfo(IO.Path.GetDirectoryName(Arquivo))
                    Processo.Start()
                End Using
            Else
                MsgBox("A pasta não foi localizada.", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    Private Sub btnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        RaiseEvent BotaoFecharClicado(Me)
    End Sub

    Private Sub uclNotificacao_Resize(sender As Object, e As EventArgs)

        lblTitulo.MinimumSize = New Size(0, 15)
        ' Both labels are limited to the panel's inner width. A maximum height of 0 means no
        ' height limit, so text wraps and grows downward.
        lblTitulo.MaximumSize = New Size(pnlConteudo.Width - pnlConteudo.Padding.Left - pnlConteudo.Padding.Right, 0)
        lblTitulo.MinimumSize = New Size(lblTitulo.MaximumSize.Width, 15)
        lblMensagem.MinimumSize = lblTitulo.MinimumSize
        lblMensagem.MaximumSize = lblTitulo.MaximumSize

        ' The message sits 5 px below the title, or at the title's position when the title is
        ' empty.
        lblMensagem.Top = lblTitulo.Top + If(lblTitulo.Text.Length > 0, (lblTitulo.Height + 5), 0)

        RemoveHandler Me.Resize, AddressOf uclNotificacao_Resize
        Me.MinimumSize = New Size(0, 85)
        ' Worked example: a 15 px title and a 30 px message on a received-file card give
        ' 71+15+30+5 = 121. The 85 px minimum still applies when most parts are empty.
        Me.Height = 71 + If(lblTitulo.Text.Length > 0, lblTitulo.Height, 0) + If(lblMensagem.Text.Length > 0, lblMensagem.Height, 0) + If(lblTitulo.Text.Length > 0 AndAlso lblMensagem.Text.Length > 0, 5, 0) - If(Tipo = TipoNotificacao.ArquivoRecebido, 0, pnlBotoesArquivo.Height)
        AddHandler Me.Resize, AddressOf uclNotificacao_Resize

    End Sub

End Class
