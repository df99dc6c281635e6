''' <summary>
''' Pasta sincronizada pelo mensageiro: de onde os arquivos do tipo são enviados e para onde os
''' recebidos vão.
''' </summary>
Public Class PastaMonitorada

    Public Enum TiposPasta
        Desktop
        Documentos
        Downloads
        Bancos
        Xml
    End Enum

    Public Property TipoPasta As TiposPasta
    Public Property PastaServidor As String
    ' "*" para todas ou ".EXT" em maiúsculas
    Public Property ExtensoesMonitoradas As List(Of String)
    ' Nomes em minúsculas
    Public Property ArquivosExcluidos As New List(Of String)
    ' Extensões em maiúsculas
    Public Property ExtensoesExcluidas As New List(Of String)
    Public Property IncluiSubpastas As Boolean = False
    Public Property ApagaArquivosAposTransferencia As Boolean = False

    Public Sub New(ByVal _TipoPasta As TiposPasta, ByVal _PastaServidor As String, ByVal _ExtensoesMonitoradas As List(Of String))
        TipoPasta = _TipoPasta
        PastaServidor = _PastaServidor
        ExtensoesMonitoradas = _ExtensoesMonitoradas
    End Sub

End Class
