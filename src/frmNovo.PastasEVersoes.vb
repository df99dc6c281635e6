Imports Microsoft.Win32
Imports System.Xml
Imports System.IO
Imports System.Management
Imports System.Threading
Imports System.Runtime.InteropServices
Imports MySql.Data.MySqlClient
Imports System.IO.Compression
Imports System.Timers
Imports System.Drawing.Drawing2D
Imports System.Runtime.Caching
Imports System.Net
Imports System.Security.Cryptography
Imports Cassia
Imports System.ServiceModel


Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a status name, in any letter case, to an icon resource and passes the name on. Only
    ''' "downloading" asks the other overload to keep the icon history. Any other name throws, so a
    ''' new status needs a case here before callers use it.
    ''' </summary>
    Private Sub setIcon(ByVal imagem As String)
        Select Case imagem.ToLower
            Case "downloading"
                setIcon(My.Resources.icone_transferindo, imagem, True)
            Case "desconectado"
                setIcon(My.Resources.icone_warning, imagem)
            Case "conectando"
                setIcon(My.Resources.icone_conectando, imagem)
            Case "conectado"
                setIcon(My.Resources.icone_conectado, imagem)
            Case Else
                Throw New Exception("Imagem não configurada: " & imagem)
        End Select
    End Sub
    Private Sub setIcon(ByVal imagem As Icon, Optional ByVal nomeImagem As String = "", Optional ByVal mantemHistoricoIcones As Boolean = False)
        ' NotifyIcon belongs to the UI thread. There the icon is set and DoEvents lets the tray
        ' repaint at once. From a worker thread, such as the file monitor, Invoke re-runs this
        ' same overload on the UI thread and waits for it.
        If clsProcessosProgramas.isMainThread() Then
            Me.NotifyIcon1.Icon = imagem
            System.Windows.Forms.Application.DoEvents()
        Else
            Me.Invoke(Sub() setIcon(imagem, nomeImagem, mantemHistoricoIcones))
        End If
    End Sub

    ''' <summary>
    ''' Tells the server which folder types to monitor, then adds or removes the local Bancos and
    ''' Xml entries in Mensageiro.PastasMonitoradas according to the settings. Nothing happens until
    ''' Mensageiro exists and is connected; MensageiroConectado calls this on each connection.
    ''' </summary>
    Private Sub AtualizaPastasSincronizadas()

        'O envio de mensagem é posterior por causa da inicialização da variável Mensageiro
        If Mensageiro IsNot Nothing Then
            If Mensageiro.Conectado Then
                ' Each message has the form "MonitoraPasta|<folder type>|<True or False>", for
                ' example "MonitoraPasta|Bancos|True".
                Mensageiro.EnviaMensagem(clsMensageiro.Mensagens.MonitoraPasta.ToString & "|" & PastaMonitorada.TiposPasta.Desktop.ToString & "|" & My.Settings.SincronizarDesktop)
                Mensageiro.EnviaMensagem(clsMensageiro.Mensagens.MonitoraPasta.ToString & "|" & PastaMonitorada.TiposPasta.Documentos.ToString & "|" & My.Settings.SincronizarDesktop)
                Mensageiro.EnviaMensagem(clsMensageiro.Mensagens.MonitoraPasta.ToString & "|" & PastaMonitorada.TiposPasta.Downloads.ToString & "|" & My.Settings.SincronizarDesktop)
                Mensageiro.EnviaMensagem(clsMensageiro.Mensagens.MonitoraPasta.ToString & "|" & PastaMonitorada.TiposPasta.Bancos.ToString & "|" & My.Settings.SincronizarBancos)

                ' A lista é percorrida pela thread de monitoramento: alterada sob a sua trava
                SyncLock Mensageiro.PastasMonitoradas
                    If My.Settings.SincronizarBancos Then
                        ' Only .RET files are picked up for the bank folder. The extension is
                        ' upper case because MonitoraArquivos compares it against the upper-cased
                        ' file extension.
                        Dim bccExtensoes As New List(Of String)
                        bccExtensoes.Add(".RET")
                        Mensageiro.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Bancos, My.Settings.PastaBancos, bccExtensoes))
                    Else
                        ' Removing from a list while For Each walks it would throw on the next
                        ' step, so the loop stops right after the first match. The match compares
                        ' folder paths ignoring case.
                        For Each p As PastaMonitorada In Mensageiro.PastasMonitoradas
                            If p.TipoPasta = PastaMonitorada.TiposPasta.Bancos AndAlso p.PastaServidor.ToLower = My.Settings.PastaBancos.ToLower Then
                                Mensageiro.PastasMonitoradas.Remove(p)
                                Exit For
                            End If
                        Next
                    End If

                    If My.Settings.SincronizarNfe Then
                        ' NF-e folders watch .XML files only, stored in upper case for the same
                        ' comparison.
                        Dim nfeExtensoes As New List(Of String)
                        nfeExtensoes.Add(".XML")
                        Mensageiro.PastasMonitoradas.Add(New PastaMonitorada(PastaMonitorada.TiposPasta.Xml, My.Settings.PastaNfe, nfeExtensoes))
                    Else
                        For Each p As PastaMonitorada In Mensageiro.PastasMonitoradas
                            If p.TipoPasta = PastaMonitorada.TiposPasta.Xml AndAlso p.PastaServidor.ToLower = My.Settings.PastaNfe.ToLower Then
                                Mensageiro.PastasMonitoradas.Remove(p)
                                ' Exit Sub leaves the method and releases the SyncLock on the way
                                ' out. Nothing follows the Xml block, so this ends the same way
                                ' Exit For would.
                                Exit Sub
                            End If
                        Next
                    End If
                End SyncLock
            End If
        End If

    End Sub

    ''' <summary>
    ''' Creates each name in SubPastas as a folder under PastaBase. Names already present are left
    ''' as they are, and an empty list creates nothing.
    ''' </summary>
    Private Sub CriaEstruturaPastas(ByVal PastaBase As String, ByVal SubPastas As List(Of String))
        For Each pasta As String In SubPastas
            Dim NovaPasta As String = Path.Combine(PastaBase, pasta)
            If Not Directory.Exists(NovaPasta) Then
                Directory.CreateDirectory(NovaPasta)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Walks up through missing parents by recursion and creates them from the top down. For
    ''' example, "C:\A\B\C" with only "C:\A" present creates B and then C.
    ''' </summary>
    Private Sub CriaPasta(ByVal Pasta As String)
        If Not Directory.Exists(Pasta) Then
            Dim PastaPai As String = New DirectoryInfo(Pasta).Parent.FullName
            If Not Directory.Exists(PastaPai) Then
                CriaPasta(PastaPai)
            End If
            Directory.CreateDirectory(Pasta)
        End If
    End Sub

#Region "Monitoramento de arquivos"
    ''' <summary>
    ''' Runs on its own thread and sends every file found in the monitored folders about once a
    ''' second. MensageiroDesconectado clears MonitorandoArquivos, but the flag is read only after a
    ''' full pass and the one-second pause, so the thread ends within that time.
    ''' </summary>
    Friend Sub MonitoraArquivos()
        MonitorandoArquivos = True
        Do
            If Mensageiro IsNot Nothing Then
                If Mensageiro.Conectado Then
                    Try
                        ' Percorre uma cópia tirada sob a trava: as configurações podem alterar a lista
                        Dim Pastas As PastaMonitorada()
                        SyncLock Mensageiro.PastasMonitoradas
                            Pastas = Mensageiro.PastasMonitoradas.ToArray
                        End SyncLock
                        ' A failure in any folder, such as a missing path, also ends the pass for
                        ' the remaining folders. The empty Catch keeps the thread alive, and the
                        ' next pass starts over from the first folder.
                        For Each p As PastaMonitorada In Pastas
                            MonitoraArquivos(p, Mensageiro)
                        Next
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The pause also runs while disconnected, so the loop does not spin.
            Thread.Sleep(1000)
        Loop While MonitorandoArquivos
    End Sub
    ''' <summary>
    ''' Sends each file of one folder that matches a monitored extension, then recurses into
    ''' subfolders. subPasta carries the path relative to the top folder so the receiving side can
    ''' place the file in the same subtree.
    ''' </summary>
    Friend Sub MonitoraArquivos(ByVal Pasta As PastaMonitorada, ByVal Cliente As MensageiroClient, Optional ByVal subPasta As String = "")
        For Each extensao As String In Pasta.ExtensoesMonitoradas
            ' "*" means any extension; otherwise ".RET" becomes the pattern "*.RET".
            If extensao = "*" Then
                extensao = "*.*"
            Else
                extensao = "*" & extensao
            End If
            ' GetFiles throws when PastaServidor does not exist, which ends the current pass in
            ' the looping caller.
            For Each Arquivo As String In Directory.GetFiles(Pasta.PastaServidor, extensao)
                ' ArquivosExcluidos is compared against the lower-cased file name and
                ' ExtensoesExcluidas against the upper-cased extension, so entries must be stored
                ' in those cases to match.
                If Pasta.ArquivosExcluidos.Contains(Path.GetFileName(Arquivo).ToLower) OrElse Pasta.ExtensoesExcluidas.Contains(Path.GetExtension(Arquivo).ToUpper) Then
                    Continue For
                End If
                ' The exact extension test is repeated because a Windows search pattern with a
                ' three-letter extension also matches longer ones. For example, "*.XML" also
                ' returns "a.XMLX", and this check drops it.
                If Pasta.ExtensoesMonitoradas.Contains("*") OrElse Pasta.ExtensoesMonitoradas.Contains(Path.GetExtension(Arquivo).ToUpper) Then
                    Try
                        ' The "downloading" icon is shown during each send, and removeIcon in
                        ' Finally takes it away even when EnviaArquivo throws. A failure is logged
                        ' and the remaining files are still tried.
                        setIcon("downloading")
                        Cliente.EnviaArquivo(Arquivo, Pasta.TipoPasta.ToString, Pasta.ApagaArquivosAposTransferencia, subPasta)
                        ' Sends are paced at about one file per second, on top of the one-second
                        ' pause between passes.
                        Thread.Sleep(1000)
                    Catch ex As Exception
                        Log.Add("Erro ao enviar o arquivo " & Arquivo & ": " & ex.Message, clsLog.TiposLog.Erro)
                    Finally
                        removeIcon()
                    End Try
                End If
            Next

        Next
        If Pasta.IncluiSubpastas Then
            For Each sub_pasta As String In Directory.GetDirectories(Pasta.PastaServidor)
                ' Builds the relative path by cutting the parent path and its separator off the
                ' child path. With top folder "C:\X" and child "C:\X\A", subPasta becomes "A"; one
                ' level down, child "C:\X\A\B" gives "A\B". The new entry keeps the type and
                ' monitored extensions of its parent.
                MonitoraArquivos(New PastaMonitorada(Pasta.TipoPasta, sub_pasta, Pasta.ExtensoesMonitoradas), Cliente, (If(subPasta.Length > 0, subPasta & "\", "")) & sub_pasta.Substring(Pasta.PastaServidor.Length + 1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists the server path of every monitored folder with any "$" removed; the sender argument is
    ''' not read.
    ''' </summary>
    Private Function PegaListaPastasMonitoradas(ByVal sender As MensageiroClient) As List(Of String)
        Dim Pastas As New List(Of String)
        For Each Pasta As PastaMonitorada In Mensageiro.PastasMonitoradas
            Pastas.Add(Pasta.PastaServidor.Replace("$", ""))
        Next
        Return Pastas
    End Function
#End Region

#Region "Versões"

    'Verifica se há atualizações e faz o download, se necessário
    Private Sub VerificaAtualizacoes(Optional ByVal AtualizacaoLocal As Boolean = False)
        ' With AtualizacaoLocal the version check is skipped and the update always proceeds. It
        ' uses the executable already at ArquivoUpdate instead of downloading one.
        Try
            Log.Add("Procurando atualizações", clsLog.TiposLog.AltaRelevancia)
            Me.Cursor = Cursors.WaitCursor
            Dim Atualiza As Boolean = False
            If AtualizacaoLocal Then
                Atualiza = True
            Else
                ' Without the configuration file no version check is made. The file is downloaded
                ' and, if that works, the program restarts to read it. If the download fails,
                ' Atualiza stays False and the method only logs that no update was found.
                If Not File.Exists(ArquivoConfig) Then
                    If Download.FazDownload(UrlArquivoConfig, ArquivoConfig, 5000, UrlAlternativaArquivoConfig) Then
                        ' Application.Restart starts a new instance; End then stops this process
                        ' immediately, so nothing after it runs in the old one.
                        Application.Restart()

                        Me.Close()
                        End
                    End If
                Else
                    Try
                        ' VerificaSePrecisaAtualizar catches its own errors and returns False, so
                        ' this Catch sees only what escapes it.
                        Atualiza = VerificaSePrecisaAtualizar()
                    Catch ex As Exception
                        Throw New Exception(ex.Message)
                    End Try
                End If
            End If

            ' Under a debugger the update runs only if the user answers Yes.
            If Debugger.IsAttached AndAlso Atualiza Then
                If MsgBox("Deseja atualizar o sistema?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Atualiza = False
                End If
            End If

            If Atualiza Then
                If Not AtualizacaoLocal Then
                    Log.Add("Atualizando o sistema" & If(AtualizacaoLocal, " (movendo de pasta)", ""), clsLog.TiposLog.AltaRelevancia)
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' The updater is downloaded only when the file is missing. The File.Exists test
                ' further down decides whether the update can go on.
                If Not File.Exists(ArquivoAutoUpdate) Then
                    Log.Add("Baixando " & UrlArquivoAutoUpdate & " para " & ArquivoAutoUpdate, clsLog.TiposLog.AltaRelevancia)
                    Download.FazDownload(UrlArquivoAutoUpdate, ArquivoAutoUpdate, 10000, UrlAlternativaArquivoAutoUpdate)
                    Log.Add(ArquivoAutoUpdate & " baixado", clsLog.TiposLog.BaixaRelevancia)
                End If
                If Not AtualizacaoLocal Then
                    If Not Directory.Exists(Path.GetDirectoryName(ArquivoUpdate)) Then
                        Log.Add("Criando pasta " & Path.GetDirectoryName(ArquivoUpdate), clsLog.TiposLog.BaixaRelevancia)
                        Directory.CreateDirectory(Path.GetDirectoryName(ArquivoUpdate))
                    End If
                    Log.Add("Baixando " & UrlArquivoExe & " para " & ArquivoUpdate, clsLog.TiposLog.AltaRelevancia)
                    ' A failed executable download throws, and the outer Catch logs it without
                    ' closing the program.
                    If Not Download.FazDownload(UrlArquivoExe, ArquivoUpdate, 10000, UrlAlternativaArquivoExe) Then
                        Throw New Exception("Não foi possível fazer o download de " & UrlArquivoExe)
                    End If
                    Log.Add(ArquivoUpdate & " baixado", clsLog.TiposLog.BaixaRelevancia)
                End If
                ' On a local update on the client machine, a shortcut named after the executable
                ' is created next to ArquivoUpdate. It points to the same file name inside
                ' PastaArquivosDralaLio.
                If AtualizacaoLocal AndAlso LocalExe = LocalExecutavel.MaquinaLocalCliente Then
                    Log.Add("Criando atalho no desktop", clsLog.TiposLog.BaixaRelevancia)
                    Dim atalho As String = Path.Combine(Path.GetDirectoryName(ArquivoUpdate), Path.GetFileNameWithoutExtension(ArquivoUpdate) & ".lnk")
                    clsProcessosProgramas.CreateShortCut(atalho, Path.Combine(PastaArquivosDralaLio, Path.GetFileName(ArquivoUpdate)), "")
                End If

                If File.Exists(ArquivoAutoUpdate) Then
                    Dim ProcessoNovoUpdate As New Process
                    Dim dadosUpdate As New ProcessStartInfo
                    dadosUpdate.WindowStyle = ProcessWindowStyle.Normal
                    dadosUpdate.FileName = ArquivoAutoUpdate

                    ' Each switch is quoted as a whole so paths with spaces survive. An example
                    ' result is "/origem: C:\t\n.exe" "/destino: C:\d" "/start: C:\d\n.exe a b",
                    ' where "a b" are the current parametros; /nodelete is appended on the
                    ' terminal server.
                    dadosUpdate.Arguments = """/origem: " & ArquivoUpdate & """ " & """/destino: " & PastaArquivosDralaLio & """ " & """/start: " & ArquivoExe & " " & Join(parametros.ToArray, " ") & """" & If(LocalExe = LocalExecutavel.ServidorTS, " /nodelete", "")
                    ProcessoNovoUpdate.StartInfo = dadosUpdate
                    Log.Add("Executando o atualizador: " & dadosUpdate.FileName & " " & dadosUpdate.Arguments, clsLog.TiposLog.BaixaRelevancia)
                    'requer permissão de administrador no win7
                    ProcessoNovoUpdate.Start()
                    Log.Add("Fechando o sistema para aplicar atualizações", clsLog.TiposLog.AltaRelevancia)
                    ' The program closes right after starting the updater so that the running
                    ' executable can be replaced.
                    FinalizaAplicacao()
                Else
                    Throw New Exception("Arquivo não encontrado: " & ArquivoAutoUpdate)
                End If
            Else
                Log.Add("Nenhuma atualização encontrada", clsLog.TiposLog.BaixaRelevancia)
            End If
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' Any error in the process, including a missing updater, is only logged, and the
            ' program keeps running its current version.
            Log.Add(ex.Message & If(ex.InnerException Is Nothing, "", vbNewLine & ex.InnerException.Message), clsLog.TiposLog.Erro)
        Finally
            Me.Cursor = Cursors.Default
            System.Windows.Forms.Application.DoEvents()
        End Try
    End Sub

    Private Function VerificaSePrecisaAtualizar() As Boolean
        Try
            Dim versaoOnline = PegaVersaoSite()
            Dim versaoLocal = System.Windows.Forms.Application.ProductVersion
            Dim Result As Boolean = False
            If versaoOnline.Trim.Length >= 7 Then
                If PegaSubVersao(versaoLocal, 0) < PegaSubVersao(versaoOnline, 0) Then
                    Result = True
                Else
                    If PegaSubVersao(versaoLocal, 0) = PegaSubVersao(versaoOnline, 0) AndAlso PegaSubVersao(versaoLocal, 1) < PegaSubVersao(versaoOnline, 1) Then
                        Result = True
                    Else
                        If PegaSubVersao(versaoLocal, 0) = PegaSubVersao(versaoOnline, 0) AndAlso PegaSubVersao(versaoLocal, 1) = PegaSubVersao(versaoOnline, 1) AndAlso PegaSubVersao(versaoLocal, 2) < PegaSubVersao(versaoOnline, 2) Then
                            Result = True
                        Else
                            If PegaSubVersao(versaoLocal, 0) = PegaSubVersao(versaoOnline, 0) AndAlso PegaSubVersao(versaoLocal, 1) = PegaSubVersao(versaoOnline, 1) AndAlso PegaSubVersao(versaoLocal, 2) = PegaSubVersao(versaoOnline, 2) AndAlso PegaSubVersao(versaoLocal, 3) < PegaSubVersao(versaoOnline, 3) Then
                                Result = True
                            End If
                        End If
                    End If
                End If
            End If
            Return Result
        Catch ex As Exception
            ' A version with fewer than four parts, or with a non-numeric part, throws in
            ' PegaSubVersao and lands here, so the answer is no update.
            Log.Add(ex.Message & If(ex.InnerException Is Nothing, "", vbNewLine & ex.InnerException.Message), clsLog.TiposLog.MediaRelevancia)
            Return False
        End Try
    End Function

    Private Function PegaVersaoSite() As String
        Try
            ' The backup address is tried only when the first request throws. A first reply that
            ' fails the format test returns "" without trying the backup.
            Return PegaVersaoSite("https://downloads.example/arquivos/Dralalio.exe.info")
        Catch ex As Exception
            Try
                Return PegaVersaoSite("http://backup.downloads.example/arquivos/Dralalio.exe.info")
            Catch ex2 As Exception
                Log.Add("Erro ao tentar obter a versão do Dralalio.exe do site: " & ex.Message & If(ex.InnerException Is Nothing, "", vbNewLine & ex.InnerException.Message) & " | " & ex2.Message, clsLog.TiposLog.MediaRelevancia)
                Return ""
            End Try
        End Try

    End Function
    Private Function PegaVersaoSite(ByVal URL As String) As String
        Try
            Using cliente As New Net.WebClient
                Dim sys As String = cliente.DownloadString(URL)
                ' The reply is accepted only if it is at most 15 characters long and is numeric
                ' once the dots are removed. Line breaks are stripped from the returned text.
                If sys.Length <= 15 AndAlso IsNumeric(sys.Replace(".", "")) Then
                    Return sys.Replace(vbNewLine, "")
                End If
                Return ""
            End Using
        Catch ex As Exception
            ' Rethrown so that the caller's Catch can fall back to the other address.
            Throw New Exception(ex.Message, ex.InnerException)
        End Try
    End Function

    Private Function PegaSubVersao(ByVal Versao As String, ByVal Indice As Integer) As Integer
        Return Convert.ToInt32(Versao.Split("."c)(Indice))
    End Function

    ''' <summary>
    ''' XML may be a file path or the XML text itself. An existing file is parsed with XmlDocument;
    ''' any other string is searched as plain text.
    ''' </summary>
    Function PegaConteudoTag(ByVal XML As String, ByVal Tag As String, Optional ByVal TagPai As String = "") As String
        Dim xmlRetornado As String = ""
        If File.Exists(XML) Then
            Dim Doc As New XmlDocument
            Doc.Load(XML)
            Return PegaConteudoTag(Doc, Tag, TagPai)
        Else
            ' The plain-text search cannot see parent elements, so TagPai is refused there.
            If TagPai.Length > 0 Then
                Throw New Exception("Não é possível especificar a TagPai ao pesquisar em uma string de texto. Utilize a pesquisa em um arquivo XML para isso.")
            End If
            ' The tag may be passed with or without angle brackets, so "versao" becomes
            ' "<versao>". An empty Tag throws at Substring.
            If Tag.Substring(0, 1) <> "<" Then
                Tag = "<" & Tag & ">"
            End If
            ' The result runs from the end of the first opening tag to the start of the last
            ' closing tag. For example, in "<a><v>1</v><v>2</v></a>" with Tag "v" it is
            ' "1</v><v>2". A tag that is not present returns "".
            If XML.Contains(Tag) Then
                Dim fimTag As String = "</" & Tag.Substring(1)
                xmlRetornado = XML.Substring(XML.IndexOf(Tag) + Tag.Length)
                xmlRetornado = xmlRetornado.Substring(0, xmlRetornado.LastIndexOf(fimTag))
            End If
            Return xmlRetornado
        End If
    End Function
    ''' <summary>
    ''' Returns the InnerXml of the first element named Tag whose parent is named TagPai, or of the
    ''' first such element when TagPai is empty. Child markup is kept, and no match returns "".
    ''' </summary>
    Function PegaConteudoTag(ByVal XML As XmlDocument, ByVal Tag As String, Optional ByVal TagPai As String = "") As String
        For Each n As XmlNode In XML.GetElementsByTagName(Tag)
            If TagPai.Length = 0 OrElse n.ParentNode.Name = TagPai Then
                Return n.InnerXml
            End If
        Next
        Return ""
    End Function

#End Region

    ''' <summary>
    ''' Hooks the painting of the right panel so that pnlFerramentas gets a drop shadow; Refresh
    ''' makes it paint at once.
    ''' </summary>
    Private Sub AdicionaSombras()
        AddHandler SplitContainer1.Panel2.Paint, AddressOf container_Paint
        shadowControls.Add(pnlFerramentas)
        Me.Refresh()
    End Sub
    Private Sub container_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' The splitter is reset on every paint so the right-hand panel keeps pnlFerramentas' width
        ' plus 10 pixels. For example, a 1000-pixel container with a 200-pixel panel puts the
        ' splitter at 790.
        SplitContainer1.SplitterDistance = SplitContainer1.Width - pnlFerramentas.Width - 10

        Dim container As Control = CType(sender, Control)
        ' shadowBmp is reused between paints. It is replaced, and the old one disposed, when its
        ' size differs from the form's size; the new bitmap takes the container's size.
        If shadowBmp Is Nothing OrElse shadowBmp.Size <> Me.Size Then
            If shadowBmp IsNot Nothing Then
                shadowBmp.Dispose()
            End If
            shadowBmp = New Bitmap(container.Width, container.Height, Imaging.PixelFormat.Format32bppArgb)
        End If
        ' The white-filled bitmap is drawn first as the panel background, and each shadow is drawn
        ' over it.
        ClearShadow(shadowBmp)
        e.Graphics.DrawImage(shadowBmp, New Point(0, 0))

        For Each ctrl As Control In shadowControls
            ' Only visible controls placed directly in the painted panel get a shadow, since their
            ' Location is in that panel's coordinates.
            If ctrl.Visible AndAlso ctrl.Parent Is sender Then
                Using gp As New GraphicsPath()
                    gp.AddRectangle(New Rectangle(ctrl.Location.X, ctrl.Location.Y, ctrl.Size.Width, ctrl.Size.Height))
                    DrawShadowSmooth(gp, 70, 60, shadowBmp)
                End Using
                e.Graphics.DrawImage(shadowBmp, New Point(0, 0))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Strokes the path with ever thinner pens, from radius pixels down to 1, while alpha grows
    ''' quadratically: after k steps it is r·k(k−1)/2. With intensity 70 and radius 60, r ≈ 0.039,
    ''' and the last 1-pixel stroke has alpha about 66, so the shadow darkens toward the rectangle's
    ''' edge. Alpha stays below intensity, so an intensity up to 255 keeps Color.FromArgb in range.
    ''' </summary>
    Private Shared Sub DrawShadowSmooth(ByVal gp As GraphicsPath, ByVal intensity As Integer, ByVal radius As Integer, ByVal dest As Bitmap)
        Using g As Graphics = Graphics.FromImage(dest)
            g.Clear(Color.Transparent)
            ' With SourceCopy, each narrower stroke replaces the pixels of the wider one beneath
            ' instead of blending with them, so each ring keeps exactly its own alpha.
            g.CompositingMode = CompositingMode.SourceCopy
            Dim a As Double = 0
            Dim b As Double = 0
            Dim r As Double = intensity / radius / (radius / 2)

            For i As Integer = radius To 1 Step -1
                Using pen As New Pen(Color.FromArgb(CInt(a), 0, 0, 0), CSng(i))
                    pen.LineJoin = LineJoin.Round
                    g.DrawPath(pen, gp)
                End Using
                a += b
                b += r
            Next
        End Using
    End Sub
    ''' <summary>
    ''' Fills the whole bitmap with opaque white.
    ''' </summary>
    Private Shared Sub ClearShadow(ByVal dest As Bitmap)
        Using g As Graphics = Graphics.FromImage(dest)
            g.Clear(Color.White)
        End Using
    End Sub


    ''' <summary>
    ''' Creates the notification form once, as a child of pnlNotificacoes, and reuses it afterwards.
    ''' TopLevel False is required to place a Form inside a panel, and other code reads the form
    ''' back as Controls(0).
    ''' </summary>
    Private Sub ExibeNotificacoes()
        If clsProcessosProgramas.isMainThread() Then
            Dim frm As frmNotificacoes
            If pnlNotificacoes.Controls.Count = 0 Then
                frm = New frmNotificacoes(Me)
                frm.TopLevel = False
                frm.Dock = DockStyle.Fill
                pnlNotificacoes.Controls.Add(frm)
                frm.Show()
            Else
                frm = pnlNotificacoes.Controls(0)
            End If
            ExibePanel(pnlNotificacoes)
        Else
            Me.Invoke(Sub() ExibeNotificacoes())
        End If
    End Sub
    Private Sub ExibeNotificacao(ByVal Titulo As String, ByVal Mensagem As String, ByVal timeout As Integer, Optional ByVal icone As ToolTipIcon = ToolTipIcon.Info)
        ' ShowBalloonTip throws for empty text, so a title with no message is shown as the text
        ' under an empty title.
        If Titulo.Length > 0 AndAlso Mensagem.Length = 0 Then
            NotifyIcon1.ShowBalloonTip(timeout, Mensagem, Titulo, icone)
        Else
            NotifyIcon1.ShowBalloonTip(timeout, Titulo, Mensagem, icone)
        End If

    End Sub
    ''' <summary>
    ''' Optionally shows a balloon, makes sure the embedded notification form exists, and adds an
    ''' entry to it. File-sent titles lose their fixed prefix so only the file name is listed. Calls
    ''' from worker threads are re-run on the UI thread with Invoke.
    ''' </summary>
    Private Sub ExibeNotificacao(ByVal Tipo As uclNotificacao.TipoNotificacao, ByVal Titulo As String, ByVal Mensagem As String, Optional ByVal Arquivo As String = "", Optional ByVal ExibeTooltip As Boolean = True, Optional ByVal Imagem As Bitmap = Nothing, Optional ByVal Ordem As Integer = 5, Optional ByVal NotificacaoTemporaria As Boolean = False, Optional ByVal ExibePanelNotificacoes As Boolean = False)
        If clsProcessosProgramas.isMainThread() Then
            If ExibeTooltip Then
                ExibeNotificacao(Titulo, Mensagem, 5000, ToolTipIcon.Info)
            End If
            If pnlNotificacoes.Controls.Count = 0 Then
                ExibeNotificacoes()
            Else

            End If
            ' After the step above, Controls(0) is the notification form, so the cast holds.
            Dim frmNot As frmNotificacoes = pnlNotificacoes.Controls(0)
            frmNot.AdicionaNotificacao(Tipo, If(Tipo = uclNotificacao.TipoNotificacao.ArquivoEnviado, Titulo.Replace("Arquivo enviado para o servidor: ", ""), Titulo), Mensagem, Arquivo, Imagem, Ordem, NotificacaoTemporaria)
            If ExibePanelNotificacoes Then
                ExibeForm(True, pnlNotificacoes)
            End If
        Else
            Me.Invoke(Sub() ExibeNotificacao(Tipo, Titulo, Mensagem, Arquivo, ExibeTooltip, Imagem, Ordem, NotificacaoTemporaria, ExibePanelNotificacoes))
        End If
    End Sub
    ''' <summary>
    ''' Clicking a balloon opens the notification panel. If the panel became visible and holds the
    ''' form, its newest entry is selected.
    ''' </summary>
    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        ExibeForm(True, pnlNotificacoes)
        If pnlNotificacoes.Visible AndAlso pnlNotificacoes.Controls.Count >= 1 Then
            Dim frmNot As frmNotificacoes = pnlNotificacoes.Controls(0)
            frmNot.SelecionaUltimaNotificacao()
        End If
    End Sub

    ''' <summary>
    ''' Runs only on the terminal server and never under a debugger. It inserts one row into
    ''' DralaLioAcessos for the new session, trying up to five times; success sets Tentativas to 999
    ''' to leave the loop at once.
    ''' </summary>
    Private Sub RegistraLoginOLD1()
        If Debugger.IsAttached Then
            Exit Sub
        End If
        If LocalExe = LocalExecutavel.ServidorTS Then
            Dim Tentativas As Integer = 0
            Do
                Tentativas += 1
                Try
                    Log.Add("Registrando o login...", clsLog.TiposLog.BaixaRelevancia)
                    Dim dadosSessao As ITerminalServicesSession = SessionInfo.DadosSessao
                    ' Missing session data is only logged. The row is still written, without the
                    ' client fields when dadosSessao is Nothing.
                    If dadosSessao Is Nothing OrElse dadosSessao.ClientName.Trim.Length = 0 Then
                        Log.Add("Erro ao obter dados da sessão do usuário " & Environment.UserName, clsLog.TiposLog.Erro)
                    End If
                    ' The query loads the user's open sessions, with doubled quotes escaping the
                    ' login. Those rows are left unchanged; the new row is added to the same table
                    ' so that Grava inserts it.
                    Dim SQL As String = "select * from DralaLioAcessos where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null"
                    Dim dt As DataTable = BancoDados.AbreTabela("DralaLioAcessos", SQL)
                    Dim dr As DataRow = dt.NewRow
                    dr("Login") = Environment.UserName
                    dr("Servidor") = Environment.MachineName
                    dr("DataLogin") = Now
                    dr("ModoLogin") = ModosLogin.Normal.ToString()
                    dr("Tag1") = MetodoAcesso.ToString
                    dr("Tag2") = VersaoAtalhoConnect
                    dr("Tag3") = Path.GetFileNameWithoutExtension(System.Windows.Forms.Application.ExecutablePath) & " " & System.Windows.Forms.Application.ProductVersion
                    If dadosSessao IsNot Nothing Then 'sem os dados da sessão o login é registrado sem eles
                        dr("NomeComputador") = dadosSessao.ClientName
                        dr("EnderecoIP") = dadosSessao.ClientIPAddress
                        dr("SessionId") = dadosSessao.SessionId
                    End If
                    dr("DesktopFolder") = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
                    dr("DocumentsFolder") = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                    dr("DownloadsFolder") = APIFuncs.GetDownloadsPath()
                    ' CodigoCliente is stored only when it is numeric; otherwise the column is not
                    ' set.
                    If IsNumeric(CodigoCliente) Then
                        dr("CodigoCliente") = CodigoCliente
                    End If
                    dt.Rows.Add(dr)
                    BancoDados.Grava(dt)
                    Log.Add("Login registrado com sucesso.", clsLog.TiposLog.BaixaRelevancia)
                    Tentativas = 999
                Catch ex As Exception
                    Log.Add("Erro ao registrar o login: " & ex.Message, clsLog.TiposLog.Erro)
                End Try
            Loop While Tentativas < 5
        End If
    End Sub

    ''' <summary>
    ''' Closes the user's open sessions in DralaLioAcessos by setting DataLogout and ModoLogout,
    ''' trying up to five times. It returns Grava's result, returns True under a debugger or off the
    ''' terminal server, and returns False when no open row was found on any attempt.
    ''' </summary>
    Private Function RegistraLogoutOLD1(ByVal ModoLogout As ModosLogout) As Boolean
        If Debugger.IsAttached Then
            Return True
        End If
        If LocalExe = LocalExecutavel.ServidorTS Then
            Dim Tentativas As Integer = 0
            Dim Logado As Boolean = False
            Do
                Tentativas += 1
                Try
                    Dim SQL As String = ""
                    ' Normal closes only the sessions opened on this server, while Relogin closes
                    ' the user's open sessions on every server. Any other mode throws inside the
                    ' Try, is logged and is retried.
                    If ModoLogout = frmNovo.ModosLogout.Normal Then
                        SQL = "select * from DralaLioAcessos where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null and Servidor = '" & Environment.MachineName.Replace("'", "''") & "'"
                    ElseIf ModoLogout = frmNovo.ModosLogout.Relogin Then
                        SQL = "select * from DralaLioAcessos where Login = '" & Environment.UserName.Replace("'", "''") & "' and DataLogout is null"
                    Else
                        Throw New Exception("Modo de logout não configurado.")
                    End If
                    Dim dt As DataTable = BancoDados.AbreTabela("DralaLioAcessos", SQL)
                    For Each dr As DataRow In dt.Rows
                        dr("DataLogout") = Now
                        dr("ModoLogout") = ModoLogout.ToString
                    Next
                    Dim Changes = dt.GetChanges
                    ' With no open rows GetChanges is Nothing, so nothing is written and the loop
                    ' runs again at once without a pause.
                    If Changes IsNot Nothing Then
                        Logado = BancoDados.Grava(dt)
                        Log.Add("Logout registrado com sucesso.", clsLog.TiposLog.BaixaRelevancia)
                        Thread.Sleep(500)
                        Tentativas = 999
                    End If

                Catch ex As Exception
                    Log.Add("Erro ao registrar o logout: " & ex.Message, clsLog.TiposLog.Erro)
                    Thread.Sleep(500)
                End Try
            Loop While Tentativas < 5
            Return Logado
        Else
            Return True
        End If
    End Function
End Class
