Public Class APIFuncs

    ''' <summary>
    ''' Pasta Downloads do usuário (a pasta conhecida fica dentro do perfil).
    ''' </summary>
    Public Shared Function GetDownloadsPath() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
    End Function

End Class
