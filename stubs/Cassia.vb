' Stand-in para a biblioteca Cassia (sessões do Terminal Services), que não é servida aqui:
' só o que SessionInfo usa. Os dados vêm do ambiente da sessão (CLIENTNAME, CLIENTIP, SESSIONID).
Namespace Global.Cassia

    Public Interface ITerminalServicesSession
        ReadOnly Property ClientName As String
        ReadOnly Property ClientIPAddress As System.Net.IPAddress
        ReadOnly Property SessionId As Integer
    End Interface

    Public Class TerminalServicesManager

        Public ReadOnly Property CurrentSession As ITerminalServicesSession
            Get
                ' Values come from the CLIENTNAME, CLIENTIP and SESSIONID environment variables
                ' here, whereas Cassia queries Terminal Services for the current session.
                Return New SessaoAtual()
            End Get
        End Property

        Private Class SessaoAtual
            Implements ITerminalServicesSession

            Public ReadOnly Property ClientName As String Implements ITerminalServicesSession.ClientName
                Get
                    Return If(Environment.GetEnvironmentVariable("CLIENTNAME"), "")
                End Get
            End Property

            Public ReadOnly Property ClientIPAddress As System.Net.IPAddress Implements ITerminalServicesSession.ClientIPAddress
                Get
                    Dim ip As System.Net.IPAddress = Nothing
                    System.Net.IPAddress.TryParse(Environment.GetEnvironmentVariable("CLIENTIP"), ip)
                    Return ip
                End Get
            End Property

            Public ReadOnly Property SessionId As Integer Implements ITerminalServicesSession.SessionId
                Get
                    Dim id As Integer
                    If Integer.TryParse(Environment.GetEnvironmentVariable("SESSIONID"), id) Then Return id
                    Return Process.GetCurrentProcess().SessionId
                End Get
            End Property
        End Class

    End Class

End Namespace
