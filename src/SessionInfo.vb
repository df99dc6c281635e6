Imports Cassia

Public Class SessionInfo

    ''' <summary>
    ''' Sessão do Terminal Services em que o programa está rodando.
    ''' </summary>
    Public Shared Function DadosSessao() As ITerminalServicesSession
        Return New TerminalServicesManager().CurrentSession
    End Function

End Class
