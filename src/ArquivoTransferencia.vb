''' <summary>
''' Represents one file queued for transfer: its path, size read from disk at construction, target
''' folder and subfolder, whether to delete it after sending, and whether it has been sent.
''' </summary>
Public Class ArquivoTransferencia
    Property AdicionadoEm As Date
    Property Nome As String
    Property Tamanho As Long
    Property Pasta As String
    Property subPasta As String
    Property ApagaArquivoAposTransferencia As Boolean
    Property Enviado As Boolean

    Public Sub New(Arquivo As String, Optional _Pasta As String = "", Optional _ApagaArquivoAposTransferencia As Boolean = False, Optional _subPasta As String = "")
        Enviado = False
        Nome = Arquivo
        AdicionadoEm = Now
        ' Reads the size from disk, so the file must already exist when this runs, or
        ' FileInfo.Length throws.
        Tamanho = New IO.FileInfo(Arquivo).Length
        Pasta = _Pasta
        subPasta = _subPasta
        ApagaArquivoAposTransferencia = _ApagaArquivoAposTransferencia
    End Sub
End Class
