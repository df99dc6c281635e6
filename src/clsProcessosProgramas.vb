Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Informações sobre processos: o deste programa e os de outras janelas.
''' </summary>
Public Class clsProcessosProgramas

    <DllImport("user32.dll")> _
    Private Shared Function GetForegroundWindow() As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    Private Const SW_RESTORE As Int32 = 9

    ''' <summary>
    ''' True na thread da interface, a principal do programa (STA); as de trabalho são MTA.
    ''' </summary>
    Public Shared Function isMainThread() As Boolean
        Return Thread.CurrentThread.GetApartmentState() = ApartmentState.STA
    End Function

    ''' <summary>
    ''' True quando o programa foi iniciado com o parâmetro informado (ex.: "/RemoteApp").
    ''' </summary>
    Public Shared Function isRemoteApp(ByVal argumento As String) As Boolean
        Return argumento.Length > 0 AndAlso Environment.GetCommandLineArgs().Skip(1).Any(Function(a) a.Equals(argumento, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' True quando o processo foi iniciado como RemoteApp, isto é, pelo rdpinit da sessão.
    ''' </summary>
    Public Shared Function isRemoteApp(ByVal process As Process) As Boolean
        Try
            Return Process.GetProcessById(GetParentProcessId(process)).ProcessName.ToLower = "rdpinit"
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function GetParentProcessId(ByVal process As Process) As Integer
        Using Consulta As New System.Management.ManagementObjectSearcher("select ParentProcessId from Win32_Process where ProcessId = " & process.Id)
            For Each Item As System.Management.ManagementObject In Consulta.Get()
                Return CInt(Item("ParentProcessId"))
            Next
        End Using
        Return 0
    End Function

    ''' <summary>
    ''' Nome do processo dono da janela em primeiro plano.
    ''' </summary>
    Public Shared Function PegaNomeProcessoAtivo() As String
        Dim Processo As UInteger
        GetWindowThreadProcessId(GetForegroundWindow(), Processo)
        Try
            Return Process.GetProcessById(CInt(Processo)).ProcessName
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Restaura a janela se estiver minimizada e a traz para a frente.
    ''' </summary>
    Public Shared Sub FocaJanela(ByVal hWnd As IntPtr)
        If getStatusJanela(hWnd) = StatusJanela.Minimizada Then ShowWindowAsync(hWnd, SW_RESTORE)
        SetForegroundWindow(hWnd)
    End Sub

    ''' <summary>
    ''' Cria um atalho do Windows (.lnk) pelo WScript.Shell.
    ''' </summary>
    Public Shared Sub CreateShortCut(ByVal atalho As String, ByVal destino As String, ByVal argumentos As String)
        Dim Shell As Object = CreateObject("WScript.Shell")
        Dim Link As Object = Shell.CreateShortcut(atalho)
        Link.TargetPath = destino
        Link.Arguments = argumentos
        Link.WorkingDirectory = IO.Path.GetDirectoryName(destino)
        Link.Save()
    End Sub

End Class
