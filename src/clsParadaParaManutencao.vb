' Polls a SOAP web service on a background thread for the client's scheduled maintenance stop and
' turns changes into events. The worker loop fetches the record and falls back to a second service
' when the first call fails. It caches the record in SistemaServer and assigns its date to
' DataParada, whose setter compares that date with the current time to raise the scheduled,
' started or ended events. The constructor sets CodigoCliente and then starts the thread. Events
' are raised on the worker thread, so handlers run there.
Imports System.Threading

Public Class clsParadaParaManutencao
    ''' <summary>
    ''' Pause between successful polls, in milliseconds, passed to Thread.Sleep.
    ''' </summary>
    Private Const IntervaloParaVerificarParadaParaManutencao As Long = 10000 '10 SEGUNDOS

    Private ThreadMonitoraParadaParaManutencao As Thread = Nothing

    Private SistemaServer As webservice.clsSistemaCliente = Nothing

    Public Event ParadaParaManutencaoAgendada(DataParada As Date) 'Espera confirmação da parada(arquivos, processando, etc...)
    Public Event ParadaParaManutencaoIniciada(DataParada As Date) 'A parada ja pode ser feita, pois nao tem nada compromentido
    Public Event ParadaParaManutencaoEncerrada()
    Public Event ParadaParaManutencaoError(ex As Exception)

    Private lockObj As New Object()
    Private _CodigoCliente As Long = 0
    Public Property CodigoCliente() As Long
        Get
            Return _CodigoCliente
        End Get
        Set(value As Long)
            _CodigoCliente = value
            ' The restart happens only if a monitor thread is alive. During construction none
            ' exists yet, so the constructor's own start call is what launches it.
            ReiniciaMonitoramentoParadaParaManutencao()
        End Set
    End Property
    Private _DataParada As Date = Nothing
    Private _ParadoParaManutencao As Boolean = False 'para disparar o evento
    Public ExibeErroMonitoramento As Boolean = False
    Property ParadoParaManutencao() As Boolean
        Get
            ' Both getters wait in half-second steps, for up to about ten seconds, until the first
            ' server record arrives. Early readers on other threads therefore see a polled value
            ' rather than the default, and once SistemaServer is set they return at once.
            Dim DataInicio As Date = Now
            Dim IntervaloDeEspera As Integer = 10
            While SistemaServer Is Nothing AndAlso Math.Abs(DateDiff(DateInterval.Second, Now, DataInicio)) <= IntervaloDeEspera
                Thread.Sleep(500)
            End While
            Return _ParadoParaManutencao
        End Get
        Set(value As Boolean)
            _ParadoParaManutencao = value
        End Set
    End Property
    Property DataParada() As Date
        Get
            Dim DataInicio As Date = Now
            Dim IntervaloDeEspera As Integer = 10
            While SistemaServer Is Nothing AndAlso Math.Abs(DateDiff(DateInterval.Second, Now, DataInicio)) <= IntervaloDeEspera
                Thread.Sleep(500)
            End While
            Return _DataParada
        End Get
        Set(value As Date)
            _DataParada = value
            ' A future date means a stop is scheduled, and it also ends any stop in progress. A
            ' past date in a real year means the stop is under way, and the default date means no
            ' stop. Transition events fire only when the flag changes, but the scheduled event
            ' fires on every poll that returns a future date.
            If value > Now Then 'Data de parada futura(ainda sistema funcionado)
                ' Inside the poller this getter does not wait, because SistemaServer is assigned
                ' before DataParada is set.
                If ParadoParaManutencao Then  'Se estiver parado para manutencao, sinaliza que voltou a funcionar
                    ParadoParaManutencao = False
                    RaiseEvent ParadaParaManutencaoEncerrada()
                End If
                RaiseEvent ParadaParaManutencaoAgendada(value) 'Avisa que foi agendada uma parada para manutencao
            ElseIf value.Year > 2000 Then 'Data de parada antiga(sistema parado para manutencao)
                If Not ParadoParaManutencao Then 'Se o sistema não estava parado, sinaliza que foi parado
                    ParadoParaManutencao = True
                    RaiseEvent ParadaParaManutencaoIniciada(value)
                End If
            Else 'Data vazia(sistema funcionado normalmente)
                If ParadoParaManutencao Then  'Se estiver parado para manutencao, sinaliza que voltou a funcionar
                    ParadoParaManutencao = False
                    RaiseEvent ParadaParaManutencaoEncerrada()
                End If
            End If
        End Set
    End Property

    Sub New(_CodigoCliente As Long)
        Me.CodigoCliente = _CodigoCliente
        IniciaMonitoramentoParadaParaManutencao()
    End Sub

    Public Sub IniciaMonitoramentoParadaParaManutencao()
        ' A missing code is only reported through the event. The thread still starts, and its
        ' calls use the non-positive code.
        If CodigoCliente <= 0 Then RaiseEvent ParadaParaManutencaoError(New Exception("Código do cliente não informado."))
        If ThreadMonitoraParadaParaManutencao Is Nothing OrElse Not ThreadMonitoraParadaParaManutencao.IsAlive Then
            ' Re-enabled so that unexpected failures of the new thread reach the error event.
            ExibeErroMonitoramento = True
            ThreadMonitoraParadaParaManutencao = New Thread(AddressOf MonitoraParadaParaManutencao)
            ThreadMonitoraParadaParaManutencao.Name = "MonitoraParadaParaManutencao"
            ThreadMonitoraParadaParaManutencao.Start()
        End If
    End Sub
    Public Sub EncerraMonitoramentoParadaParaManutencao()
        Try
            If Not ThreadMonitoraParadaParaManutencao Is Nothing AndAlso ThreadMonitoraParadaParaManutencao.IsAlive Then
                ' Cleared before Abort so that the abort exception reaching the worker's outer
                ' Catch is not reported as an error.
                ExibeErroMonitoramento = False
                ThreadMonitoraParadaParaManutencao.Abort()
            End If
        Catch ex As Exception
            RaiseEvent ParadaParaManutencaoError(ex)
        End Try
    End Sub
    Private Sub ReiniciaMonitoramentoParadaParaManutencao(Optional IniciaSeEstiverParado As Boolean = False)
        ' With the default argument, nothing happens when no monitor thread is running.
        If MonitoramentoParadaParaManutencaoAtivo OrElse IniciaSeEstiverParado Then
            EncerraMonitoramentoParadaParaManutencao()
            ' Espera a thread abortada terminar: viva, ela impediria que a nova fosse iniciada
            If ThreadMonitoraParadaParaManutencao IsNot Nothing Then ThreadMonitoraParadaParaManutencao.Join()
            IniciaMonitoramentoParadaParaManutencao()
        End If
    End Sub

    Private Sub MonitoraParadaParaManutencao()
        If CodigoCliente <= 0 Then RaiseEvent ParadaParaManutencaoError(New Exception("Código do cliente não informado."))
        Try
            Dim WebService1 As New webservice.dralalio1SoapClient
            Dim cont As Integer = 0
            While True
                Try
                    cont += 1
                    Dim Sistema As webservice.clsSistemaCliente = Nothing
                    Try
                        Sistema = WebService1.SistemaCliente(CInt(CodigoCliente))
                    Catch ex As Exception
                        ' Any failure of the first service sends the same query to a second one.
                        ' Its four fields are copied into the first service's type, so the rest of
                        ' the loop handles a single type.
                        Dim WebService2 As New webservice2.dralalio1SoapClient
                        Try
                            Dim Sistema2 As webservice2.clsSistemaCliente = WebService2.SistemaCliente(CInt(CodigoCliente))
                            Sistema = New webservice.clsSistemaCliente
                            Sistema.CodigoCliente = Sistema2.CodigoCliente
                            Sistema.DataParada = Sistema2.DataParada
                            Sistema.SistemaEmExecucao = Sistema2.SistemaEmExecucao
                            Sistema.teste2 = Sistema2.teste2
                        Finally
                            ' A faulted channel cannot be closed cleanly, so it is aborted
                            ' instead.
                            If WebService2.State = ServiceModel.CommunicationState.Faulted Then WebService2.Abort() Else WebService2.Close()
                        End Try
                    End Try
                    ' The first record is kept as it came, and later polls only refresh its date.
                    ' Assigning it also releases the getters waiting on SistemaServer.
                    If SistemaServer Is Nothing Then
                        SistemaServer = Sistema
                    Else
                        SistemaServer.DataParada = Sistema.DataParada
                    End If
                    DataParada = Sistema.DataParada
                    ' Resetting the counter after a success restarts the backoff sequence.
                    cont = 0
                    Thread.Sleep(IntervaloParaVerificarParadaParaManutencao)
                Catch ex As Exception
                    ' The counter rises by one per failed pass. The first four failures wait 1, 2,
                    ' 3 and 4 seconds, the fifth through twentieth retry with no pause, and each
                    ' failure after the twentieth raises the error event.
                    If cont < 5 Then
                        Thread.Sleep(1000 * cont)
                    ElseIf cont > 20 Then
                        RaiseEvent ParadaParaManutencaoError(ex)
                    End If
                End Try
            End While
        Catch ex As Exception
            ' Reached when the thread is aborted or the first client cannot be created. Either way
            ' the loop ends and the thread exits.
            If ExibeErroMonitoramento Then RaiseEvent ParadaParaManutencaoError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' No type is declared, so this returns Object. It holds True while the worker thread exists
    ''' and is alive.
    ''' </summary>
    Public ReadOnly Property MonitoramentoParadaParaManutencaoAtivo()
        Get
            Return Not ThreadMonitoraParadaParaManutencao Is Nothing AndAlso ThreadMonitoraParadaParaManutencao.IsAlive
        End Get
    End Property

End Class
