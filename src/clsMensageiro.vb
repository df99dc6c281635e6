Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Base do mensageiro, usada pelas duas pontas (cliente e serviço de integração). Cada mensagem
''' vai no socket como um byte de tipo (texto ou bytes), o tamanho em 4 bytes e o conteúdo; texto
''' em UTF-8. Mensagens de texto vazias são separadores e são ignoradas.
''' </summary>
Public Class clsMensageiro

    Public Enum PeerType
        Server
        Client
    End Enum

    Public Enum Status
        Desconectado
        Conectando
        Conectado
    End Enum

    Public Enum Mensagens
        whoIam
        disconnecting
        startFile
        endFile
        MonitoraPasta
        OpenWindowsExplorer
        OpenCommandPrompt
        OpenCertMgr
        OpenInetcpl
        PegaStatusPastasMonitoradas
        PegaHistoricoMensagens
    End Enum

    Private Const TipoTexto As Byte = 1
    Private Const TipoBytes As Byte = 2

    Private _TipoPonta As PeerType
    Public clientSocket As TcpClient
    Protected _StatusConexao As Status = Status.Desconectado
    Public DadosConexao As New clsDadosConexao
    Public PastasMonitoradas As New List(Of PastaMonitorada)
    Private TravaEnvio As New Object

    ' Arquivo sendo recebido (entre startFile e endFile)
    Private ArquivoRecebido As FileStream
    Private NomeArquivoRecebido As String
    Private TamanhoArquivoRecebido As Long
    Private PastaArquivoRecebido As PastaMonitorada.TiposPasta
    Private SubPastaArquivoRecebido As String

    Public Sub New(ByVal Tipo As PeerType)
        _TipoPonta = Tipo
    End Sub

    Public ReadOnly Property TipoPonta As PeerType
        Get
            Return _TipoPonta
        End Get
    End Property

    Public ReadOnly Property StatusConexao As Status
        Get
            Return _StatusConexao
        End Get
    End Property

    ''' <summary>
    ''' Envia uma mensagem de texto; whoIam leva junto os dados de conexão desta ponta. Lança
    ''' exceção se o envio falhar.
    ''' </summary>
    Public Sub EnviaMensagem(ByVal Mensagem As String)
        If Mensagem = Mensagens.whoIam.ToString Then Mensagem &= "|" & DadosConexao.ToString
        Envia(TipoTexto, Text.Encoding.UTF8.GetBytes(Mensagem))
    End Sub

    ''' <summary>
    ''' Envia um bloco de bytes (parte de arquivo).
    ''' </summary>
    Public Function EnviaMensagem(ByVal Dados As Byte()) As Boolean
        Try
            Envia(TipoBytes, Dados)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Envia(ByVal Tipo As Byte, ByVal Dados As Byte())
        Dim Pacote(4 + Dados.Length) As Byte
        Pacote(0) = Tipo
        BitConverter.GetBytes(Dados.Length).CopyTo(Pacote, 1)
        Dados.CopyTo(Pacote, 5)
        SyncLock TravaEnvio
            clientSocket.GetStream().Write(Pacote, 0, Pacote.Length)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Laço de recepção, executado em thread própria até a conexão terminar.
    ''' </summary>
    Friend Sub Escuta()
        Dim Socket As TcpClient = clientSocket
        Dim Perdida As Boolean = True
        Try
            Dim Fluxo As NetworkStream = Socket.GetStream()
            Do
                Dim Cabecalho = LeBytes(Fluxo, 5)
                If Cabecalho Is Nothing Then Exit Do
                Dim Dados = LeBytes(Fluxo, BitConverter.ToInt32(Cabecalho, 1))
                If Dados Is Nothing Then Exit Do

                If Cabecalho(0) = TipoBytes Then
                    RecebeBytes(Dados)
                ElseIf Not RecebeTexto(Text.Encoding.UTF8.GetString(Dados)) Then
                    Perdida = False
                    Exit Do
                End If
            Loop
        Catch ex As Exception
        End Try

        CancelaArquivo()
        ' Conexão perdida (sem "disconnecting"): o socket passa a constar como desconectado
        If Perdida Then
            Try
                Socket.Client.Disconnect(False)
            Catch ex As Exception
            End Try
        End If
        ' Um socket fechado por esta ponta (Desconecta) não é conexão perdida
        If Socket Is clientSocket AndAlso Socket.Client IsNot Nothing Then ConexaoPerdida(TryCast(Me, MensageiroClient), False)
    End Sub

    ''' <summary>
    ''' Lê exatamente Tamanho bytes; Nothing quando a conexão fecha antes.
    ''' </summary>
    Private Function LeBytes(ByVal Fluxo As NetworkStream, ByVal Tamanho As Integer) As Byte()
        Dim Buffer(Tamanho - 1) As Byte
        Dim Lidos As Integer = 0
        While Lidos < Tamanho
            Dim n = Fluxo.Read(Buffer, Lidos, Tamanho - Lidos)
            If n <= 0 Then Return Nothing
            Lidos += n
        End While
        Return Buffer
    End Function

    ''' <summary>
    ''' Trata uma mensagem de texto; False quando a outra ponta está se desconectando.
    ''' </summary>
    Private Function RecebeTexto(ByVal Mensagem As String) As Boolean
        If Mensagem.Length = 0 Then Return True

        Dim Partes = Mensagem.Split("|"c)
        Dim sender = TryCast(Me, MensageiroClient)
        Select Case Partes(0)
            Case Mensagens.whoIam.ToString
                DadosConexao.deserializeString(Mensagem.Substring(Partes(0).Length + 1))
            Case Mensagens.disconnecting.ToString
                Return False
            Case Mensagens.startFile.ToString
                CancelaArquivo()
                Try
                    PastaArquivoRecebido = [Enum].Parse(GetType(PastaMonitorada.TiposPasta), Partes(3))
                    SubPastaArquivoRecebido = Partes(4)
                    Dim Pasta = Path.Combine(PastaDestino(PastaArquivoRecebido), SubPastaArquivoRecebido)
                    Directory.CreateDirectory(Pasta)
                    NomeArquivoRecebido = Path.Combine(Pasta, Partes(1))
                    TamanhoArquivoRecebido = CLng(Partes(2))
                    ArquivoRecebido = New FileStream(NomeArquivoRecebido, FileMode.Create, FileAccess.Write)
                Catch ex As Exception
                    ArquivoRecebido = Nothing
                    Erro(sender, ex)
                End Try
            Case Mensagens.endFile.ToString
                If ArquivoRecebido IsNot Nothing Then
                    If ArquivoRecebido.Length = TamanhoArquivoRecebido Then
                        ArquivoRecebido.Close()
                        ArquivoRecebido = Nothing
                        ArquivoTransferido(sender, NomeArquivoRecebido, PastaArquivoRecebido, SubPastaArquivoRecebido)
                    Else
                        CancelaArquivo()
                    End If
                End If
            Case Else
                ProcessaMensagem(sender, Now, Mensagem)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Grava um bloco do arquivo em recepção até o tamanho anunciado (o último bloco do
    ''' remetente é um buffer inteiro).
    ''' </summary>
    Private Sub RecebeBytes(ByVal Dados As Byte())
        If ArquivoRecebido Is Nothing Then Exit Sub
        Dim Falta = TamanhoArquivoRecebido - ArquivoRecebido.Length
        ArquivoRecebido.Write(Dados, 0, CInt(Math.Min(Falta, Dados.Length)))
        TransferindoArquivo(TryCast(Me, MensageiroClient), NomeArquivoRecebido, TamanhoArquivoRecebido, ArquivoRecebido.Length)
    End Sub

    ''' <summary>
    ''' Descarta o arquivo em recepção, se houver, e avisa o cancelamento.
    ''' </summary>
    Private Sub CancelaArquivo()
        If ArquivoRecebido Is Nothing Then Exit Sub
        Try
            ArquivoRecebido.Close()
            File.Delete(NomeArquivoRecebido)
        Catch ex As Exception
        End Try
        ArquivoRecebido = Nothing
        TransferenciaArquivoCancelada(TryCast(Me, MensageiroClient), NomeArquivoRecebido)
    End Sub

    ''' <summary>
    ''' Pasta onde os arquivos de um tipo são gravados: a pasta monitorada desse tipo; sem ela,
    ''' Desktop, Documentos e Downloads vão para as pastas da sessão (no servidor) ou do usuário
    ''' (no cliente).
    ''' </summary>
    Private Function PastaDestino(ByVal Tipo As PastaMonitorada.TiposPasta) As String
        For Each p As PastaMonitorada In PastasMonitoradas
            If p.TipoPasta = Tipo Then Return p.PastaServidor
        Next
        Dim Servidor = TipoPonta = PeerType.Server
        Select Case Tipo
            Case PastaMonitorada.TiposPasta.Desktop
                Return If(Servidor, DadosConexao.DesktopFolder, Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory))
            Case PastaMonitorada.TiposPasta.Documentos
                Return If(Servidor, DadosConexao.DocumentsFolder, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments))
            Case PastaMonitorada.TiposPasta.Downloads
                Return If(Servidor, DadosConexao.DownloadsFolder, APIFuncs.GetDownloadsPath())
        End Select
        Throw New Exception("Pasta de destino não definida para " & Tipo.ToString)
    End Function

    Friend Overridable Sub ConexaoPerdida(ByVal cliente As MensageiroClient, ByVal EnviaMensagemDesconexao As Boolean)
    End Sub

    Friend Overridable Sub ProcessaMensagem(ByVal sender As MensageiroClient, ByVal Hora As Date, ByVal Mensagem As String)
    End Sub

    Friend Overridable Sub RemoveArquivoFila(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal ApagaArquivo As Boolean)
    End Sub

    Friend Overridable Sub ArquivoTransferido(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal Pasta As PastaMonitorada.TiposPasta, ByVal subPasta As String)
    End Sub

    Friend Overridable Sub TransferindoArquivo(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal Tamanho As Long, ByVal Transferido As Long)
    End Sub

    Friend Overridable Sub TransferenciaArquivoCancelada(ByVal sender As MensageiroClient, ByVal Arquivo As String)
    End Sub

    Friend Overridable Sub Erro(ByVal sender As MensageiroClient, ByVal ex As Exception)
    End Sub

End Class
