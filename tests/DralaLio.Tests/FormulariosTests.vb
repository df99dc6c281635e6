Imports System.Windows.Forms

' Formulários sob Mono e Xvfb: as notificações do painel, gravadas e recarregadas.
Public Class FormulariosTests

    <Fact>
    Public Sub NotificacoesGravadasRecarregadasEExcluidas()
        TelaDeTeste.Executa(AddressOf Notificacoes)
    End Sub

    Private Sub Notificacoes()
        Dim arquivo = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "notificacoes.xml")
        File.Delete(arquivo)
        Using painel As New frmNotificacoes()
            painel.AdicionaNotificacao(uclNotificacao.TipoNotificacao.Mensagem, "Mensageiro", "Boleto disponível")
            painel.AdicionaNotificacao(uclNotificacao.TipoNotificacao.ArquivoRecebido, "Arquivo recebido: a.pdf", "", "/tmp/a.pdf")
            painel.AdicionaNotificacao(uclNotificacao.TipoNotificacao.ConectandoMensageiro, "Estabelecendo conexão...", "")
        End Using

        ' Na próxima abertura voltam as duas permanentes, não a temporária
        Using painel As New frmNotificacoes()
            Dim cards = painel.pnlNotificacoes.Controls.OfType(Of uclNotificacao).ToList
            Assert.Equal(2, cards.Count)
            Assert.DoesNotContain(cards, Function(c) c.Tipo = uclNotificacao.TipoNotificacao.ConectandoMensageiro)
            ' O fechar exclui de vez (e libera o cartão)
            Dim fechado = cards.First(Function(c) c.Tipo = uclNotificacao.TipoNotificacao.Mensagem)
            painel.ExcluiNotificacao(fechado, True)
            Assert.True(fechado.IsDisposed)
        End Using
        Using painel As New frmNotificacoes()
            Dim cards = painel.pnlNotificacoes.Controls.OfType(Of uclNotificacao).ToList
            Assert.Equal({"Arquivo recebido: a.pdf"}, cards.Select(Function(c) c.Titulo))
        End Using

        ' Com o logo da janela principal: uma notificação de ordem acima de 5 também o esconde
        File.Delete(arquivo)
        Using painel As New frmNotificacoes(TelaDeTeste.JanelaPrincipal())
            painel.Show()
            Dim logo = painel.pnlNotificacoes.Controls.OfType(Of PictureBox).Single
            Assert.True(logo.Visible)
            painel.AdicionaNotificacao(uclNotificacao.TipoNotificacao.Mensagem, "Depois", "", "", Nothing, 6)
            Assert.False(logo.Visible)
        End Using
    End Sub

End Class
