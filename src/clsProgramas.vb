Imports System.Runtime.InteropServices

''' <summary>
''' Janelas de outros programas (títulos, posição e foco) pelas funções do user32 declaradas no
''' Module1.
''' </summary>
Public Class clsProgramas
    Inherits clsProcessosProgramas

    Public Enum MetodoFoco
        AppActivate
        GetFirstWindowHandle
    End Enum

    ''' <summary>
    ''' Janelas de primeiro nível do processo. EnumThreadWindows não serve porque nem toda
    ''' plataforma lista as threads de outro processo.
    ''' </summary>
    Public Shared Function GetRootWindowsOfProcess(ByVal pid As Integer) As List(Of IntPtr)
        Dim Janelas As New List(Of IntPtr)
        For Each hWnd As IntPtr In JanelasPrincipais()
            Dim Processo As UInteger
            GetWindowThreadProcessId(hWnd, Processo)
            If Processo = pid Then Janelas.Add(hWnd)
        Next
        Return Janelas
    End Function

    Private Shared Function JanelasPrincipais() As List(Of IntPtr)
        Dim Janelas As New List(Of IntPtr)
        EnumChildWindows(IntPtr.Zero, Function(hWnd As IntPtr, lParam As IntPtr)
                                          Janelas.Add(hWnd)
                                          Return True
                                      End Function, IntPtr.Zero)
        Return Janelas
    End Function

    Public Shared Function PegaTituloJanela(ByVal hWnd As IntPtr) As String
        Dim Titulo As New System.Text.StringBuilder(512)
        GetWindowText(hWnd, Titulo, Titulo.Capacity)
        Return Titulo.ToString
    End Function

    Public Shared Function PegaPosicaoPrograma(ByVal hWnd As IntPtr) As Rectangle
        Dim Posicao As RECT
        GetWindowRect(hWnd, Posicao)
        Return Rectangle.FromLTRB(Posicao.Left, Posicao.Top, Posicao.Right, Posicao.Bottom)
    End Function

    ''' <summary>
    ''' Foca a janela de um programa pelo título. AppActivate procura o título exato e, sem ele,
    ''' um título que comece pelo texto; GetFirstWindowHandle pega a primeira janela cujo título
    ''' contenha o texto. Retorna False, sem erro, quando nenhuma janela tem o título.
    ''' </summary>
    Public Shared Function FocaPrograma(ByVal Titulo As String, ByVal Metodo As MetodoFoco) As Boolean
        Dim Janelas = JanelasPrincipais()
        Dim Titulos = Janelas.Select(Function(h) PegaTituloJanela(h)).ToList
        Dim Indice As Integer
        If Metodo = MetodoFoco.AppActivate Then
            Indice = Titulos.FindIndex(Function(t) t = Titulo)
            If Indice < 0 Then Indice = Titulos.FindIndex(Function(t) t.StartsWith(Titulo))
        Else
            Indice = Titulos.FindIndex(Function(t) t.Contains(Titulo))
        End If
        If Indice < 0 Then Return False
        FocaJanela(Janelas(Indice))
        Return True
    End Function

    ''' <summary>
    ''' Títulos das janelas abertas.
    ''' </summary>
    Public Shared Function PegaProgramasEmExecucao() As List(Of String)
        Return JanelasPrincipais().Select(Function(h) PegaTituloJanela(h)).Where(Function(t) t.Length > 0).ToList
    End Function

End Class
