''' <summary>
''' Holds one client session's connection details and round-trips them through a single
''' semicolon-separated string, where ToString writes the fields and deserializeString reads them
''' back by position.
''' </summary>
Public Class clsDadosConexao
    Property NomeUsuario As String
    Property EnderecoIp As String
    Property NomeComputador As String
    Property SessionId As Integer
    Property ServidorTS As String
    Property ServidorDados As String
    Property DesktopFolder As String
    Property DocumentsFolder As String
    Property DownloadsFolder As String
    Property CodigoCliente As Integer
    Property VersaoClient As String
    Public Sub New()

    End Sub

    Public Overrides Function ToString() As String
        ' CodigoCliente is written before DownloadsFolder, and deserializeString reads indexes 8
        ' and 9 in that same order. Any value containing a semicolon shifts every later field.
        Return NomeUsuario & ";" & EnderecoIp & ";" & NomeComputador & ";" & SessionId & ";" & ServidorTS & ";" & ServidorDados & ";" & DesktopFolder & ";" & DocumentsFolder & ";" & CodigoCliente & ";" & DownloadsFolder & ";" & VersaoClient
    End Function

    Public Sub deserializeString(str As String)
        Dim ColSpl As New List(Of String)
        ColSpl.AddRange(str.Split(";"c))
        NomeUsuario = ColSpl(0)
        EnderecoIp = ColSpl(1)
        NomeComputador = ColSpl(2)
        ' SessionId and CodigoCliente are Integer properties, so this assignment converts the text
        ' implicitly and throws if it is not numeric.
        SessionId = ColSpl(3)
        ServidorTS = ColSpl(4)
        ServidorDados = ColSpl(5)
        DesktopFolder = ColSpl(6)
        DocumentsFolder = ColSpl(7)
        CodigoCliente = ColSpl(8)
        DownloadsFolder = ColSpl(9)
        ' VersaoClient is the only optional field, which lets ten-field strings still load. Fewer
        ' than ten fields throws at an earlier index.
        If ColSpl.Count > 10 Then VersaoClient = ColSpl(10)
    End Sub
End Class
