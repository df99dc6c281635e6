' Stand-ins para os programas do Windows que o DralaLio abre, num só executável que age
' conforme o nome com que é copiado:
' - mstsc.exe: o cliente de Área de Trabalho Remota; abre as janelas "DralaLio (Remoto)" e
'   "G.Works Enterprise - <cliente>" e termina quando a do GE é fechada;
' - ge.exe: o GE no servidor de terminais (só a janela "G.Works Enterprise - <cliente>");
' - <nome>.connect: o atalho de conexão e seu plugin; inicia o mstsc.exe do PATH e termina;
' - Setup-DralaLio.exe: o instalador do plugin; registra .connect = ConnectionClient;
' - AutoUpdate.exe / AutoUpdateW.exe: copia /origem para /destino e inicia /start;
' - explorer.exe, cmd.exe, certmgr.msc, inetcpl.cpl: as ferramentas dos botões administrativos;
'   só abrem uma janela com o nome da ferramenta.
Imports System.Drawing
Imports Microsoft.Win32

Public Module Programas

    Public Sub Main(args As String())
        ' Iniciado como "z:\ge\ge.exe", o caminho chega com barras invertidas
        Dim nome = Path.GetFileName(Application.ExecutablePath.Replace("\"c, "/"c)).ToLower
        If nome.EndsWith(".connect") Then
            Conecta(Path.GetFileNameWithoutExtension(Application.ExecutablePath))
        ElseIf nome.StartsWith("setup") Then
            Registry.ClassesRoot.CreateSubKey(".connect").SetValue("", "ConnectionClient")
        ElseIf nome.StartsWith("autoupdate") Then
            Atualiza(args)
        ElseIf {"explorer.exe", "cmd.exe", "certmgr.msc", "inetcpl.cpl"}.Contains(nome) Then
            Application.Run(New Form With {.Text = nome & " " & Join(args, " ")})
        Else
            Dim papel = Path.GetFileNameWithoutExtension(nome)
            If Not ReiniciaComNome(papel, args) Then Janelas(papel = "mstsc", If(args.Length > 0, Join(args, " "), "Cliente"))
        End If
    End Sub

    ''' <summary>
    ''' O DralaLio procura o mstsc e o GE pelo nome do processo, que sob Mono é o do executável do
    ''' runtime. O programa se reinicia pela cópia do mono com o nome do papel (stubs/bin/mstsc,
    ''' stubs/bin/ge), encontrada no PATH.
    ''' </summary>
    Private Function ReiniciaComNome(papel As String, args As String()) As Boolean
        If Environment.GetEnvironmentVariable("DRALALIO_PAPEL") = papel Then Return False
        Dim runtime = NoPath(papel)
        If runtime Is Nothing Then Return False
        ' Iniciado como "z:\ge\ge.exe" na pasta do GE, o caminho não existe como foi dado
        Dim eu = If(File.Exists(Application.ExecutablePath), Application.ExecutablePath, Path.Combine(Environment.CurrentDirectory, papel & ".exe"))
        Dim si As New ProcessStartInfo(runtime, """" & eu & """ " & Join(args.Select(Function(a) """" & a & """").ToArray, " ")) With {.UseShellExecute = False}
        si.EnvironmentVariables("DRALALIO_PAPEL") = papel
        Process.Start(si)
        Return True
    End Function

    Private Function NoPath(arquivo As String) As String
        For Each pasta In Environment.GetEnvironmentVariable("PATH").Split(Path.PathSeparator)
            If File.Exists(Path.Combine(pasta, arquivo)) Then Return Path.Combine(pasta, arquivo)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Abre a sessão remota: o mstsc.exe encontrado no PATH, com o nome do atalho.
    ''' </summary>
    Private Sub Conecta(atalho As String)
        Dim mstsc = NoPath("mstsc.exe")
        If mstsc IsNot Nothing Then Process.Start(New ProcessStartInfo(mstsc, atalho) With {.UseShellExecute = False})
    End Sub

    ''' <summary>
    ''' Argumentos no formato do DralaLio: "/origem: arquivo" "/destino: pasta" "/start: exe args".
    ''' </summary>
    Private Sub Atualiza(args As String())
        Dim valor = Function(chave As String) args.Where(Function(a) a.StartsWith(chave)).Select(Function(a) a.Substring(chave.Length).Trim).FirstOrDefault
        Dim origem = valor("/origem:"), destino = valor("/destino:"), inicia = valor("/start:")
        Dim alvo = Path.Combine(destino, Path.GetFileName(origem))
        ' Espera o programa antigo liberar o arquivo
        For tentativa = 1 To 60
            Try
                File.Copy(origem, alvo, True)
                Exit For
            Catch ex As IOException
                Threading.Thread.Sleep(500)
            End Try
        Next
        If Not String.IsNullOrEmpty(inicia) Then
            Dim partes = inicia.Split(New Char() {" "c}, 2)
            Process.Start(New ProcessStartInfo(partes(0), If(partes.Length > 1, partes(1), "")) With {.UseShellExecute = False})
        End If
    End Sub

    ''' <summary>
    ''' Na sessão remota a janela "DralaLio (Remoto)" vem antes e o GE abre dentro dela pouco
    ''' depois; fechar o GE termina o programa.
    ''' </summary>
    Private Sub Janelas(remoto As Boolean, cliente As String)
        Dim ge As New Form With {.Text = "G.Works Enterprise - " & cliente, .Size = New Size(640, 400), .StartPosition = FormStartPosition.CenterScreen}
        ge.Controls.Add(New Label With {.Text = "G.Works Enterprise (stand-in)" & vbCrLf & cliente, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        AddHandler ge.FormClosed, Sub() Application.Exit()
        If remoto Then
            Dim sessao As New Form With {.Text = "DralaLio (Remoto)", .Size = New Size(300, 120), .StartPosition = FormStartPosition.Manual, .Location = New Point(0, 0)}
            Dim abreGe As New Timer With {.Interval = 3000}
            AddHandler abreGe.Tick, Sub()
                                        abreGe.Stop()
                                        ge.Show()
                                    End Sub
            AddHandler sessao.Shown, Sub() abreGe.Start()
            sessao.Show()
        Else
            ge.Show()
        End If
        Application.Run()
    End Sub

End Module
