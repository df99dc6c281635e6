Imports System.Threading
Imports System.Windows.Forms

' Os testes dividem a tela, o banco e os stand-ins: um de cada vez
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Uma só thread de interface (STA, com laço de mensagens) para todos os testes com formulários,
' como a thread principal do programa: o Windows Forms do Mono não tolera várias.
Friend Module TelaDeTeste

    Private Marshal As Control
    Private Pronta As New ManualResetEvent(False)

    Private _JanelaPrincipal As frmNovo

    ' A janela principal, criada uma vez como o My.Application a cria: uma segunda instância no
    ' mesmo processo encontraria o mutex da primeira e encerraria o processo.
    Friend Function JanelaPrincipal() As frmNovo
        Executa(Sub()
                    If _JanelaPrincipal Is Nothing Then _JanelaPrincipal = New frmNovo()
                End Sub)
        Return _JanelaPrincipal
    End Function

    Friend Mensagens As New List(Of String)

    ' Os textos de erro que o log da janela principal registra durante a ação
    Friend Function ErrosNoLog(acao As Action) As List(Of String)
        Dim erros As New List(Of String)
        Dim registra As clsLog.NovoItemLogEventHandler = Sub(i) If i.Tipo = clsLog.TiposLog.Erro Then erros.Add(i.Texto)
        AddHandler JanelaPrincipal().Log.NovoItemLog, registra
        Try
            acao()
        Finally
            RemoveHandler JanelaPrincipal().Log.NovoItemLog, registra
        End Try
        Return erros
    End Function

    Private Sub FechaCaixasDeMensagem(sender As Object, e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType.Name.Contains("MessageBox")).ToList
            ' O texto fica num campo da janela de mensagem do Mono
            Mensagens.Add(String.Join(" ", f.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(c) c.FieldType Is GetType(String)).Select(Function(c) CStr(c.GetValue(f)))).Trim)
            f.Close()
        Next
    End Sub

    Friend Sub Executa(acao As Action)
        SyncLock Pronta
            If Marshal Is Nothing Then
                Dim t As New Thread(Sub()
                                        ' Sem o contexto de sincronização do Windows Forms: sob o Mono,
                                        ' uma chamada síncrona a serviço web feita numa thread com esse
                                        ' contexto às vezes só volta no tempo limite (60 s)
                                        WindowsFormsSynchronizationContext.AutoInstall = False
                                        Marshal = New Control()
                                        Marshal.CreateControl()
                                        ' Um teste nunca espera por uma caixa de mensagem: ela é
                                        ' fechada e o texto fica em Mensagens
                                        Dim vigia As New System.Windows.Forms.Timer With {.Interval = 300}
                                        AddHandler vigia.Tick, AddressOf FechaCaixasDeMensagem
                                        vigia.Start()
                                        Pronta.Set()
                                        Application.Run()
                                    End Sub) With {.IsBackground = True}
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                Pronta.WaitOne()
            End If
        End SyncLock
        Dim erro As Exception = Nothing
        Marshal.Invoke(Sub()
                           Try
                               acao()
                           Catch ex As Exception
                               erro = ex
                           End Try
                       End Sub)
        If erro IsNot Nothing Then Throw New Exception(erro.Message, erro)
    End Sub

End Module
