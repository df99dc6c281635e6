Imports System.Net
Imports System.Net.NetworkInformation
Imports System.Threading
Imports Microsoft.Win32
Imports System.Security.Permissions

Partial Public Class frmNovo
    Inherits Form

    ''' <summary>
    ''' Runs on the UI thread. When GE is not running or not being monitored, and no maintenance
    ''' stop is active, it stops the monitor and resolves the client code and the shortcut name,
    ''' each from the primary service and then the alternate one. It downloads the shortcut if it is
    ''' missing and falls back to any local .connect file. It then runs the shortcut, waits for it
    ''' to exit and restarts monitoring. If no shortcut is found, it closes the form.
    ''' </summary>
    Private Sub ExecutaConnectGE()
        ' Invoke re-enters this same method on the UI thread and blocks the calling thread until
        ' it finishes, because the body changes the cursor, shows a message box and may close the
        ' form.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ExecutaConnectGE))
        Else
            ' Work proceeds only when monitoring is off or the GE process is not running, and
            ' there is no maintenance stop. For example, if monitoring is active and GE is
            ' running, the else branch just logs that GE was already open.
            If (Not Ge.MonitoramentoGeAtivo OrElse Not Ge.EmExecucao) AndAlso
                (ParadaParaManutencao Is Nothing OrElse Not ParadaParaManutencao.ParadoParaManutencao) Then
                ' The old monitor is stopped here so that none runs while the shortcut process is
                ' open; a new one starts only after that process exits.
                If Ge.MonitoramentoGeAtivo Then
                    Ge.EncerraMonitoramentoGE()
                End If
                ' Calling DoEvents after the cursor change lets it repaint before the blocking web
                ' service calls below.
                Me.Cursor = Cursors.AppStarting
                Application.DoEvents()

                ' Both clients expose the same operations. Every lookup below tries ws first and
                ' falls back to wsAlt only when the first call throws.
                Dim ws As New webservice.dralalio1SoapClient
                Dim wsAlt As New webservice2.dralalio1SoapClient

                Dim NomeConnect As String = ""

                'tenta pegar o codigo do cliente caso nao exista na config
                Try
                    ' The code is fetched only when the stored value is not numeric or is not
                    ' positive. A stored 0 triggers the lookup and a stored 125 skips it. Saving
                    ' the settings means later runs skip the call.
                    If Not IsNumeric(My.Settings.CodigoCliente) OrElse Not My.Settings.CodigoCliente > 0 Then
                        Log.Add("Obtendo o código do cliente", clsLog.TiposLog.BaixaRelevancia)
                        My.Settings.CodigoCliente = ws.PegaCodigoCliente(My.Settings.Cnpj)
                        Log.Add("Código do cliente obtiodo: " & My.Settings.CodigoCliente, clsLog.TiposLog.BaixaRelevancia)
                        My.Settings.Save()
                    End If
                Catch ex As Exception
                    ' The primary failure text is kept so that, if the alternate service also
                    ' fails, both messages go into a single error log entry.
                    Dim MensagemErro As String = ex.Message & If(ex.InnerException IsNot Nothing, ControlChars.NewLine & ex.InnerException.Message, "")
                    Try
                        Log.Add("Obtendo o código do cliente", clsLog.TiposLog.BaixaRelevancia)
                        My.Settings.CodigoCliente = wsAlt.PegaCodigoCliente(My.Settings.Cnpj)
                        Log.Add("Código do cliente obtiodo: " & My.Settings.CodigoCliente, clsLog.TiposLog.BaixaRelevancia)
                        My.Settings.Save()
                    Catch ex2 As Exception
                        Log.Add(MensagemErro & ControlChars.NewLine & ex2.Message & If(ex2.InnerException IsNot Nothing, ControlChars.NewLine & ex2.InnerException.Message, ""), clsLog.TiposLog.Erro)
                    End Try
                End Try

                Try
                    ' The shortcut name is looked up by CNPJ and machine name and joined to the
                    ' local folder. If both services fail, NomeConnect stays empty, and the length
                    ' checks below treat that as no name.
                    NomeConnect = IO.Path.Combine(PastaArquivosDralaLio, ws.PegaNomeAtalho(My.Settings.Cnpj, Environment.MachineName))
                Catch ex As Exception
                    Log.Add("Erro ao obter o nome do atalho a partir do webservice principal." & ex.Message & If(ex.InnerException IsNot Nothing, " | " & ex.InnerException.Message, ""), clsLog.TiposLog.Erro)
                    Try
                        NomeConnect = IO.Path.Combine(PastaArquivosDralaLio, wsAlt.PegaNomeAtalho(My.Settings.Cnpj, Environment.MachineName))
                    Catch ex2 As Exception
                        Log.Add("Erro ao obter o nome do atalho a partir do webservice alternativo." & ex2.Message & If(ex2.InnerException IsNot Nothing, " | " & ex2.InnerException.Message, ""), clsLog.TiposLog.Erro)
                    End Try
                End Try


                ' A download is attempted only when a name was obtained and the file is not
                ' already on disk.
                If NomeConnect.Length > 0 AndAlso Not IO.File.Exists(NomeConnect) Then
                    Try
                        Log.Add("Fazendo download do atalho: " & NomeConnect, clsLog.TiposLog.AltaRelevancia)
                        ' Only the file-name part of NomeConnect is appended to each URL. The
                        ' second URL is handed to FazDownload as its alternate source.
                        Dim url1 As String = "https://www.fornecedor.example/arquivos/" & IO.Path.GetFileName(NomeConnect)
                        Dim url2 As String = "http://backup.fornecedor.example/arquivos/" & IO.Path.GetFileName(NomeConnect)
                        Download.FazDownload(url1, NomeConnect, 5000, url2)
                        Log.Add("Novo connect baixado: " & NomeConnect, clsLog.TiposLog.BaixaRelevancia)
                        ' After a successful download, every other .connect file in the folder is
                        ' deleted, using a case-insensitive comparison. Only the current shortcut
                        ' is left, so the first-file fallback below can pick nothing else. A
                        ' failed delete is logged and the loop continues.
                        If IO.File.Exists(NomeConnect) Then
                            For Each connect As String In IO.Directory.GetFiles(PastaArquivosDralaLio, "*.connect")
                                If Not connect.ToLower = NomeConnect.ToLower Then
                                    Try
                                        IO.File.Delete(connect)
                                        Log.Add("Arquivo apagado: " & connect, clsLog.TiposLog.BaixaRelevancia)
                                    Catch ex As Exception
                                        Log.Add("Erro ao excluir o aruivo " & connect & ": " & ex.Message, clsLog.TiposLog.Erro)
                                    End Try
                                End If
                            Next
                        End If
                    Catch ex As WebException
                        ' Only WebException is caught here, so other exception types raised by the
                        ' download leave this method.
                        Log.Add("Erro ao tentar fazer o download do atalho de conexão:" & ex.Message & If(ex.InnerException IsNot Nothing, " | " & ex.InnerException.Message, ""), clsLog.TiposLog.Erro)
                    End Try
                End If


                ' This fallback covers a missing name and a failed download. GetFiles does not
                ' guarantee an order, so "first" is whichever file it returns first. With no
                ' .connect files, NomeConnect keeps its old value and the existence check below
                ' fails.
                If NomeConnect.Length = 0 OrElse Not IO.File.Exists(NomeConnect) Then
                    'se não obteve o nome do connect ele tenta pegar o primeiro da lista
                    For Each connect As String In IO.Directory.GetFiles(PastaArquivosDralaLio, "*.connect")
                        NomeConnect = connect
                        Exit For
                    Next
                End If

                ' WaitForExit keeps the UI thread blocked until the shortcut's process ends, and
                ' monitoring is started only afterwards.
                If IO.File.Exists(NomeConnect) Then
                    Log.Add("Estabelecendo conexão...", clsLog.TiposLog.AltaRelevancia)
                    Dim oProcess As New Process()
                    Dim oStartInfo As New ProcessStartInfo()
                    oStartInfo.WindowStyle = ProcessWindowStyle.Normal
                    oStartInfo.FileName = NomeConnect
                    oProcess.StartInfo = oStartInfo
                    oProcess.Start()
                    oProcess.WaitForExit()
                    Ge.IniciaMonitoramentoGE()
                Else
                    ' Without a usable shortcut the user is warned and the form is closed.
                    MsgBox("Não foi possível localizar o atalho para conexão.", MsgBoxStyle.Exclamation)
                    Close()
                End If
                Me.Cursor = Cursors.Default
                Application.DoEvents()
            Else
                ' A maintenance stop ends the method silently. Only the "already open" case is
                ' logged.
                If ParadaParaManutencao IsNot Nothing AndAlso ParadaParaManutencao.ParadoParaManutencao Then
                    Exit Sub
                End If
                Log.Add("GE já estava aberto", clsLog.TiposLog.BaixaRelevancia)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unpacks the zip into emails\&lt;zip name without extension&gt; beside the executable. It
    ''' reads headers and body from the .txt files, attaches every other file, sends the message and
    ''' then removes the zip and the extracted folder. Returns True only when clsEmail reports
    ''' success.
    ''' </summary>
    Private Function EnviaEmail(ArquivoZip As String) As Boolean
        Dim enviado As Boolean = False
        Try
            Log.Add("Enviando e-mail do arquivo " & ArquivoZip, clsLog.TiposLog.BaixaRelevancia)
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' Example: for ArquivoZip C:\in\pedido.zip and an executable in C:\app, the folder is
            ' C:\app\emails\pedido.
            Dim PastaEmail As String = IO.Path.Combine(IO.Path.Combine(
                                                       IO.Path.GetDirectoryName(Application.ExecutablePath),
                                                       "emails"),
                                                       IO.Path.GetFileNameWithoutExtension(ArquivoZip))
            Dim Assunto As String = ""
            Dim Mensagem As String = ""
            Dim ListaTo As New List(Of String)
            Dim ListaCopia As New List(Of String)
            Dim ListaAnexos As New List(Of String)
            clsCompactacao.Descompacta(ArquivoZip, PastaEmail, "*.*")
            ' Only the top-level files of the extracted folder are examined; subfolders are
            ' ignored.
            For Each arquivo As String In IO.Directory.GetFiles(PastaEmail)
                If IO.Path.GetExtension(arquivo).ToLower = ".txt" Then
                    Dim Sr As New IO.StreamReader(arquivo, System.Text.Encoding.GetEncoding("iso8859-1"))
                    Dim Linha As String = ""
                    Do While Not Sr.EndOfStream
                        Linha = Sr.ReadLine
                        ' Prefixes are matched case-insensitively. TO and COPY values are split on
                        ' semicolons, so "TO: a@x;b@x" adds two recipients, and repeated lines
                        ' keep appending. A later SUBJECT line overwrites an earlier one. Split
                        ' entries are not trimmed one by one.
                        If Linha.Length > 3 AndAlso Linha.Substring(0, 3).ToUpper = "TO:" Then
                            ListaTo.AddRange(Split(Linha.Substring(3).Trim, ";"))
                        ElseIf Linha.Length > 5 AndAlso Linha.Substring(0, 5).ToUpper = "COPY:" Then
                            ListaCopia.AddRange(Split(Linha.Substring(5).Trim, ";"))
                        ElseIf Linha.Length > 8 AndAlso Linha.Substring(0, 8).ToUpper = "SUBJECT:" Then
                            Assunto = Linha.Substring(8).Trim
                        ElseIf Linha.Length >= 5 AndAlso Linha.Substring(0, 5).ToUpper = "BODY:" Then
                            Mensagem &= Sr.ReadToEnd
                            If Mensagem.Trim.Length = 0 Then
                                Mensagem = ""
                            End If
                        End If
                    Loop
                    Sr.Close()
                    Sr.Dispose()
                Else
                    ' Both branches add the file, so every non-.txt file, HTML included, becomes
                    ' an attachment.
                    If IO.Path.GetExtension(arquivo).ToLower = ".htm" OrElse IO.Path.GetExtension(arquivo).ToLower = ".html" Then
                        ListaAnexos.Add(arquivo)
                    Else
                        ListaAnexos.Add(arquivo)
                    End If
                End If
            Next
            ' A send exception is logged and enviado stays False. Cleanup below runs whether or
            ' not the send succeeded.
            Dim clientEmail As New clsEmail(Me.Handle)
            Try
                enviado = clientEmail.enviaEmail(Assunto, Mensagem, ListaTo, ListaCopia, ListaAnexos, True)
            Catch ex As Exception
                Log.Add("Erro ao enviar o e-mail do arquivo '" & ArquivoZip & "'", clsLog.TiposLog.Erro)
            End Try
            ' The code pauses two seconds before the zip and the extracted files are deleted.
            Thread.Sleep(2000)
            Try
                IO.File.Delete(ArquivoZip)
            Catch ex As Exception
                Log.Add("Erro ao tentar exlcuir o arquivo '" & ArquivoZip & "'", clsLog.TiposLog.Erro)
            End Try
            ' Files are deleted first and then the folder recursively. If either step throws, a
            ' hidden rd /S /Q is started without waiting, so the folder may still exist when the
            ' function returns.
            Try
                For Each arquivo As String In IO.Directory.GetFiles(PastaEmail)
                    IO.File.Delete(arquivo)
                Next
                IO.Directory.Delete(PastaEmail, True)
            Catch ex As Exception
                Try
                    Dim oStartInfo As New ProcessStartInfo("cmd.exe", "/C rd /S /Q """ & PastaEmail & """")
                    oStartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    Process.Start(oStartInfo)
                Catch ex2 As Exception
                    Log.Add("Erro ao tentar exlcuir a pasta '" & PastaEmail & "'", clsLog.TiposLog.Erro)
                End Try
            End Try
        Catch ex As Exception
            ' Any other failure, such as during decompression, is both logged and shown. The
            ' Finally block restores the cursor in every case.
            Log.Add(ex.Message, clsLog.TiposLog.Erro)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            Me.Cursor = Cursors.Default
            Application.DoEvents()
        End Try
        Return enviado
    End Function

    ''' <summary>
    ''' When called on the main thread, RunApp starts itself on a new thread named RunApp and
    ''' returns at once. That thread then invokes the launch back onto the UI thread. ThreadRunApp
    ''' holds the most recently started thread.
    ''' </summary>
    Private Sub RunApp()
        If clsProcessosProgramas.isMainThread Then
            ThreadRunApp = New Threading.Thread(AddressOf RunApp)
            ThreadRunApp.Name = "RunApp"
            ThreadRunApp.Start()
        Else
            Me.Invoke(New MethodInvoker(Sub()
                                            ' GE is launched only when AppPath exists, no
                                            ' maintenance stop is active and GE is not already
                                            ' running. A missing AppPath without maintenance does
                                            ' nothing and logs nothing.
                                            If IO.File.Exists(AppPath) AndAlso
                                                (ParadaParaManutencao Is Nothing OrElse Not ParadaParaManutencao.ParadoParaManutencao) Then
                                                If Not Ge.EmExecucao Then
                                                    Log.Add("Executando o GE...", clsLog.TiposLog.AltaRelevancia)
                                                    Dim oProcess As New Process()
                                                    Dim oStartInfo As New ProcessStartInfo()
                                                    oStartInfo.WindowStyle = ProcessWindowStyle.Maximized
                                                    oStartInfo.FileName = AppPath
                                                    ' The working directory is the ge folder under drive
                                                    ' Z, which MapDrive maps to the client's share.
                                                    oStartInfo.WorkingDirectory = "z:\ge"
                                                    oProcess.StartInfo = oStartInfo
                                                    oProcess.Start()
                                                    'aumenta o tempo de localizacao do ge para 10 segundos
                                                    Ge._TimeoutParaLocalizarGe = 10
                                                    Ge.ReiniciaMonitoramentoGE()
                                                End If
                                            Else
                                                If ParadaParaManutencao IsNot Nothing AndAlso ParadaParaManutencao.ParadoParaManutencao Then
                                                    Log.Add("GE está parado para manutenção.", clsLog.TiposLog.AltaRelevancia)
                                                End If
                                            End If
                                        End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Kills at most one process: the first whose main window title is exactly two characters equal
    ''' to "GE" in any case. Processes without a main window have an empty title and are skipped.
    ''' </summary>
    Private Sub EncerraGE()
        For Each p As Process In Process.GetProcesses
            If Not p.MainWindowTitle = "" AndAlso p.MainWindowTitle.Length = 2 AndAlso p.MainWindowTitle.ToUpper.Substring(0, 2) = "GE" AndAlso Not p.MainWindowTitle.ToUpper.Contains("VISUAL STUDIO") Then
                p.Kill()
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Removes a drive mapping with a hidden "net use X: /delete". It does not wait for the
    ''' process, and the exit code is never checked.
    ''' </summary>
    Private Sub DisconnectDrive(Unidade As Char)
        Dim oProcess As New Process()
        Dim oStartInfo As New ProcessStartInfo()
        oStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        oStartInfo.FileName = "net.exe"
        oStartInfo.Arguments = "use " & Unidade.ToString & ": /delete"
        oProcess.StartInfo = oStartInfo
        oProcess.Start()
    End Sub

    ''' <summary>
    ''' Builds the net use arguments for one of six letters and stores them in CaminhoMapeamento.
    ''' For example, code 00125, letter J and server srv01 give "J: \\srv01\00125\GE\JPG
    ''' /persistent:yes". X maps the shared CEP folder rather than a client folder, and any other
    ''' letter throws.
    ''' </summary>
    Private Sub MapDrive(CodigoCliente As String, Unidade As Char, NomeServidor As String, Optional ExibeErro As Boolean = False)
        If Unidade.ToString.ToUpper = "Z" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\" & CodigoCliente & " /persistent:yes"
        ElseIf Unidade.ToString.ToUpper = "J" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\" & CodigoCliente & "\GE\JPG /persistent:yes"
        ElseIf Unidade.ToString.ToUpper = "N" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\" & CodigoCliente & "\Nfe" & " /persistent:yes"
        ElseIf Unidade.ToString.ToUpper = "S" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\" & CodigoCliente & "\Bancos /persistent:yes"
        ElseIf Unidade.ToString.ToUpper = "T" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\" & CodigoCliente & "\Documentos /persistent:yes"
        ElseIf Unidade.ToString.ToUpper = "X" Then
            CaminhoMapeamento = Unidade & ": \\" & NomeServidor & "\CEP" & " /persistent:yes"
        Else
            Throw New Exception("Unidade não configurada: " & Unidade)
        End If
        Dim oProcess As New Process()
        Dim oStartInfo As New ProcessStartInfo()
        oStartInfo.WindowStyle = ProcessWindowStyle.Hidden
        oStartInfo.FileName = "net.exe"
        oStartInfo.Arguments = "use " & CaminhoMapeamento
        oProcess.StartInfo = oStartInfo
        oProcess.Start()
        ' The wait is capped at 3000 ms. If net use takes longer, the method carries on while the
        ' mapping may still be pending.
        oProcess.WaitForExit(3000)
        ' Only a Z mapping with ExibeErro checks that GE exists at AppPath. The logged path drops
        ' the persistent flag.
        If ExibeErro AndAlso Unidade.ToString.ToUpper = "Z" Then
            If Not IO.File.Exists(AppPath) Then
                Log.Add("GE não encontrado em " & CaminhoMapeamento.Replace("/persistent:yes", ""), True, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens a visible command prompt with no arguments. It runs no command of its own.
    ''' </summary>
    Private Sub ShowMappedDrives()
        Dim oProcess As New Process()
        Dim oStartInfo As New ProcessStartInfo()
        oStartInfo.WindowStyle = ProcessWindowStyle.Normal
        oStartInfo.FileName = "cmd.exe"
        oProcess.StartInfo = oStartInfo
        oProcess.Start()
    End Sub

    ''' <summary>
    ''' Clears Servidores and reads the rows of DralaLioPastas that have no exclusion date. It adds
    ''' one Servidor for the first row whose Pasta equals the client code. Errors are logged, never
    ''' thrown. When nothing was found, the Finally block adds two default servers and sets
    ''' ForcaDesconexaoUnidade.
    ''' </summary>
    Private Sub PegaServidorGE(CodigoCliente As String, Optional OnlineOnly As Boolean = True)
        'carrega na lista 'Servidores' o nome dos servidores em que está hospedado o ge
        Try
            If Servidores.Count > 0 Then
                Log.Add("Limpando lista de servidores obtida previamente...", clsLog.TiposLog.BaixaRelevancia)
                Servidores.Clear()
            End If

            Dim ArquivoServidor As String = ""
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            If IsNumeric(CodigoCliente) Then
                Dim dt As New DataTable
                ' Only positive numeric codes are looked up. "0" leaves the list empty, and the
                ' Finally block adds no defaults for it. A non-numeric code throws, is logged, and
                ' then receives the defaults.
                If Convert.ToInt32(CodigoCliente) > 0 Then
                    Try
                        dt = BancoDados.AbreTabela("DralaLioPastas", "select Servidor, Pasta, ForcaDesconexaoUnidade, DataParada from DralaLioPastas where DataExclusao is null")
                    Catch ex As Exception
                        ' When the query fails, a table with the same four columns is filled from
                        ' the XML file if that file exists. Otherwise the wrapped error goes to
                        ' the outer Catch.
                        If IO.File.Exists(ArquivoServidor) Then
                            dt = New DataTable
                            dt.TableName = "DralaLioPastas"
                            dt.Columns.Add("Servidor", GetType(String))
                            dt.Columns.Add("Pasta", GetType(String))
                            dt.Columns.Add("ForcaDesconexaoUnidade", GetType(Boolean))
                            dt.Columns.Add("DataParada", GetType(Date))
                            dt.ReadXml(ArquivoServidor)
                        Else
                            Throw New Exception("Não foi possível carregar a lista de servidores do DralaLio.", ex)
                        End If
                    End Try
                    ' Pasta is compared as text, so "125" does not match a stored "00125".
                    ' ForcaDesconexaoUnidade is True only when the column's text is "1".
                    If dt.Select("Pasta = '" & CodigoCliente & "'").Length > 0 Then
                        With dt.Select("Pasta = '" & CodigoCliente & "'")(0)
                            Servidores.Add(New Servidor(.Item("Servidor"), .Item("ForcaDesconexaoUnidade").ToString = "1"))
                            Log.Add("Servidor obtido: " & .Item("Servidor"), clsLog.TiposLog.BaixaRelevancia)
                        End With
                    End If
                End If
            Else
                Throw New Exception("Código do cliente não é numérico.")
            End If
        Catch ex As Exception
            Log.Add("Erro ao tentar obter servidores do GE. " & ex.Message & If(ex.InnerException IsNot Nothing, " | " & ex.InnerException.Message, ""), clsLog.TiposLog.Erro)
        Finally
            Me.Cursor = Cursors.Default
            Application.DoEvents()
            ' Defaults are used when the list is empty and the code is either non-numeric or
            ' positive.
            If Servidores.Count = 0 AndAlso (Not IsNumeric(CodigoCliente) OrElse Convert.ToInt32(CodigoCliente) > 0) Then
                Log.Add("Servidores definidos manualmente.", clsLog.TiposLog.BaixaRelevancia)
                Servidores.Add(New Servidor("srv01.example", True))
                Servidores.Add(New Servidor("srv02.example", True))
                ForcaDesconexaoUnidade = True
            End If
        End Try
    End Sub

    ''' <summary>
    ''' The setter accepts only the exact enum member names and throws on anything else. For
    ''' example, Muito_lenta colours the second label red, sets the first to "Muito lenta" and the
    ''' second to "muito lenta". Calls from other threads are marshalled through Invoke, which runs
    ''' this same setter again on the UI thread.
    ''' </summary>
    Private Property QualidadeConexao As String
        Get
            Return lblQualidadeConexao.Text
        End Get
        Set(value As String)
            If clsProcessosProgramas.isMainThread Then
                If value = Qualidades.Sem_Avaliação.ToString Then
                    lblQualidadeConexao2.ForeColor = Color.DarkGray
                ElseIf value = Qualidades.Boa.ToString Then
                    lblQualidadeConexao2.ForeColor = Color.DarkGreen
                ElseIf value = Qualidades.Razoável.ToString Then
                    lblQualidadeConexao2.ForeColor = Color.Orange
                ElseIf value = Qualidades.Lenta.ToString Then
                    lblQualidadeConexao2.ForeColor = Color.DarkOrange
                ElseIf value = Qualidades.Muito_lenta.ToString Then
                    lblQualidadeConexao2.ForeColor = Color.Red
                Else
                    Throw New Exception("Valor inválido para qualidade da conexão: " & value)
                End If
                lblQualidadeConexao.Text = value.Replace("_", " ")
                lblQualidadeConexao2.Text = lblQualidadeConexao.Text.ToLower
            Else
                Me.Invoke(New MethodInvoker(Sub()
                                                QualidadeConexao = value
                                            End Sub))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Loops while monitoring is enabled for the client, the GE monitor is active and GE is
    ''' running. Each pass pings two addresses and records one row per ping in the shared dtPing
    ''' table. The table is saved to a daily XML file in the temp folder, and statistics are sent
    ''' periodically when real-time monitoring is on.
    ''' </summary>
    Private Sub MonitoraQualidadeConexao()

        ' The client code is padded to five digits, so 125 becomes "00125". Monitoring needs
        ' exactly one matching row with the flag "1"; zero or several rows disable it.
        Dim dtCliente As DataTable = BancoDados.AbreTabela("DralaLioClientes", "select * from DralaLioClientes where Codigo = '" & Format(My.Settings.CodigoCliente, "00000") & "'")
        Dim MonitoramentoTempoReal As Boolean = False
        Dim Monitorar As Boolean = True
        If dtCliente.Rows.Count = 1 Then
            Monitorar = dtCliente.Rows(0)("MonitoraQualidadeConexao").ToString = "1"
            MonitoramentoTempoReal = dtCliente.Rows(0)("MonitoramentoTempoReal").ToString = "1"
        Else
            Monitorar = False
        End If

        Dim ArquivoPing As String = ""

        Dim NomeMedia As String = ""

        ' The file name carries the day, for example ~pinggeweb05032024.xml, so each day gets its
        ' own file.
        ArquivoPing = IO.Path.Combine(IO.Path.GetTempPath, "~pinggeweb" & Format(Now, "ddMMyyyy") & ".xml")
        ' dtPing persists across calls and is built only once. Pending statistics are sent first,
        ' with False, and then today's file is reloaded if present. A read error is ignored,
        ' leaving the table empty.
        If dtPing Is Nothing Then
            dtPing = New DataTable
            dtPing.TableName = "ping"
            dtPing.Columns.Add("Data", GetType(Date))
            dtPing.Columns.Add("Endereco", GetType(String))
            dtPing.Columns.Add("Tempo", GetType(Long))
            dtPing.Columns.Add("Mensagem", GetType(String))

            Call EnviaEstatisticasPing(False)

            If IO.File.Exists(ArquivoPing) Then
                Try
                    dtPing.ReadXml(ArquivoPing)
                Catch ex As Exception

                End Try
            End If
        End If
        Dim Enderecos As New List(Of String)
        Enderecos.Add(UrlTS)
        Enderecos.Add("fornecedor.example")

        Do While Monitorar AndAlso Ge.MonitoramentoGeAtivo AndAlso Ge.EmExecucao
            ' On a day change, the rows are cleared and a new file name is used. The previous
            ' day's rows remain only in the old file.
            If Not IO.Path.GetFileNameWithoutExtension(ArquivoPing).Replace("~pinggeweb", "") = Format(Now, "ddMMyyyy") Then
                dtPing.Rows.Clear()
                ArquivoPing = IO.Path.Combine(IO.Path.GetTempPath, "~pinggeweb" & Format(Now, "ddMMyyyy") & ".xml")
            End If
            For Each endereco As String In Enderecos
                Dim Linha As DataRow = dtPing.NewRow
                Linha.Item("Data") = Now
                Linha.Item("Endereco") = endereco
                Try
                    Dim r As PingReply
                    Using p As New Ping
                        ' Send waits at most 3000 ms. A failed status stores its name in Mensagem,
                        ' and an exception stores its message. In both cases Tempo stays empty.
                        r = p.Send(endereco, 3000)
                    End Using
                    If r.Status = IPStatus.Success Then
                        Linha.Item("Tempo") = r.RoundtripTime
                        If endereco = UrlTS Then
                            Call Me.Invoke(New MethodInvoker(Sub()
                                                                 AtualizaQualidadeConexao()
                                                             End Sub))
                        End If
                    Else
                        Linha.Item("Mensagem") = r.Status.ToString
                    End If
                Catch ex As Exception
                    Linha.Item("Mensagem") = ex.Message
                Finally
                    ' The row is added in Finally, so every attempt is recorded whether it
                    ' succeeded or failed. For UrlTS, the quality display is then refreshed on the
                    ' UI thread.
                    dtPing.Rows.Add(Linha)
                    If endereco = UrlTS Then
                        Call Me.Invoke(New MethodInvoker(Sub()
                                                             AtualizaQualidadeConexao()
                                                         End Sub))
                    End If
                End Try
            Next
            ' Each pass adds two rows, so the count reaches a multiple of 12 every six passes, for
            ' example at 12 and 24. After a day change the count restarts from zero.
            If MonitoramentoTempoReal AndAlso dtPing.Rows.Count Mod 12 = 0 Then
                Call EnviaEstatisticasPing(MonitoramentoTempoReal)
            End If
            Try
                ' The whole table is rewritten each pass. If WriteXml throws, the Sleep is skipped
                ' as well, and the next pass starts immediately.
                dtPing.WriteXml(ArquivoPing)
                Thread.Sleep(5000)
            Catch ex As Exception

            End Try
        Loop
    End Sub

End Class
