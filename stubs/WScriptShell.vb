' Stand-in para o objeto COM WScript.Shell, que não existe fora do Windows: só CreateShortcut,
' usado por clsProcessosProgramas.CreateShortCut. Sob Mono, CreateObject("WScript.Shell") cria
' esta classe pelo ProgId. O atalho é gravado como texto (formato .desktop do freedesktop).
Imports System.Runtime.InteropServices

<ProgId("WScript.Shell")>
Public Class WScriptShell

    Public Function CreateShortcut(ByVal Caminho As String) As Atalho
        Return New Atalho(Caminho)
    End Function

    Public Class Atalho
        Private ReadOnly Caminho As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property WorkingDirectory As String = ""

        Public Sub New(ByVal _Caminho As String)
            Caminho = _Caminho
        End Sub

        Public Sub Save()
            IO.File.WriteAllText(Caminho, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf &
                                 "Name=" & IO.Path.GetFileNameWithoutExtension(Caminho) & vbLf &
                                 "Exec=mono """ & TargetPath & """ " & Arguments & vbLf &
                                 "Path=" & WorkingDirectory & vbLf)
        End Sub
    End Class

End Class
