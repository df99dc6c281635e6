''' <summary>
''' Watches on a background thread for a GE program window and reports what happens to it through
''' events. The window can belong to a local process named GE or, when the machine is a client, to
''' an MSTSC process whose root windows carry the expected titles. IniciaMonitoramentoGE starts
''' MonitoraApp, which polls ProcessoGE.PegaProcessoGe once a second until a match appears or the
''' timeout runs out, then checks every half second until the process exits. The match is kept in
''' _ProcessoGE, which the monitor thread writes and EmExecucao and Foca read.
''' TentativaLocalizacaoGe tells those readers whether a search has run yet, and both throw unless
''' monitoring was started first.
''' </summary>
Public Class clsGE
    ''' <summary>
    ''' Milliseconds slept between search attempts while waiting for the program to appear.
    ''' </summary>
    Private Const IntervaloParaLocalizarGe As Integer = 1000
    ''' <summary>
    ''' Milliseconds slept between exit checks, and between EmExecucao's waits for a first search.
    ''' </summary>
    Private Const IntervaloParaVerificarFinalizacaoGe As Integer = 500

    ''' <summary>
    ''' Written by the monitor thread on each search attempt. It is Nothing while no match is found
    ''' and still holds the exited process after GeFinalizado.
    ''' </summary>
    Public _ProcessoGE As ProcessoGE = Nothing
    Private ServidorTS As Boolean = False
    ''' <summary>
    ''' Counts search attempts since IniciaMonitoramentoGE. Zero means MonitoraApp has not searched
    ''' yet: EmExecucao waits on that, and AguardandoGe fires only on attempt one.
    ''' </summary>
    Private TentativaLocalizacaoGe As Long = 0
    Private MonitoramentoAtivo As Boolean = False
    Private ThreadMonitoraApp As System.Threading.Thread = Nothing

    ''' <summary>
    ''' Wraps a matched process with the handle of the program window and, for remote access, the
    ''' handle of the session window.
    ''' </summary>
    Public Class ProcessoGE
        Public Structure hwndConjunto
            Public hwndGe As IntPtr
            Public hwndTs As IntPtr
        End Structure

        Private Enum SearchMode As Integer
            ExactMatch = 1
            Contains = 2
            SubstringLeft = 3
            SubstringRight = 4
        End Enum

        Private _Processo As Process = Nothing
        Private _hwnd As IntPtr = IntPtr.Zero
        Private _hwndTS As IntPtr = IntPtr.Zero
        Public ReadOnly Property Processo As Process
            Get
                Return _Processo
            End Get
        End Property
        Public ReadOnly Property hwnd As IntPtr
            Get
                Return _hwnd
            End Get
        End Property
        Public ReadOnly Property hwndTS As IntPtr
            Get
                Return _hwndTS
            End Get
        End Property
        Public Sub New(p As Process)
            _Processo = p
        End Sub
        Public Sub New(p As Process, h As IntPtr)
            _Processo = p
            _hwnd = h
        End Sub

        ''' <summary>
        ''' Scans all processes and returns the first match. With AcessoRemoto, that is an MSTSC
        ''' process with either title match; otherwise it is a GE process with a non-empty main
        ''' window title, whose hwnd may still be zero. A process that throws while being read is
        ''' logged and skipped. If nothing matches and FocaProgramaSeNaoAchar is set, it focuses by
        ''' title and rescans exactly once, since the retry passes False.
        ''' </summary>
        Public Shared Function PegaProcessoGe(FocaProgramaSeNaoAchar As Boolean, AcessoRemoto As Boolean) As ProcessoGE
            Dim Hwnds As New ProcessoGE.hwndConjunto
            For Each p As Process In Process.GetProcesses
                Try
                    If p.ProcessName.ToUpper = "MSTSC" AndAlso AcessoRemoto Then
                        Hwnds = PegaHwnd(p)
                        If Hwnds.hwndTs <> IntPtr.Zero OrElse Hwnds.hwndGe <> IntPtr.Zero Then
                            Dim ProcessoEncontrado As New ProcessoGE(p, Hwnds.hwndGe)
                            ProcessoEncontrado._hwndTS = Hwnds.hwndTs
                            Return ProcessoEncontrado
                        End If
                    ElseIf p.ProcessName.ToUpper = "GE" AndAlso Not AcessoRemoto Then
                        If p.MainWindowTitle.Trim.Length > 0 Then
                            Hwnds = PegaHwnd(p)
                            Return New ProcessoGE(p, Hwnds.hwndGe)
                        End If
                    End If
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            Next
            If FocaProgramaSeNaoAchar Then
                Foca(IntPtr.Zero)
                Return PegaProcessoGe(False, AcessoRemoto)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Returns True when it kills a running process and False when the process had already
        ''' exited. Any failure is rethrown as a new Exception carrying the original message and the
        ''' original's inner exception.
        ''' </summary>
        Public Function MataProcessoGe() As Boolean
            Try
                If Not Me.Processo.HasExited Then
                    Processo.Kill()
                    Return True
                End If
            Catch ex As Exception
                Throw New Exception(ex.Message, ex.InnerException)
            End Try
            Return False
        End Function

        ''' <summary>
        ''' The monitor loop calls this while hwnd is zero. Once the process has exited, hwnd is
        ''' left unchanged.
        ''' </summary>
        Public Sub PegaHwndGe()
            If Processo IsNot Nothing AndAlso Not Processo.HasExited Then
                _hwnd = PegaHwnd(Processo).hwndGe
            End If
        End Sub

        Public Shared Function PegaHwnd(p As Process) As hwndConjunto
            Dim pto As hwndConjunto

            pto = Nothing
            ' Each root window overwrites the earlier match, so without both handles the last
            ' matching window wins. Titles are lowercased and "(remoto)" is removed, so "DralaLio
            ' (Remoto)" becomes "dralalio".
            For Each ponteiro As IntPtr In clsProgramas.GetRootWindowsOfProcess(p.Id)
                Dim txt As String = clsProgramas.PegaTituloJanela(ponteiro).ToLower.Replace("(remoto)", "").Trim
                If txt.Trim.Length > 0 Then
                    Debug.WriteLine(txt)

                    If SearchMatch("G.Works Enterprise", txt, SearchMode.SubstringLeft) Then
                        pto.hwndGe = ponteiro
                    End If
                    If SearchMatch("dralalio", txt, SearchMode.ExactMatch) Then
                        pto.hwndTs = ponteiro
                    End If

                    ' Stops early only when both handles are known.
                    If pto.hwndGe <> IntPtr.Zero AndAlso pto.hwndTs <> IntPtr.Zero Then
                        Exit For
                    End If
                End If
            Next

            If pto.hwndGe <> IntPtr.Zero OrElse pto.hwndTs <> IntPtr.Zero Then
                Return pto
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Both sides are lowercased before comparing. SubstringLeft and SubstringRight need Texto
        ''' strictly longer than Procurado: with Procurado "abc", "abcd" matches SubstringLeft but
        ''' "abc" itself does not.
        ''' </summary>
        Private Shared Function SearchMatch(Procurado As String, Texto As String, Modo As SearchMode) As Boolean
            If Modo = SearchMode.ExactMatch AndAlso Texto.ToLower = Procurado.ToLower Then
                Return True
            ElseIf Modo = SearchMode.Contains AndAlso Texto.ToLower.Contains(Procurado.ToLower) Then
                Return True
            ElseIf Modo = SearchMode.SubstringLeft AndAlso Texto.Length > Procurado.Length AndAlso Texto.ToLower.Substring(0, Procurado.Length) = Procurado.ToLower Then
                Return True
            Else
                Return Modo = SearchMode.SubstringRight AndAlso Texto.Length > Procurado.Length AndAlso Texto.ToLower.Substring(Texto.Length - Procurado.Length) = Procurado.ToLower
            End If
        End Function

        ''' <summary>
        ''' The session window is focused before the program window, so the program window is the
        ''' last one focused.
        ''' </summary>
        Public Sub Foca()
            If Not Processo.HasExited Then
                If hwndTS <> IntPtr.Zero Then Foca(hwndTS)
                Foca(hwnd)
            End If
        End Sub

        ''' <summary>
        ''' A zero handle means no window is known, so it falls back to three attempts by window
        ''' title, one after another.
        ''' </summary>
        Private Shared Sub Foca(hwnd As IntPtr)
            If hwnd <> IntPtr.Zero Then
                clsProgramas.FocaJanela(hwnd)
            Else
                clsProgramas.FocaPrograma("GE 0", clsProgramas.MetodoFoco.AppActivate)
                clsProgramas.FocaPrograma("GE 3.0", clsProgramas.MetodoFoco.AppActivate)
                clsProgramas.FocaPrograma("G.Works", clsProgramas.MetodoFoco.GetFirstWindowHandle)
            End If
        End Sub

    End Class

    Public Event AguardandoGe(TimeoutTotal As Integer)
    Public Event GeAberto(p As ProcessoGE)
    Public Event GeFinalizado(p As ProcessoGE)
    Public Event GeNaoLocalizado(ListaProgramas As List(Of String), Timeout As Integer)
    Public Event hwndObtido(p As ProcessoGE)

    ''' <summary>
    ''' Zero or negative makes MonitoraApp search without a time limit.
    ''' </summary>
    Public Property _TimeoutParaLocalizarGe As Integer = 10  'Em segundos...
    ''' <summary>
    ''' When True, MonitoraApp starts a new search after the program exits or a search times out,
    ''' for as long as MonitoramentoAtivo stays set.
    ''' </summary>
    Public Property MonitoramentoContinuo As Boolean = False


    Public ReadOnly Property EmExecucao As Boolean
        Get
            If MonitoramentoAtivo Then
                Dim InicioLoop As DateTime = Now()
                ' Right after IniciaMonitoramentoGE no search may have run yet. So this waits in
                ' half-second steps, about two seconds at most, for the first attempt before
                ' answering.
                While TentativaLocalizacaoGe = 0 AndAlso Math.Abs(DateDiff(DateInterval.Second, Now, InicioLoop)) <= 2
                    System.Threading.Thread.Sleep(IntervaloParaVerificarFinalizacaoGe)
                End While
                ' A process with no main window handle yet counts as not running. The field is read
                ' once: the monitor thread may clear it at any moment.
                Dim ProcessoAtual As ProcessoGE = _ProcessoGE
                Return ProcessoAtual IsNot Nothing _
                AndAlso ProcessoAtual.Processo IsNot Nothing AndAlso Not ProcessoAtual.Processo.HasExited AndAlso ProcessoAtual.hwnd <> IntPtr.Zero
            Else
                ' Callers must start monitoring first.
                Throw New Exception("Monitoramento não está ativo.")
            End If
        End Get
    End Property

    Public ReadOnly Property MonitoramentoGeAtivo
        Get
            Return ThreadMonitoraApp IsNot Nothing AndAlso ThreadMonitoraApp.IsAlive()
        End Get
    End Property

    ''' <summary>
    ''' A client machine searches remotely via MSTSC with a 90-second timeout; otherwise the search
    ''' is local with 20 seconds.
    ''' </summary>
    Public Sub New(MaquinaLocalCliente As Boolean)
        ServidorTS = Not MaquinaLocalCliente
        _TimeoutParaLocalizarGe = If(MaquinaLocalCliente, 90, 20)
    End Sub
    Public Sub New(MaquinaLocalCliente As Boolean, TimeoutParaLocalizarGe As Integer)
        ServidorTS = Not MaquinaLocalCliente
        _TimeoutParaLocalizarGe = TimeoutParaLocalizarGe
    End Sub

    Public Sub IniciaMonitoramentoGE()
        Try
            ' Calling this again while active does nothing, so a second monitor thread is never
            ' started.
            If Not MonitoramentoAtivo Then
                MonitoramentoAtivo = True
                TentativaLocalizacaoGe = 0
                ThreadMonitoraApp = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf MonitoraApp))
                ThreadMonitoraApp.Name = "MonitoraApp"
                ThreadMonitoraApp.Start()
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    Public Sub EncerraMonitoramentoGE()
        Try
            ' Cleared before stopping the thread so that MonitoraApp's outer loop does not repeat.
            MonitoramentoAtivo = False
            If ThreadMonitoraApp IsNot Nothing AndAlso ThreadMonitoraApp.IsAlive Then
                ThreadMonitoraApp.Abort()
            End If
        Catch ex As Exception
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Sub

    ''' <summary>
    ''' Stopping first clears MonitoramentoAtivo, which IniciaMonitoramentoGE needs before it resets
    ''' the attempt counter and starts a new thread.
    ''' </summary>
    Public Sub ReiniciaMonitoramentoGE()
        EncerraMonitoramentoGE()
        IniciaMonitoramentoGE()
    End Sub

    Private Sub MonitoraApp()
        Do
            Dim InicioDoLoop As DateTime = Now
            Dim TimeoutRestante As Integer

            Do
                ' Remaining seconds are computed before each attempt. With a 20-second timeout and
                ' 7 seconds elapsed it is 13; a non-positive timeout gives -1, which the loop
                ' condition treats as unlimited.
                TimeoutRestante = CInt(If(_TimeoutParaLocalizarGe > 0, _TimeoutParaLocalizarGe - Math.Abs(DateDiff(DateInterval.Second, Now, InicioDoLoop)), -1))
                _ProcessoGE = ProcessoGE.PegaProcessoGe(False, Not ServidorTS)
                TentativaLocalizacaoGe += 1
                ' Raised only on the very first attempt after IniciaMonitoramentoGE, and only if
                ' that attempt found nothing.
                If TentativaLocalizacaoGe = 1 AndAlso _ProcessoGE Is Nothing Then RaiseEvent AguardandoGe(Me._TimeoutParaLocalizarGe)
                System.Threading.Thread.Sleep(IntervaloParaLocalizarGe)
            Loop While _ProcessoGE Is Nothing AndAlso (TimeoutRestante > 0 OrElse _TimeoutParaLocalizarGe <= 0)
            If _ProcessoGE IsNot Nothing Then
                RaiseEvent GeAberto(_ProcessoGE)
                ' Restarts the clock so the back-off below measures time since the program was
                ' found.
                InicioDoLoop = Now
                Dim InstanteVerificacaoLocalizacaoHwnd As DateTime = Now()
                Do While (_ProcessoGE IsNot Nothing AndAlso Not _ProcessoGE.Processo.HasExited)
                    If _ProcessoGE.hwnd = IntPtr.Zero AndAlso Now > InstanteVerificacaoLocalizacaoHwnd Then
                        _ProcessoGE.PegaHwndGe()
                        If _ProcessoGE.hwnd <> IntPtr.Zero Then
                            RaiseEvent hwndObtido(_ProcessoGE)
                        Else
                            ' The retry delay grows with the minutes since the program was found.
                            ' At zero minutes it waits 3 seconds, up to 3 minutes 6 seconds, up to
                            ' 10 minutes 15 seconds, and beyond that 60 seconds.
                            Select Case CInt(Math.Abs(DateDiff(DateInterval.Minute, Now, InicioDoLoop)))
                                Case Is <= 0 : InstanteVerificacaoLocalizacaoHwnd = Now.AddSeconds(3)
                                Case Is <= 3 : InstanteVerificacaoLocalizacaoHwnd = Now.AddSeconds(6)
                                Case Is <= 10 : InstanteVerificacaoLocalizacaoHwnd = Now.AddSeconds(15)
                                Case Else : InstanteVerificacaoLocalizacaoHwnd = Now.AddSeconds(60)
                            End Select
                        End If
                    End If
                    System.Threading.Thread.Sleep(IntervaloParaVerificarFinalizacaoGe)
                Loop
                ' Raised once the process has exited; in continuous mode the outer loop then
                ' starts a fresh search.
                RaiseEvent GeFinalizado(_ProcessoGE)
            Else
                Dim ListaProgramas As List(Of String) = clsProgramas.PegaProgramasEmExecucao()
                ' The reported value is the number of seconds spent searching in this cycle.
                RaiseEvent GeNaoLocalizado(ListaProgramas, CInt(Math.Abs(DateDiff(DateInterval.Second, Now, InicioDoLoop))))
            End If
        Loop While MonitoramentoAtivo AndAlso MonitoramentoContinuo
    End Sub

    'Chama um procedimento para focar o GE (quando ele está em execução)
    Public Sub Foca()
        ' May block for about two seconds, and throws if monitoring was never started.
        If EmExecucao Then
            ' Lido uma vez: a thread de monitoramento pode limpá-lo a qualquer momento
            Dim ProcessoAtual As ProcessoGE = _ProcessoGE
            If ProcessoAtual IsNot Nothing Then ProcessoAtual.Foca()
        End If
    End Sub

End Class
