' Keeps a list of notifications, stored in an XML file next to the executable, and shows each one
' as a uclNotificacao control docked in a panel. A constructor builds the table structure and then
' loads saved rows, so ReadXml finds its columns already defined. AdicionaNotificacao saves a new
' row to the file and passes it to ExibeNotificacao, which builds the control, orders the panel by
' Ordem and hides the logo. A close click on a control runs ExcluiNotificacao, which removes the
' row, rewrites the file and shows the logo again when the panel holds nothing else.
Imports System.IO

Public Class frmNotificacoes

    Public Sub New()
        InitializeComponent()
        CriaEstruturaTabelaNotificacoes()
        CarregaNotificacoes()
    End Sub
    ''' <summary>
    ''' Copies the parent's logo picture into the panel, shifted by this form's padding so it sits
    ''' where it sits on the parent, before any notifications are loaded.
    ''' </summary>
    Public Sub New(ByVal parent As Form)
        InitializeComponent()

        formPai = parent

        Dim imgNotificacao As New PictureBox
        imgNotificacao.Image = formPai.pctLogoGe.Image
        imgNotificacao.Size = formPai.pctLogoGe.Size
        imgNotificacao.Location = New Point(formPai.pctLogoGe.Location.X - Me.Padding.Left, formPai.pctLogoGe.Location.Y - Me.Padding.Top)
        imgNotificacao.SizeMode = formPai.pctLogoGe.SizeMode
        imgNotificacao.Name = formPai.pctLogoGe.Name
        Me.pnlNotificacoes.Controls.Add(imgNotificacao)

        CriaEstruturaTabelaNotificacoes()
        CarregaNotificacoes()
    End Sub

    ''' <summary>
    ''' Notifications are read from and written to this file in the executable's folder.
    ''' </summary>
    Private ArquivoNotificacoes As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "notificacoes.xml")
    Private dtNotificacoes As DataTable
    ''' <summary>
    ''' Holds only the most recently created notification control; each earlier one stays in the
    ''' panel.
    ''' </summary>
    Private WithEvents uclNoti As uclNotificacao
    Private formPai As frmNovo = Nothing

    ''' <summary>
    ''' Must run before CarregaNotificacoes, since ReadXml fills these typed columns and the loading
    ''' code casts Tipo and Codigo from them.
    ''' </summary>
    Public Sub CriaEstruturaTabelaNotificacoes()
        dtNotificacoes = New DataTable
        dtNotificacoes.TableName = "Notificações"
        dtNotificacoes.Columns.Add("Codigo", GetType(Integer))
        dtNotificacoes.Columns.Add("Tipo", GetType(uclNotificacao.TipoNotificacao))
        dtNotificacoes.Columns.Add("Titulo", GetType(String))
        dtNotificacoes.Columns.Add("Mensagem", GetType(String))
        dtNotificacoes.Columns.Add("Arquivo", GetType(String))
        dtNotificacoes.Columns.Add("Ordem", GetType(Integer))
        dtNotificacoes.Columns.Add("Data", GetType(DateTime))
    End Sub

    ''' <summary>
    ''' Ordem 5 is the neutral position; values below 5 pin a notification to the top, values above
    ''' 5 push it down.
    ''' </summary>
    Public Sub AdicionaNotificacao(ByVal Tipo As uclNotificacao.TipoNotificacao, ByVal Titulo As String, ByVal Mensagem As String, Optional ByVal Arquivo As String = "", Optional ByVal Imagem As Bitmap = Nothing, Optional ByVal Ordem As Integer = 5, Optional ByVal NotificacaoTemporaria As Boolean = False)
        Dim NovoDado As DataRow = dtNotificacoes.NewRow
        NovoDado.Item("Codigo") = BancoDados.NovoCodigo(dtNotificacoes, "Codigo")
        NovoDado.Item("Tipo") = Tipo
        NovoDado.Item("Titulo") = Titulo
        NovoDado.Item("Mensagem") = Mensagem
        NovoDado.Item("Arquivo") = Arquivo
        NovoDado.Item("Ordem") = Ordem
        NovoDado.Item("Data") = Now

        dtNotificacoes.Rows.Add(NovoDado)

        ' The whole table is rewritten on every add, temporary types included; CarregaNotificacoes
        ' later skips those types when it shows them.
        dtNotificacoes.WriteXml(ArquivoNotificacoes)

        ' Old temporary notifications are cleared before the new one is shown, so the one just
        ' added is not removed with them.
        If NotificacaoTemporaria _
            OrElse Tipo = uclNotificacao.TipoNotificacao.ConectandoMensageiro _
            OrElse Tipo = uclNotificacao.TipoNotificacao.ObtendoInformacoesConexao _
            OrElse Tipo = uclNotificacao.TipoNotificacao.QualidadeConexao _
            OrElse Tipo = uclNotificacao.TipoNotificacao.NotificacaoTemporaria Then ExcluiNotificacoesTemporarias()

        ' A close button is offered only for lasting notifications; the temporary types and the
        ' NotificacaoTemporaria flag give a control that cannot be closed.
        ExibeNotificacao(NovoDado.Item("Codigo"), Tipo, Titulo, Mensagem, Arquivo, Imagem, Ordem, Tipo <> uclNotificacao.TipoNotificacao.ConectandoMensageiro _
                         AndAlso Tipo <> uclNotificacao.TipoNotificacao.ObtendoInformacoesConexao _
                         AndAlso Tipo <> uclNotificacao.TipoNotificacao.QualidadeConexao _
                         AndAlso Tipo <> uclNotificacao.TipoNotificacao.NotificacaoTemporaria _
                         AndAlso Not NotificacaoTemporaria, 110)

    End Sub

    Private Sub ExibeNotificacao(ByVal Codigo As Integer, ByVal Tipo As uclNotificacao.TipoNotificacao, ByVal Titulo As String, ByVal Mensagem As String, Optional ByVal Arquivo As String = "", Optional ByVal Imagem As Bitmap = Nothing, Optional ByVal Ordem As Integer = 5, Optional ByVal PermiteFecharNotificacao As Boolean = True, Optional ByVal AlturaNotificacao As Integer = 110)
        uclNoti = New uclNotificacao(Codigo, Tipo, Titulo, Mensagem, Arquivo, Imagem, Ordem, PermiteFecharNotificacao)
        uclNoti.Name = "uclNotificacao_" & Codigo
        uclNoti.Dock = DockStyle.Top
        uclNoti.Height = AlturaNotificacao
        pnlNotificacoes.Controls.Add(uclNoti)

        ' With DockStyle.Top, WinForms docks controls in reverse z-order, so the control sent to
        ' the back takes the topmost slot and the newest notification appears first.
        uclNoti.SendToBack()

        AddHandler uclNoti.BotaoFecharClicado, AddressOf uclNoti_BotaoFecharClicado

        ' Rows are visited from highest Ordem down, so among those sent back the lowest Ordem goes
        ' last and ends on top. Example: Ordem 1 and 3 put 1 above 3, both above the default-5
        ' items. Ordem 7 is brought to the front and moves below them.
        For Each MostraNotificacao As DataRow In dtNotificacoes.Select("Ordem <> 5", "Ordem desc, Data")
            ' A row may have no control, such as a temporary type that was saved but never shown
            ' after a reload, so a failed lookup is skipped.
            Dim ctr() = pnlNotificacoes.Controls.Find("uclNotificacao_" & MostraNotificacao.Item("Codigo"), False)
            If ctr.Length > 0 Then
                Dim uclAuxiliar As uclNotificacao = ctr(0)
                If Convert.ToInt16(MostraNotificacao.Item("Ordem")) < 5 Then
                    uclAuxiliar.SendToBack()
                Else
                    uclAuxiliar.BringToFront()
                End If
            End If
        Next

        ' The logo shows only while no notification is on screen. A notification brought to the
        ' front may sit before it in the list, so it is found by type.
        For Each Logo As PictureBox In pnlNotificacoes.Controls.OfType(Of PictureBox)()
            Logo.Visible = False
        Next

        SelecionaUltimaNotificacao()
    End Sub

    ''' <summary>
    ''' Scrolls the panel to the top, where the newest notification sits, then lets pending layout
    ''' and paint messages run.
    ''' </summary>
    Public Sub SelecionaUltimaNotificacao()
        pnlNotificacoes.VerticalScroll.Value = 0
        Application.DoEvents()
    End Sub

    Private Sub frmNotificacoes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub CarregaNotificacoes()
        ' When run in this mode under a terminal server, only one fixed advisory message is shown,
        ' with code 0, a taller 175 height and no close button, and it is not added to the table.
        ' Saved notifications are not loaded in that case.
        If formPai IsNot Nothing AndAlso formPai.LocalExe = frmNovo.LocalExecutavel.ServidorTS AndAlso formPai.MetodoAcesso = frmNovo.MetodosAcesso.Browser Then
            ExibeNotificacao(0, uclNotificacao.TipoNotificacao.NotificacaoTemporaria, "", "Para acessar recursos avançados como a sincronização de arquivos entre o servidor e sua máquina, recomendamos o uso do aplicativo Integrador DralaLio. Baixe e aproveite a experiência completa." & vbCrLf & vbCrLf & "Entre em contato com o suporte da Exemplo Sistemas para mais informações.", "", My.Resources.sync2, 5, False, 175)
        Else
            If File.Exists(ArquivoNotificacoes) Then
                dtNotificacoes.ReadXml(ArquivoNotificacoes)

                ' Rows missing a numeric Ordem fall back to 5, and the temporary types are left
                ' out even though they were saved.
                For Each MostraNotificacao As DataRow In dtNotificacoes.Select("", "Ordem")
                    Dim TipoNotificacao As uclNotificacao.TipoNotificacao = MostraNotificacao.Item("Tipo")
                    If TipoNotificacao <> uclNotificacao.TipoNotificacao.ConectandoMensageiro AndAlso TipoNotificacao <> uclNotificacao.TipoNotificacao.ObtendoInformacoesConexao AndAlso TipoNotificacao <> uclNotificacao.TipoNotificacao.QualidadeConexao AndAlso TipoNotificacao <> uclNotificacao.TipoNotificacao.NotificacaoTemporaria Then ExibeNotificacao(MostraNotificacao.Item("Codigo"), MostraNotificacao.Item("Tipo"), MostraNotificacao.Item("Titulo"), MostraNotificacao.Item("Mensagem"), MostraNotificacao.Item("Arquivo"), Nothing, If(IsNumeric(MostraNotificacao.Item("Ordem")), MostraNotificacao.Item("Ordem"), 5), True, 110)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the first control with a matching code is removed; leaving the loop right away also
    ''' stops it from going on over a collection it has just changed.
    ''' </summary>
    Public Sub ExcluiNotificacao(ByVal Codigo As Integer, ByVal ExcluiDoBancoDados As Boolean)
        For Each ctr As Control In pnlNotificacoes.Controls
            If TypeOf ctr Is uclNotificacao Then
                If DirectCast(ctr, uclNotificacao).Codigo = Codigo Then
                    ExcluiNotificacao(DirectCast(ctr, uclNotificacao), ExcluiDoBancoDados)
                    Exit For
                End If
            End If
        Next
    End Sub

    Public Sub ExcluiNotificacao(ByVal uclNoti As uclNotificacao, ByVal ExcluiDoBancoDados As Boolean)
        If ExcluiDoBancoDados Then
            ' All rows with this code are deleted before the file is rewritten, so a closed
            ' notification does not come back on the next load.
            For Each DadoExcluir As DataRow In dtNotificacoes.Select("Codigo = " & uclNoti.Codigo)
                DadoExcluir.Delete()
            Next
            dtNotificacoes.WriteXml(ArquivoNotificacoes)
        End If
        pnlNotificacoes.Controls.Remove(uclNoti)
        uclNoti.Dispose()

        ' The logo is shown again only when it is the panel's sole remaining control.
        If pnlNotificacoes.Controls.Count >= 1 AndAlso TypeOf pnlNotificacoes.Controls.Item(0) Is PictureBox Then
            pnlNotificacoes.Controls.Item(0).Visible = (pnlNotificacoes.Controls.Count = 1)
        End If
    End Sub

    ''' <summary>
    ''' Removes the first temporary notification it finds, and stops there because removal changes
    ''' the collection being looped over.
    ''' </summary>
    Public Sub ExcluiNotificacoesTemporarias()
        For Each ctr As Control In pnlNotificacoes.Controls
            If TypeOf ctr Is uclNotificacao Then
                With DirectCast(ctr, uclNotificacao)
                    If .Tipo = uclNotificacao.TipoNotificacao.ObtendoInformacoesConexao OrElse .Tipo = uclNotificacao.TipoNotificacao.ConectandoMensageiro OrElse .Tipo = uclNotificacao.TipoNotificacao.QualidadeConexao OrElse .Tipo = uclNotificacao.TipoNotificacao.NotificacaoTemporaria Then
                        ExcluiNotificacao(DirectCast(ctr, uclNotificacao), False)
                        Exit For
                    End If
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' A user closing a notification removes it for good, both from the panel and from the saved
    ''' file.
    ''' </summary>
    Private Sub uclNoti_BotaoFecharClicado(ByVal sender As uclNotificacao)
        ExcluiNotificacao(sender, True)
    End Sub
End Class
