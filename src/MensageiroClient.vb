' Wraps one TCP link of the messenger, either dialled out to a server through Conecta or adopted
' from an accepted socket through iniciarCliente, and turns callbacks from the base class into
' public events. Both paths start a listener thread on Escuta before marking the link up.
' Conectado has two views: its getter asks the live socket, while its setter keeps the last
' reported state in _Conectado and raises OnConnect or OnDisconnect only on a change. EnviaArquivo
' queues paths in FilaArquivos and starts an EnviaArquivosFila thread when none is running. That
' thread streams each file and then deletes or renames it. The queue list is also the lock that
' all three share.
Imports System.IO
Imports System.Net.Sockets
Imports System.Management
Imports System.Management.Instrumentation
Imports System.Threading
Imports System.Xml.Serialization
Imports System.Data.OleDb

Imports System.ComponentModel


Public Class MensageiroClient
    Inherits clsMensageiro

    ''' <summary>
    ''' Empty host and -1 port are the unset values that Conecta rejects, so an instance built with
    ''' the parameterless constructor can never dial out.
    ''' </summary>
    Private EnderecoIpServidor As String = ""
    Private PortaComunicacao As Int32 = -1
    ''' <summary>
    ''' Last state reported through events, which can lag the socket; ConexaoPerdida relies on this
    ''' difference.
    ''' </summary>
    Private _Conectado As Boolean = False
    ''' <summary>
    ''' Only iniciarCliente assigns this, so a dialled-out instance keeps 0 and its listener thread
    ''' is named "Escuta0".
    ''' </summary>
    Private _SocketId As Int32
    ''' <summary>
    ''' Sender thread for the queue; it is read and written only under the FilaArquivos lock, and
    ''' the thread clears it itself when it quits.
    ''' </summary>
    Private ctEnviaArquivos As Thread = Nothing

    ''' <summary>
    ''' The list is also the SyncLock object for every queue change; outside code that touches it
    ''' should lock it the same way.
    ''' </summary>
    Public FilaArquivos As New System.Collections.Generic.List(Of ArquivoTransferencia)

    Public Delegate Sub StatusAlteradoEventHandler(ByVal Status As String)
    Public Event StatusAlterado As StatusAlteradoEventHandler
    Public Delegate Sub OnConnectEventHandler(ByVal sender As MensageiroClient)
    Public Event OnConnect As OnConnectEventHandler
    Public Delegate Sub OnDisconnectEventHandler(ByVal sender As MensageiroClient)
    Public Event OnDisconnect As OnDisconnectEventHandler
    Public Delegate Sub OnLostConnectionEventHandler(ByVal sender As MensageiroClient)
    Public Event OnLostConnection As OnLostConnectionEventHandler
    Public Delegate Sub MensagemRecebidaEventHandler(ByVal sender As MensageiroClient, ByVal Hora As Date, ByVal Mensagem As String)
    Public Event MensagemRecebida As MensagemRecebidaEventHandler
    Public Delegate Sub ArquivoRecebidoEventHandler(ByVal sender As MensageiroClient, Arquivo As String, Pasta As PastaMonitorada.TiposPasta, subPasta As String)
    Public Event ArquivoRecebido As ArquivoRecebidoEventHandler
    Public Delegate Sub StatusTransferenciaEventHandler(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal Tamanho As Long, ByVal Transferido As Long)
    Public Event StatusTransferencia As StatusTransferenciaEventHandler
    Public Delegate Sub TransferenciaCanceladaEventHandler(ByVal sender As MensageiroClient, ByVal Arquivo As String)
    Public Event TransferenciaCancelada As TransferenciaCanceladaEventHandler


    ''' <summary>
    ''' Inicia classe Mensageiro no modo Servidor
    ''' </summary>
    Public Sub New()
        ' No address or port is stored here; this side gets its socket later from iniciarCliente.
        MyBase.New(PeerType.Server)
    End Sub

    ''' <summary>
    ''' Inicia classe Mensageiro no modo Cliente
    ''' </summary>
    ''' <param name="EnderecoIP">Endereço IP do servidor</param>
    ''' <param name="Porta">Porta de comunicação</param>
    Public Sub New(ByVal EnderecoIP As String, ByVal Porta As Int32)
        MyBase.New(PeerType.Client)
        EnderecoIpServidor = EnderecoIP
        PortaComunicacao = Porta
    End Sub

    Public ReadOnly Property SocketId() As Int32
        Get
            Return _SocketId
        End Get
    End Property

    Public Property Conectado() As Boolean
        Get
            Return Not clientSocket Is Nothing AndAlso clientSocket.Connected
        End Get
        Set(ByVal value As Boolean)
            ' The status changes on every assignment, even when the value is unchanged and no
            ' event is raised.
            _StatusConexao = If(value, Status.Conectado, Status.Desconectado)

            ' Setting the same value twice raises nothing, so Desconecta followed by a failed send
            ' raises OnDisconnect once.
            If value <> _Conectado Then
                _Conectado = value

                If value Then
                    RaiseEvent OnConnect(Me)
                Else
                    'Faz diferença entre conexão perdida e desconectada pelo cliente
                    RaiseEvent OnDisconnect(Me)
                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Inicia conexão por um socket aceito pelo Listner
    ''' </summary>
    Public Sub iniciarCliente(ByVal inClientSocket As System.Net.Sockets.TcpClient,
                              ByVal SocketId As Int32)
        ' The socket must be stored before the listener starts, because Escuta reads clientSocket.
        clientSocket = inClientSocket
        _SocketId = SocketId

        Dim Escuta As New Thread(AddressOf Me.Escuta)
        Escuta.Name = "Escuta" & SocketId
        Escuta.Start()

        ' OnConnect fires after the listener is already running, so handlers may see incoming
        ' messages first.
        Conectado = True

    End Sub

    ''' <summary>
    ''' Desconecta cliente 
    ''' </summary>
    ''' <param name="EnviaMensagemDesconexao">Envia mensagem 'disconnecting' antes de desconectar</param>
    Public Function Desconecta(Optional ByVal EnviaMensagemDesconexao As Boolean = True) As Boolean

        ' This uses the live socket state, so a link that has already dropped skips the goodbye
        ' message and the close.
        If Conectado Then
            If EnviaMensagemDesconexao Then
                ' It goes through the local overload, so a send failure on a dead socket sets
                ' Conectado to False instead of throwing.
                EnviaMensagem(Mensagens.disconnecting.ToString)
            End If

            Conectado = False

            clientSocket.Close()
            ' A fresh, unconnected TcpClient replaces the closed one, so the Conectado getter
            ' reads False rather than touching a disposed socket.
            clientSocket = New System.Net.Sockets.TcpClient

            If TipoPonta = PeerType.Server Then
            End If

        End If

        ' The result is True on every path, including when there was nothing to disconnect.
        Return True
    End Function

    ''' <summary>
    ''' Conecta cliente
    ''' </summary>
    Public Function Conecta() As Boolean
        Dim lRetorno As Boolean

        Try

            If EnderecoIpServidor Is Nothing OrElse EnderecoIpServidor.Length = 0 Then
                Throw New Exception("Endereço do servidor não foi especificado")
            ElseIf PortaComunicacao <= 0 Then
                Throw New Exception("Porta de comunicação não foi especificada")
            Else
                ' If a link is already up, the call does nothing and still returns True.
                If Not Conectado Then
                    _StatusConexao = Status.Conectando
                    RaiseEvent StatusAlterado("Estabelecendo conexão...")
                    clientSocket = New System.Net.Sockets.TcpClient
                    clientSocket.Connect(EnderecoIpServidor, PortaComunicacao)

                    ' Por default o buffer é de 8192, porem isto causa problema nos metodos de ASC.... que trabalha com arquivos
                    clientSocket.ReceiveBufferSize = 4096

                    Dim ctPingCliente As New Thread(AddressOf Escuta)
                    ctPingCliente.Name = "Escuta" & SocketId
                    ctPingCliente.Start()

                    ' whoIam is sent only after the listener is running, so the server's answer is
                    ' not missed.
                    EnviaMensagem(Mensagens.whoIam.ToString)

                    _StatusConexao = Status.Conectado
                    Conectado = True

                    RaiseEvent StatusAlterado("Conectado")

                End If

                ' This re-reads the socket so the status matches reality even when no connection
                ' attempt was made.
                _StatusConexao = If(Conectado, Status.Conectado, Status.Desconectado)

                lRetorno = True

            End If

        Catch exSocket As SocketException
            ' A refused or unreachable host ends here and returns False; a missing address or port
            ' ends in the general catch with its own message.
            _StatusConexao = Status.Desconectado
            RaiseEvent StatusAlterado("Não foi possível estabelecer conexão com o servidor")
            lRetorno = False
        Catch ex As Exception
            _StatusConexao = Status.Desconectado
            RaiseEvent StatusAlterado(ex.Message)
            lRetorno = False
        End Try

        Return lRetorno
    End Function

    Public Overloads Sub EnviaMensagem(ByVal Mensagem As String)
        Try
            MyBase.EnviaMensagem(Mensagem)

        Catch ex As Exception
            ' When the socket is still up, the error is rethrown, keeping its message and inner
            ' exception but not the original stack trace. When the socket is gone, the link is
            ' marked down instead.
            If clientSocket.Connected Then
                Throw New Exception(ex.Message, ex.InnerException)
            Else
                Conectado = False
            End If
        End Try
    End Sub

    Public Overridable Sub EnviaArquivo(ByVal Arquivo As String, Optional ByVal Pasta As String = "", Optional ByVal ApagaArquivoAposTransferencia As Boolean = False, Optional ByVal subPasta As String = "")
        Dim lDonaThread As Boolean

        ' This is read before the lock, so another caller can change the count before the queue is
        ' checked.
        lDonaThread = FilaArquivos.Count = 0

        If File.Exists(Arquivo) Then

            ' Sob a trava da fila, a mesma em que EnviaArquivosFila decide sair: um arquivo
            ' posto na fila enquanto a thread de envio termina não fica sem envio
            SyncLock FilaArquivos
                ' Somente entra na fila se não estiver
                For Each TmpFile As ArquivoTransferencia In FilaArquivos
                    ' Names are compared exactly, so the same file with different letter case is
                    ' queued twice. A duplicate returns quietly, and leaving the SyncLock this way
                    ' still releases the lock.
                    If TmpFile.Nome = Arquivo Then
                        Exit Sub
                    End If
                Next

                RaiseEvent StatusAlterado("Arquivo " & Path.GetFileName(Arquivo) & " adicionado à fila de transferência.")

                FilaArquivos.Add(New ArquivoTransferencia(Arquivo, Pasta, ApagaArquivoAposTransferencia, subPasta))

                ' A new sender starts only when none is alive; a queue that is not empty while the
                ' sender still runs just gets the new item added.
                If lDonaThread OrElse ctEnviaArquivos Is Nothing OrElse Not ctEnviaArquivos.IsAlive Then
                    If ctEnviaArquivos Is Nothing OrElse Not ctEnviaArquivos.IsAlive Then
                        ctEnviaArquivos = New Thread(AddressOf EnviaArquivosFila)
                        ctEnviaArquivos.Name = "EnviaArquivosFila"
                        ctEnviaArquivos.Start()
                    End If
                End If
            End SyncLock

        Else
            ' The check is made when the file is queued; a file deleted later fails inside the
            ' sender and is dropped from the queue.
            Throw New FileNotFoundException("Arquivo não encontrado.", Arquivo)
        End If
    End Sub

    Friend Sub EnviaArquivosFila()

        With Me
            ' cliente

            Dim iFile As Integer = 0

            ' Enquanto estiver conectado e existir arquivos na pasta
            Do
                Dim tmpFile As ArquivoTransferencia
                SyncLock FilaArquivos
                    ' A lost connection also ends the loop, leaving the unsent items queued until
                    ' the next EnviaArquivo call starts a new sender.
                    If Not (Conectado AndAlso FilaArquivos.Count > 0) Then
                        ' Sai sob a trava: EnviaArquivo inicia outra thread para o que chegar depois
                        ctEnviaArquivos = Nothing
                        Exit Do
                    End If

                    ' Removing items shrinks the list under the index, so it wraps to 0 here; for
                    ' example, with iFile 2 and one of three items removed, the next pass starts
                    ' at 0.
                    If iFile >= FilaArquivos.Count Then
                        iFile = 0
                    End If

                    ' The item is taken under the lock but sent outside it, so EnviaArquivo and
                    ' RemoveArquivoFila are not blocked while a file is streamed.
                    tmpFile = FilaArquivos.Item(iFile)
                End SyncLock

                ' Files that another process holds open are skipped this round and retried later.
                If Not tmpFile.Enviado AndAlso Not FileInUse(tmpFile.Nome) Then
                    RaiseEvent StatusAlterado("Preparando transferência do arquivo " & Path.GetFileName(tmpFile.Nome) & ".")

                    Dim arquivo As Stream = Nothing
                    Dim iRead As Integer

                    Try
                        ' The header fields are joined by pipes, so a name, folder or subfolder
                        ' that contains "|" would split into extra fields.
                        .EnviaMensagem(Mensagens.startFile.ToString & "|" & Path.GetFileName(tmpFile.Nome) & "|" & tmpFile.Tamanho & "|" & tmpFile.Pasta & "|" & tmpFile.subPasta)
                        ' Empty messages are sent around the raw byte stream on both sides, so the
                        ' header and trailer stay apart from the file data.
                        .EnviaMensagem("")

                        arquivo = File.OpenRead(tmpFile.Nome)

                        Dim tmpArray(.clientSocket.ReceiveBufferSize - 1) As Byte

                        Do
                            iRead = arquivo.Read(tmpArray, 0, tmpArray.Length)

                            ' A failed chunk send throws, and the catch below drops the file from
                            ' the queue.
                            If iRead > 0 AndAlso Not .EnviaMensagem(tmpArray) Then
                                Throw New Exception("Erro no envio do arquivo " & tmpFile.Nome)
                            End If
                        Loop While iRead > 0

                        arquivo.Close()

                        .EnviaMensagem("")
                        .EnviaMensagem(Mensagens.endFile.ToString & "|" & Path.GetFileName(tmpFile.Nome) & "|" & tmpFile.Tamanho & "|" & tmpFile.Pasta & "|" & tmpFile.subPasta)
                        .EnviaMensagem("")

                        tmpFile.Enviado = True

                        ' Exclui arquivo transferido
                        If tmpFile.ApagaArquivoAposTransferencia AndAlso DadosConexao.VersaoClient.Trim.Length = 0 Then
                            File.Delete(tmpFile.Nome)

                            'Remove item da lista
                            SyncLock FilaArquivos
                                FilaArquivos.Remove(tmpFile)
                            End SyncLock

                        Else
                            'Renomeia para não reprocessar os arquivos enviados
                            Dim lfNome = tmpFile.Nome & ".enviado"
                            ' The copy overwrites any earlier ".enviado" file of the same name,
                            ' then the original is deleted, which works like a rename that may
                            ' replace an existing file.
                            File.Copy(tmpFile.Nome, lfNome, True)
                            File.Delete(tmpFile.Nome)

                            'Remove item da lista
                            SyncLock FilaArquivos
                                FilaArquivos.Remove(tmpFile)
                            End SyncLock

                        End If

                    Catch ex As Exception
                        ' A closed FileStream reports CanRead as False, so a stream already closed
                        ' in the try block is not closed again.
                        If Not arquivo Is Nothing AndAlso arquivo.CanRead Then
                            arquivo.Close()
                        End If

                        'Remove item da lista (o erro vai a quem ouve o StatusAlterado)
                        SyncLock FilaArquivos
                            ' A failed file is not retried; it leaves the queue and is reported
                            ' only as a status text through Erro.
                            FilaArquivos.Remove(tmpFile)
                        End SyncLock
                        Erro(Me, New Exception("Erro na transferência do arquivo " & tmpFile.Nome & vbNewLine & ex.Message, ex.InnerException))
                    End Try

                ElseIf tmpFile.Enviado AndAlso Not File.Exists(tmpFile.Nome) Then
                    'Remove item da lista
                    SyncLock FilaArquivos
                        FilaArquivos.Remove(tmpFile)
                    End SyncLock

                Else
                    ' The index moves to the next item, wrapping to 0 at the end. With every item
                    ' skipped, the loop keeps polling the queue with no pause.
                    If iFile < FilaArquivos.Count - 1 Then
                        iFile += 1
                    Else
                        iFile = 0
                    End If
                End If

            Loop
        End With
    End Sub

    ''' <summary>
    ''' This tries to open the file for exclusive read/write; any failure, including a read-only
    ''' file or missing rights, counts as in use. A missing file counts as free, so the later open
    ''' fails and drops the item.
    ''' </summary>
    Private Function FileInUse(ByVal sFile As String) As Boolean
        FileInUse = False
        If System.IO.File.Exists(sFile) Then
            Try
                Using fs As New FileStream(sFile, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                End Using
            Catch
                FileInUse = True
            End Try
        End If
    End Function

    ''' <summary>
    ''' When the socket still reports connected, Desconecta raises OnDisconnect and clears
    ''' _Conectado. OnLostConnection is therefore raised only when the socket had already dropped
    ''' while _Conectado was still True.
    ''' </summary>
    Friend Overrides Sub ConexaoPerdida(ByVal cliente As MensageiroClient, ByVal EnviaMensagemDesconexao As Boolean)
        'Se ainda não constar como desconectado, desconecta
        If Conectado Then
            Desconecta(EnviaMensagemDesconexao)
        End If

        'Sinaliza perda de conexão
        If _Conectado Then
            Conectado = False

            RaiseEvent OnLostConnection(cliente)
        End If

    End Sub

    ''' <summary>
    ''' This and the overrides below only forward base-class callbacks as events, so the handlers
    ''' run on whichever thread made the callback, not on a UI thread.
    ''' </summary>
    Friend Overrides Sub ProcessaMensagem(ByVal sender As MensageiroClient, ByVal Hora As Date, ByVal Mensagem As String)
        RaiseEvent MensagemRecebida(sender, Hora, Mensagem)
    End Sub

    Friend Overrides Sub RemoveArquivoFila(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal ApagaArquivo As Boolean)
        Try
            SyncLock FilaArquivos
                ' The match ignores case, unlike the duplicate check in EnviaArquivo, and it
                ' removes every entry for that path.
                FilaArquivos.RemoveAll(Function(lArquivo) lArquivo.Nome.ToLower = Arquivo.ToLower)
            End SyncLock

            ' Se arquivo existe, não havia sido transferido (inviavel)
            If File.Exists(Arquivo) AndAlso ApagaArquivo Then
                File.Delete(Arquivo)
            End If

        Catch ex As Exception
            ' Erro reports the failure through StatusAlterado.
            Erro(Me, New Exception("Erro no método 'RemoveArquivoFila'" & vbNewLine & ex.Message, ex.InnerException))
        End Try
    End Sub

    Friend Overrides Sub ArquivoTransferido(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal Pasta As PastaMonitorada.TiposPasta, ByVal subPasta As String)
        RaiseEvent ArquivoRecebido(sender, Arquivo, Pasta, subPasta)
    End Sub

    Friend Overrides Sub TransferindoArquivo(ByVal sender As MensageiroClient, ByVal Arquivo As String, ByVal Tamanho As Long, ByVal Transferido As Long)
        RaiseEvent StatusTransferencia(sender, Arquivo, Tamanho, Transferido)
    End Sub

    Friend Overrides Sub TransferenciaArquivoCancelada(ByVal sender As MensageiroClient, ByVal Arquivo As String)
        RaiseEvent TransferenciaCancelada(sender, Arquivo)
    End Sub

    ''' <summary>
    ''' Errors become status texts only; the exception object and its inner exception do not reach
    ''' the StatusAlterado handlers.
    ''' </summary>
    Friend Overrides Sub Erro(ByVal sender As MensageiroClient, ByVal ex As Exception)
        RaiseEvent StatusAlterado(ex.Message)
    End Sub

End Class
