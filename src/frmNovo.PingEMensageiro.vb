' Keeps a client machine linked to its remote session server and records how good that link is.
' ExecutaMensageiro runs on a worker thread: it fetches the session data from a web service
' (falling back to a second one), builds the MensageiroClient, wires its events, starts the
' quality monitor and connects with growing delays. The event handlers marshal their work onto the
' form's thread with Invoke. Ping rows held in dtPing feed AtualizaQualidadeConexao for the
' on-screen figures, and EnviaEstatisticasPing aggregates them per address and day from temp XML
' files into a database table. UrlTS and lblUsuario, both set after the session data arrives, are
' read by the ping code.
Imports System.ServiceModel
Imports System.Threading
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Management
Imports System.Xml
Imports System.Security.Cryptography
Imports Cassia
Imports System.Runtime.Caching
Imports MySql.Data.MySqlClient

Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

#Region "Códido referente ao logo"



    ''' <summary>
    ''' Exibe as estatísticas de ping. As informações são gravadas na pasta TEMP em um arquivo XML. Essas informações são exibidas na tela de configurações. A cada ping é gravado um registro. Quando o registro é do último ping do dia, que mantemos apenas um registro por dia, por cliente, as estatísticas são enviadas para o servidor.
    ''' </summary>
    Private Sub EnviaEstatisticasPing(EnviaEstatisticaHoje As Boolean)


        ' Path of today's ping file, named with the ddMMyyyy pattern, so each day has exactly one
        ' file name in the TEMP folder.
        Dim Hoje As String = (Path.Combine(Path.GetTempPath(), "~pinggeweb" & Format(Now, "ddMMyyyy") & ".xml"))

        ' The client code is taken from the first five characters of the user label, but only when
        ' that label contains a dot. A label such as "00123.x" gives 123, while a label with no
        ' dot gives -1. If the label is shorter than five characters, or they are not numeric,
        ' this line throws.
        Dim CodCliente As Long = If(lblUsuario.Text.Contains("."), CLng(lblUsuario.Text.Substring(0, 5)), -1)

        ' Tracks, per file, whether its rows could be read and sent. It is reset at the start of
        ' every loop pass.
        Dim decodingErro As Boolean = False

        'Recuperando arquivos temporários e excluindo os arquivos que não são do dia em que foram coletados
        For Each ArquivoTemp As String In Directory.GetFiles(Path.GetTempPath(), "~pinggeweb*.xml")
            decodingErro = False
            ' With EnviaEstatisticaHoje False, every ping file except today's is processed; with
            ' True, only today's is.
            If (ArquivoTemp <> Hoje AndAlso Not EnviaEstatisticaHoje) OrElse (ArquivoTemp = Hoje AndAlso EnviaEstatisticaHoje) Then
                'Lendo o conteúdo do arquivo dos pings
                If ArquivoTemp <> Hoje Then
                    ' Only earlier days' files are read from disk. Rows for today are taken from
                    ' whatever dtPing already holds in memory. ReadXml adds rows to the same
                    ' table, so rows from several files pile up, and the date filter below is what
                    ' keeps each day separate.
                    Try
                        dtPing.ReadXml(ArquivoTemp)
                    Catch ex As Exception
                        decodingErro = True
                        If ArquivoTemp <> Hoje Then
                            ' Only a truncated file, recognised by these localized parser
                            ' messages, is sent for repair. Any other read error deletes the file.
                            If ex.Message.Contains("Fim de arquivo inesperado") OrElse ex.Message.Contains("Fim inesperado da análise") Then

                                ' A repaired file is read again. If the second read fails, the
                                ' file is deleted and its statistics are not sent.
                                If RecuperaArquivoPing(ArquivoTemp) Then
                                    'tentando ler novamente o arquivo que estava corrompido
                                    Try
                                        dtPing.ReadXml(ArquivoTemp)
                                        decodingErro = False
                                    Catch exb As Exception
                                        'erro ao tentar ler o arquivo de ping, desta forma o arquivo é excluído e as estatísticas não são enviadas.
                                        Try
                                            File.Delete(ArquivoTemp)
                                        Catch exc As Exception

                                        End Try
                                    End Try
                                Else
                                    'não deu para recuperar o arquivo de ping

                                End If
                            Else
                                'arquivo de ping com erro, excluindo-o
                                Try
                                    File.Delete(ArquivoTemp)
                                Catch exb As Exception

                                End Try
                            End If
                        End If
                    End Try
                End If
                If Not decodingErro Then
                    Try
                        ' The date is rebuilt from the file name: "~pinggewebDDMMYYYY" becomes
                        ' "DD/MM/YYYY". Convert.ToDateTime then parses it with the current
                        ' culture, so the text must match a day-first date format.
                        Dim DataArquivo As Date = Convert.ToDateTime(Path.GetFileNameWithoutExtension(ArquivoTemp).Replace("~pinggeweb", "").Substring(0, 2) & "/" & _
                                                                     Path.GetFileNameWithoutExtension(ArquivoTemp).Replace("~pinggeweb", "").Substring(2, 2) & "/" & _
                                                                     Path.GetFileNameWithoutExtension(ArquivoTemp).Replace("~pinggeweb", "").Substring(4))

                        'Agrupando pelos endereços coletados nesta data
                        Dim dtURL As DataTable = New DataView(dtPing, "", "", DataViewRowState.CurrentRows).ToTable(True, "Endereco")
                        ' For each distinct address, the rows are limited to the file's day, from
                        ' that day's 00:00 up to, but not including, the next day's 00:00, and
                        ' sorted by Data.
                        For Each drURL As DataRow In dtURL.Rows
                            Dim Filtro As String = "Endereco = '" & drURL("Endereco") & "' and Data >= '" & Format(DataArquivo, "dd/MM/yyyy") & " 00:00:00' and Data < '" & Format(DataArquivo.AddDays(1), "dd/MM/yyyy") & " 00:00:00'"
                            'Convertendo DataView em DataTable
                            Dim dtPingHoje As DataTable = New DataView(dtPing, Filtro, "Data", DataViewRowState.CurrentRows).ToTable
                            If dtPingHoje.Rows.Count > 0 Then

                                ' Filtro is reused as a SQL WHERE clause. It identifies one row
                                ' per URL, client code, day and computer name, and every text
                                ' value in it goes through TextoSql before being concatenated.
                                Filtro = "where URL = '" & TextoSql(drURL("Endereco")) & "' and CodigoCliente = " & CodCliente & " and Data = '" & Format(DataArquivo, "yyyy-MM-dd") & "' and NomeComputador = '" & TextoSql(My.Computer.Name) & "'"
                                'verificando se já existem registros no banco para este dia
                                Dim Sql As String = "select * from DralaLioQualidadeConexao " & Filtro
                                ' The lookup chooses between insert and update, so running this
                                ' again for the same day overwrites the earlier figures instead of
                                ' adding a second row.
                                Dim dtConsulta = BancoDados.AbreTabela("DralaLioQualidadeConexao", Sql)

                                Dim campos As New List(Of String)
                                Dim valores As New List(Of String)
                                If dtConsulta.Rows.Count = 0 Then
                                    campos.Add("URL")
                                    valores.Add("'" & TextoSql(drURL("Endereco")) & "'")

                                    campos.Add("CodigoCliente")
                                    ' The numeric client code goes in unquoted. It is -1 when the
                                    ' user label had no dot.
                                    valores.Add(CodCliente)

                                    campos.Add("Data")
                                    ' DataArquivo comes from a date with no time, so the stored
                                    ' time is always 00:00.
                                    valores.Add("'" & Format(DataArquivo, "yyyy-MM-dd HH:mm") & "'")

                                    campos.Add("NomeComputador")
                                    valores.Add("'" & TextoSql(My.Computer.Name) & "'")

                                    campos.Add("PingsEnviados")
                                    valores.Add(PingsEnviados(dtPingHoje))

                                    campos.Add("PingsRecebidos")
                                    valores.Add(PingsRecebidos(dtPingHoje))

                                    campos.Add("PingsPerdidos")
                                    valores.Add(PingsPerdidos(dtPingHoje))

                                    campos.Add("PingMinimo")
                                    valores.Add(PingMinimo(dtPingHoje))

                                    campos.Add("PingMaximo")
                                    valores.Add(PingMaximo(dtPingHoje))

                                    campos.Add("PingMedio")
                                    valores.Add(PingMedio(dtPingHoje))

                                    campos.Add("Login")
                                    valores.Add("'" & TextoSql(lblUsuario.Text) & "'")

                                    ' Column names and values are joined in the same order, so
                                    ' campos and valores must stay aligned pair by pair.
                                    Sql = "insert into DralaLioQualidadeConexao (" & Join(campos.ToArray, ", ") & ") values (" & Join(valores.ToArray, ", ") & ")"
                                Else
                                    campos.Add("PingsEnviados = " & PingsEnviados(dtPingHoje))
                                    campos.Add("PingsRecebidos = " & PingsRecebidos(dtPingHoje))
                                    campos.Add("PingsPerdidos = " & PingsPerdidos(dtPingHoje))
                                    campos.Add("PingMinimo = " & PingMinimo(dtPingHoje))
                                    campos.Add("PingMaximo = " & PingMaximo(dtPingHoje))
                                    campos.Add("PingMedio = " & PingMedio(dtPingHoje))
                                    campos.Add("Login = '" & TextoSql(lblUsuario.Text) & "'")

                                    ' The update sets only the statistics and the login. The key
                                    ' columns are already fixed by Filtro.
                                    Sql = "update DralaLioQualidadeConexao set " & Join(campos.ToArray, ", ") & " " & Filtro
                                End If
                                ' A failed statement marks the file as not sent and shows the
                                ' failing SQL to the user.
                                If Not BancoDados.ExecutaInstrucaoSQL(Sql, "") Then
                                    decodingErro = True
                                    MsgBox("Ocorreu um erro ao executar a instrução '" & Sql & "'")
                                End If
                            End If

                        Next
                    Catch ex As Exception
                        decodingErro = True
                        MsgBox("Erro ao calculár média de qualidade da conexão. Arquivo: " & ArquivoTemp & vbCrLf & ex.Message)
                    End Try
                End If

                ' The condition holds for either value of decodingErro, so each selected file that
                ' still exists is deleted after its pass.
                If Not decodingErro OrElse decodingErro Then
                    Try
                        File.Delete(ArquivoTemp)
                    Catch ex As Exception
                        MsgBox("Ocorreu um erro ao tentar excluir os arquivo temporário: " & ArquivoTemp)
                    End Try
                End If

            End If
        Next


    End Sub
    Private Shared Function TextoSql(Valor As Object) As String
        ' Nothing and DBNull become an empty string through Convert.ToString. The result is
        ' escaped for use inside a quoted MySQL literal.
        Return MySqlHelper.EscapeString(Convert.ToString(Valor))
    End Function
    Private Function RecuperaArquivoPing(Arquivo As String) As Boolean
        Try
            ' The repaired text is written to a sibling ".tmp" file, which is then copied over the
            ' original.
            Dim ArquivoTemp As String = Path.Combine(Path.GetDirectoryName(Arquivo), Path.GetFileNameWithoutExtension(Arquivo) & ".tmp")
            'Abrindo o arquivo
            Using sr As New StreamReader(Arquivo), sw As New StreamWriter(ArquivoTemp)
                ' Everything after the last "</ping>" is cut off and the closing root tag is
                ' appended. If the file holds no "</ping>", LastIndexOf gives -1, so -1 + 7 keeps
                ' only the first 6 characters. The next ReadXml then fails again and the file is
                ' deleted.
                Dim ConteudoArquivo As String = sr.ReadToEnd
                'Eliminando possíveis caracteres estranhos que impedem a leitura do arquivo (fim da linha)
                ConteudoArquivo = ConteudoArquivo.Substring(0, ConteudoArquivo.LastIndexOf("</ping>") + "</ping>".Length)
                'Adicionando a tag de fim do arquivo
                ConteudoArquivo &= "</DocumentElement>"
                sw.Write(ConteudoArquivo)
                sw.Close()
                sw.Dispose()
                sr.Close()
                sr.Dispose()
            End Using
            ' The original is overwritten and the temp file removed only after both streams are
            ' closed. Any error shows a message and returns False, which leaves the original
            ' untouched.
            File.Copy(ArquivoTemp, Arquivo, True)
            File.Delete(ArquivoTemp)
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Private Sub AtualizaQualidadeConexao()
        Try
            ' Exits quietly when the ping table has not been created yet.
            If dtPing Is Nothing Then Exit Sub
            ' Selects today's rows for the session address in UrlTS, sorted by Data, so the last
            ' row of the view is the most recent ping.
            Dim Filtro As String = "Endereco = '" & UrlTS & "' and Data >= '" & Format(Now, "dd/MM/yyyy") & " 00:00:00' and Data < '" & Format(Now.AddDays(1), "dd/MM/yyyy") & " 00:00:00'"
            Dim dvPing As New DataView(dtPing, Filtro, "Data", DataViewRowState.CurrentRows)
            Dim dtPingHoje As DataTable = dvPing.ToTable
            If dtPingHoje.Select(Filtro).Length > 0 Then

                ' Shows the latest ping's Tempo when it is numeric, and otherwise that row's
                ' Mensagem text.
                lblPing.Text = If(IsNumeric(dvPing(dvPing.Count - 1).Item("Tempo").ToString), dvPing(dvPing.Count - 1).Item("Tempo").ToString, dvPing(dvPing.Count - 1).Item("Mensagem").ToString)

                Dim Media As Integer = 0
                ' An average is computed only when at least 3 pings fall in the last minute. Only
                ' rows with Tempo above 0 count toward it. With too few pings, or none above 0,
                ' Media stays 0 and the rating is Sem_Avaliação.
                If dtPingHoje.Select("Data >= '" & Now.AddMinutes(-1) & "'").Length >= 3 Then
                    If dtPingHoje.Select("Data >= '" & Now.AddMinutes(-1) & "' and Tempo > 0").Length > 0 Then
                        ' Compute returns an object, which is converted to Integer on assignment.
                        ' For example, 25, 40 and 60 average 41.67, which becomes 42 and is rated
                        ' Razoável.
                        Media = dtPingHoje.Compute("avg(Tempo)", "Data >= '" & Now.AddMinutes(-1) & "' and Tempo > 0")
                    End If
                End If
                lblMediaUltimoMinuto.Text = Media
                ' Ratings by average in milliseconds: up to 30 is Boa, up to 50 is Razoável, up to
                ' 120 is Lenta, and above 120 is Muito_lenta.
                If Media = 0 Then
                    QualidadeConexao = Qualidades.Sem_Avaliação.ToString

                ElseIf Media <= 30 Then
                    QualidadeConexao = Qualidades.Boa.ToString

                ElseIf Media <= 50 Then
                    QualidadeConexao = Qualidades.Razoável.ToString

                ElseIf Media <= 120 Then
                    QualidadeConexao = Qualidades.Lenta.ToString

                Else
                    QualidadeConexao = Qualidades.Muito_lenta.ToString

                End If
                lblQualidadeConexao2.Font = New Font(lblQualidadeConexao2.Font.FontFamily, lblQualidadeConexao2.Font.Size, FontStyle.Bold)
                ' Today's totals are computed over the whole day's rows for the address, not just
                ' the last minute.
                lblPingsEnviados.Text = PingsEnviados(dtPingHoje)
                lblPingsRecebidos.Text = PingsRecebidos(dtPingHoje)
                lblPingsPerdidos.Text = PingsPerdidos(dtPingHoje)
                lblPingMinimo.Text = PingMinimo(dtPingHoje)
                lblPingMaximo.Text = PingMaximo(dtPingHoje)
                lblPingMedia.Text = PingMedio(dtPingHoje)
            Else
                ' With no rows for today, every figure shows "-".
                lblQualidadeConexao.Text = "-"
                lblQualidadeConexao2.Text = "-"
                lblPing.Text = "-"
                lblPingsEnviados.Text = "-"
                lblPingsRecebidos.Text = "-"
                lblPingsPerdidos.Text = "-"
                lblPingMinimo.Text = "-"
                lblPingMaximo.Text = "-"
                lblPingMedia.Text = "-"
            End If

        Catch ex As Exception
            ' Errors are only written to debug output, so the labels keep their previous values.
            Debug.WriteLine(ex.Message)
        End Try
    End Sub

#End Region

#Region "Conexão com o servidor de dados"
    ''' <summary>
    ''' Reads the label directly. The setter, however, can be called from worker threads such as the
    ''' connection loop.
    ''' </summary>
    Private Property StatusMensageiro As String
        Get
            Return Me.lblStatusMensageiro.Text
        End Get
        Set(value As String)
            ' When isMainThread reports false, Invoke runs the assignment on the form's thread and
            ' waits for it to finish.
            If clsProcessosProgramas.isMainThread() Then
                lblStatusMensageiro.Text = value
            Else
                Me.Invoke(Sub()
                              lblStatusMensageiro.Text = value
                          End Sub)
            End If
        End Set
    End Property


    Private Sub ExecutaMensageiro(isThread As Boolean)

        ' Does nothing unless the program is running on the client's local machine.
        If LocalExe <> LocalExecutavel.MaquinaLocalCliente Then Exit Sub
        ' Called with False, it only starts a named thread that re-enters this method with True,
        ' so the caller never blocks on the waits below.
        If Not isThread Then
            ctThreadExecutaMensageiro = New Thread(AddressOf ExecutaMensageiro)
            ctThreadExecutaMensageiro.Name = "ExecutaMensageiro"
            ctThreadExecutaMensageiro.Start(True)
        Else
            ' The first phase runs only when no client exists yet, a client code is configured and
            ' ConectaMensageiro is set. It loops until valid session data is received.
            If Mensageiro Is Nothing AndAlso My.Settings.CodigoCliente > 0 AndAlso ConectaMensageiro Then

                Dim DadosCliente As webservice.DadosSessao = Nothing
                ' Tentativa is shared by both retry loops, and each loop resets it.
                Tentativa = 0
                Do
                    Tentativa += 1
                    Dim Segundos As Long = 0
                    ' These waits are in milliseconds. Attempt 1 waits 0, attempts 2–3 wait 3 s,
                    ' attempts 4–5 wait 10 s and attempts 6–10 wait 30 s. Because the loop test is
                    ' Tentativa <= 10, an 11th attempt runs with no wait. That makes up to 11
                    ' tries and 176 s of waiting in total.
                    Select Case Tentativa
                        Case 1
                            Segundos = 0
                        Case 2, 3
                            Segundos = 3000
                        Case 4, 5
                            Segundos = 10000
                        Case 6 To 10
                            Segundos = 30000
                    End Select
                    If Segundos > 0 Then System.Threading.Thread.Sleep(Segundos)

                    StatusMensageiro = "Conectando..."
                    setIcon("conectando")

                    ' From the third attempt on, the notification also asks whether the configured
                    ' CNPJ is correct.
                    ExibeNotificacao(uclNotificacao.TipoNotificacao.ObtendoInformacoesConexao, "Obtendo informações da conexão...", If(Tentativa > 2, "O CNPJ " & FormataCNPJeCPF(My.Settings.Cnpj) & " está correto?", ""), "", False, Nothing, 5, True, False)

                    Dim xGe As New webservice.dralalio1SoapClient
                    Try
                        DadosCliente = xGe.PegaSessaoRDP(My.Settings.CodigoCliente, Environment.MachineName)
                    Catch ex As Exception

                        Dim ErroSessao As String = ex.Message & If(ex.InnerException IsNot Nothing, vbCrLf & ex.InnerException.Message, "")

                        ' If the first service throws, the same call is made on the second
                        ' service. Its fields are copied into the first service's type so the code
                        ' below handles one shape. Mensagem is not copied.
                        Try : Dim xGe2 As New webservice2.dralalio1SoapClient
                            Dim dadosSessao2 As webservice2.DadosSessao = Nothing
                            dadosSessao2 = xGe2.PegaSessaoRDP(My.Settings.CodigoCliente, Environment.MachineName)
                            DadosCliente = New webservice.DadosSessao
                            DadosCliente.NomeUsuario = dadosSessao2.NomeUsuario
                            DadosCliente.NomeServidorTS = dadosSessao2.NomeServidorTS
                            DadosCliente.SessionId = dadosSessao2.SessionId
                            DadosCliente.NomeServidorDados = dadosSessao2.NomeServidorDados
                            DadosCliente.DesktopFolder = dadosSessao2.DesktopFolder
                            DadosCliente.DocumentsFolder = dadosSessao2.DocumentsFolder
                            DadosCliente.DownloadsFolder = dadosSessao2.DownloadsFolder
                            DadosCliente.IP = dadosSessao2.IP
                            DadosCliente.PortaComunicacao = dadosSessao2.PortaComunicacao
                            DadosCliente.URL = dadosSessao2.URL
                        Catch ex2 As Exception
                            ErroSessao = "Erro ao tentar obter os dados da sessão: " & ErroSessao & vbCrLf & ex2.Message & If(ex2.InnerException IsNot Nothing, vbCrLf & ex2.InnerException.Message, "")
                            Log.Add(ErroSessao, clsLog.TiposLog.Erro)
                        End Try

                    End Try

                    ' Session data counts as valid only when NomeServidorTS is present. Otherwise
                    ' the attempt is logged and the loop retries.
                    If DadosCliente IsNot Nothing AndAlso DadosCliente.NomeServidorTS IsNot Nothing Then
                        'Enviando para o BD as informações da sessão
                        Dim ThreadEnviaHistorico As New Thread(Sub() AtualizaDadosAcesso(DadosCliente.SessionId, DadosCliente.NomeUsuario))
                        ThreadEnviaHistorico.Name = "AtualizaDadosAcesso"
                        ThreadEnviaHistorico.Start()
                        ' An empty user name triggers an alert e-mail, but the connection setup
                        ' continues.
                        If DadosCliente.NomeUsuario.Length = 0 Then
                            clsEmail.enviaEmail("info@empresa.example", "suporte@empresa.example", "Erro", "Usuário logado sem as informações de sessão. Cliente: " & My.Settings.CodigoCliente & " - Computador: " & Environment.MachineName, Nothing, "", "", False)
                        End If
                        ' The client is created once, and its handlers are attached here, before
                        ' any Conecta call, so the first connect event is not missed.
                        Mensageiro = New MensageiroClient(DadosCliente.IP, DadosCliente.PortaComunicacao)
                        Mensageiro.DadosConexao.NomeUsuario = DadosCliente.NomeUsuario
                        Mensageiro.DadosConexao.ServidorTS = DadosCliente.NomeServidorTS
                        Mensageiro.DadosConexao.SessionId = DadosCliente.SessionId
                        Mensageiro.DadosConexao.EnderecoIp = ""
                        Mensageiro.DadosConexao.NomeComputador = Environment.MachineName
                        Mensageiro.DadosConexao.ServidorDados = DadosCliente.NomeServidorDados
                        Mensageiro.DadosConexao.DesktopFolder = DadosCliente.DesktopFolder
                        Mensageiro.DadosConexao.DocumentsFolder = DadosCliente.DocumentsFolder
                        Mensageiro.DadosConexao.DownloadsFolder = DadosCliente.DownloadsFolder
                        Mensageiro.DadosConexao.CodigoCliente = My.Settings.CodigoCliente
                        Mensageiro.DadosConexao.VersaoClient = Application.ProductVersion

                        ' UrlTS is the address AtualizaQualidadeConexao filters the ping rows by.
                        UrlTS = DadosCliente.URL

                        ' The labels are updated on the form's thread. lblUsuario gets the session
                        ' user name, which EnviaEstatisticasPing later parses for the client code.
                        Me.Invoke(Sub()
                                      Me.lblServidorDados.Text = Mensageiro.DadosConexao.ServidorDados
                                      Me.lblServidorTS.Text = Mensageiro.DadosConexao.ServidorTS
                                      Me.lblUsuario.Text = Mensageiro.DadosConexao.NomeUsuario
                                  End Sub)

                        AddHandler Mensageiro.OnConnect, AddressOf MensageiroConectado
                        AddHandler Mensageiro.OnDisconnect, AddressOf MensageiroDesconectado
                        AddHandler Mensageiro.StatusAlterado, AddressOf StatusAlterado
                        AddHandler Mensageiro.MensagemRecebida, AddressOf MensagemRecebida
                        AddHandler Mensageiro.OnLostConnection, AddressOf ConexaoPerdida

                        AddHandler Mensageiro.StatusTransferencia, AddressOf RecebendoArquivo
                        AddHandler Mensageiro.ArquivoRecebido, AddressOf ArquivoRecebido
                        AddHandler Mensageiro.TransferenciaCancelada, AddressOf TransferenciaCancelada

                        If LocalExe = LocalExecutavel.MaquinaLocalCliente Then
                            ctThreadMonitoraQualidadeConexao = New Thread(AddressOf MonitoraQualidadeConexao)
                            ctThreadMonitoraQualidadeConexao.Name = "MonitoraQualidadeConexao"
                            ctThreadMonitoraQualidadeConexao.Start()
                        End If

                    Else
                        Dim Erro As String = "Erro ao tentar obter os dados da sessão: " & If(DadosCliente IsNot Nothing, DadosCliente.Mensagem.ToString, "")
                        Log.Add(Erro, clsLog.TiposLog.Erro)
                    End If


                Loop While ((DadosCliente Is Nothing OrElse DadosCliente.NomeServidorTS Is Nothing) AndAlso Tentativa <= 10)

            End If
            ' The second phase runs when a client exists but is neither connected nor connecting.
            ' It uses the same schedule of waits as the first.
            If Mensageiro IsNot Nothing AndAlso (Not Mensageiro.Conectado) AndAlso (Mensageiro.StatusConexao <> clsMensageiro.Status.Conectando) Then
                Tentativa = 0
                Do
                    Tentativa += 1
                    Dim Segundos As Long = 0
                    Select Case Tentativa
                        Case 1
                            Segundos = 0
                        Case 2, 3
                            Segundos = 3000
                        Case 4, 5
                            Segundos = 10000
                        Case 6 To 10
                            Segundos = 30000
                    End Select
                    If Segundos > 0 Then System.Threading.Thread.Sleep(Segundos)


                    ' From the third attempt on, the notification points to outbound TCP port
                    ' 9000.
                    ExibeNotificacao(uclNotificacao.TipoNotificacao.ConectandoMensageiro, "Estabelecendo conexão...", If(Tentativa > 2, "Verifique se o firewall está permitindo conexões de saída na porta TCP 9000.", ""), "", False, Nothing, 5, True, False)
                    Application.DoEvents()

                    ' Conecta runs on its own thread, and this loop waits for that thread to end
                    ' before Conectado is tested again.
                    Dim ct As New Thread(AddressOf Mensageiro.Conecta)
                    ct.Name = "Conecta"
                    ct.Start()
                    Do While ct.IsAlive
                        Application.DoEvents()
                    Loop

                Loop While ((Mensageiro Is Nothing OrElse (Not Mensageiro.Conectado)) AndAlso Tentativa <= 10)
            End If

        End If

    End Sub
    Private Sub EncerraMensageiro()
        ' Aborts the worker only while it is still running, which stops any retry loop in
        ' progress.
        If ctThreadExecutaMensageiro IsNot Nothing AndAlso ctThreadExecutaMensageiro.IsAlive Then ctThreadExecutaMensageiro.Abort()
    End Sub
    Private Sub MensageiroConectado()
        ' All steps run on the form's thread because this handler is raised by the client.
        Me.Invoke(Sub()
                      Me.setIcon("conectado")


                      Me.StatusMensageiro = "Conectado"
                      ' The server name is appended only if the label holds more than dashes and
                      ' spaces. "-" gives just "Conectado", while "TS01" gives "Conectado a TS01".
                      ' When Ge.EmExecucao is false, the status is "?".
                      Status = If(Ge.EmExecucao, "Conectado" & If(Me.lblServidorTS.Text.Replace("-", "").Trim.Length > 0, " a " & Me.lblServidorTS.Text, ""), "?")


                      ' The first control in the notifications panel is cast to frmNotificacoes,
                      ' so that panel's first child must be of that type.
                      Dim MyNotification As frmNotificacoes = pnlNotificacoes.Controls(0)
                      MyNotification.ExcluiNotificacoesTemporarias()
                      AtualizaPastasSincronizadas()


                      'Iniciando thread para o monitoramento de pastas
                      Dim ctMonitoraArquivos As New Thread(AddressOf MonitoraArquivos)
                      ctMonitoraArquivos.Name = "MonitoraArquivos"
                      ctMonitoraArquivos.Start()

                      ReconectaIndefinidamente = True 'somente após a primeira conexão par não ficar tentando infinitamente, meio que burlando o semáforo de bloqueio da conexão

                  End Sub)

    End Sub
    Private Sub MensageiroDesconectado()
        ' Runs on the form's thread. ExecutaMensageiro(False) hands reconnection to a new worker,
        ' so this handler returns at once. Because the client already exists, only the second
        ' phase runs.
        Me.Invoke(Sub()
                      Me.setIcon("desconectado")

                      StatusMensageiro = "Desconectado"

                      If Ge.EmExecucao Then
                          ExecutaMensageiro(False)
                      End If
                      ' File monitoring is flagged off after reconnection has been handed to a new
                      ' thread.
                      MonitorandoArquivos = False

                  End Sub)


    End Sub
    Private Sub ConexaoPerdida()

    End Sub
    Private Sub MensagemRecebida(sender As MensageiroClient, Hora As Date, Mensagem As String)

        Me.Invoke(Sub()


                      Me.ExibeNotificacao(uclNotificacao.TipoNotificacao.Mensagem, Mensagem, "", "Mensageiro", True, Nothing)


                  End Sub)
    End Sub
    Private Sub StatusAlterado(Status As String)


    End Sub

    Private Sub RecebendoArquivo(sender As MensageiroClient, Arquivo As String, Tamanho As Long, Transferido As Long)
        Try
            Me.Invoke(Sub()

                      End Sub)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ArquivoRecebido(sender As MensageiroClient, Arquivo As String, Pasta As PastaMonitorada.TiposPasta, subPasta As String)
        ' The row is added before dtGridArquivos runs, because that method shows the table's last
        ' row.
        Me.Invoke(Sub()
                      Dim dr As DataRow = dtPastas.Rows.Add
                      dr("DataRecebimento") = Now
                      dr("Arquivo") = Arquivo
                      dtGridArquivos()
                  End Sub)
    End Sub

    ' Arquivos recebidos pelo mensageiro
    Private dtPastas As DataTable = NovaTabelaArquivosRecebidos()

    ''' <summary>
    ''' Builds the two-column table for received files: receipt time and file path.
    ''' </summary>
    Private Shared Function NovaTabelaArquivosRecebidos() As DataTable
        Dim dt As New DataTable("ArquivosRecebidos")
        dt.Columns.Add("DataRecebimento", GetType(Date))
        dt.Columns.Add("Arquivo", GetType(String))
        Return dt
    End Function

    ''' <summary>
    ''' Exibe o último arquivo recebido no painel de notificações, com os links para abrir o
    ''' arquivo e a pasta.
    ''' </summary>
    Private Sub dtGridArquivos()
        ' Requires at least one row, because an empty table makes this index -1 and throws.
        Dim dr As DataRow = dtPastas.Rows(dtPastas.Rows.Count - 1)
        ' Shows the file name in the title, the receipt time formatted as dd/MM/yyyy HH:mm:ss, and
        ' passes the full path.
        ExibeNotificacao(uclNotificacao.TipoNotificacao.ArquivoRecebido, "Arquivo recebido: " & Path.GetFileName(dr("Arquivo")), Format(dr("DataRecebimento"), "dd/MM/yyyy HH:mm:ss"), dr("Arquivo"))
    End Sub
    Private Sub TransferenciaCancelada(sender As MensageiroClient, Arquivo As String)
        ' A cancelled transfer pops the last icon from the icon stack.
        removeIcon()
    End Sub

#End Region

#Region "Manipulando icone do mensageiro"
    Private Function currentIcon() As String
        ' pctPrincipal.Tag holds icon names separated by "|", and the last one is current.
        ' "conectado|recebendo" gives "recebendo", and an empty or missing Tag gives "".
        If pctPrincipal.Tag IsNot Nothing AndAlso pctPrincipal.Tag.ToString.Length > 0 Then
            Dim Icones As New List(Of String)
            Icones.AddRange(Split(pctPrincipal.Tag.ToString, "|"))
            Return Icones(Icones.Count - 1)
        Else
            Return ""
        End If
    End Function
    Private Sub removeIcon()

        If pctPrincipal.Tag IsNot Nothing AndAlso pctPrincipal.Tag.ToString.Length > 0 Then
            Dim Icones As New List(Of String)
            Icones.AddRange(Split(pctPrincipal.Tag.ToString, "|"))
            ' Pops the top icon only when another remains, then shows the new top.
            ' "conectado|recebendo" leads to setIcon("conectado"), while a single entry is left as
            ' it is.
            If Icones.Count > 1 Then
                Icones.RemoveAt(Icones.Count - 1)
                setIcon(Icones(Icones.Count - 1))
            End If
        Else
            ' With no icon stack at all, the icon falls back to "conectado".
            setIcon("conectado")
        End If
    End Sub
#End Region

End Class
