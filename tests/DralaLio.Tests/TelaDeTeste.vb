Imports System.Threading
Imports System.Windows.Forms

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

    Friend Sub Executa(acao As Action)
        SyncLock Pronta
            If Marshal Is Nothing Then
                Dim t As New Thread(Sub()
                                        Marshal = New Control()
                                        Marshal.CreateControl()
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
