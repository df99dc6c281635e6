' Regras de clsCriptografia, clsCompactacao, clsLog e clsEmail.
Public Class UtilitariosTests

    ''' <summary>
    ''' Encrypting and then decrypting the same string with the same key must give back the original
    ''' text. Decrypting with a different key must throw, not return garbage. MD5Hash is checked
    ''' against a fixed uppercase hex value.
    ''' </summary>
    <Fact>
    Public Sub CriptografiaIdaEVoltaEHash()
        Dim cifrado = clsCriptografia.CriptografaString("15/12/2026 10:00:00|123|abc", "segredo")
        Assert.NotEqual("15/12/2026 10:00:00|123|abc", cifrado)
        Assert.Equal("15/12/2026 10:00:00|123|abc", clsCriptografia.DescriptografaString(cifrado, "segredo"))
        ' ThrowsAny accepts any exception type, so this only proves that a wrong key fails loudly.
        ' It does not check which error is raised.
        Assert.ThrowsAny(Of Exception)(Function() clsCriptografia.DescriptografaString(cifrado, "outro"))

        Assert.Equal("900150983CD24FB0D6963F7D28E17F72", clsCriptografia.MD5Hash("abc"))
    End Sub

    <Fact>
    Public Sub CriptografiaDeArquivoIdaEVoltaSemPrenderOsArquivos()
        ' A GUID-named folder under the temp path keeps parallel or repeated runs from colliding
        ' on the same files.
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-cripto-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim cripto As New clsCriptografia
        ' Senha com mais de 8 caracteres
        Assert.True(cripto.criaChave("senha-longa-123"))
        ' Na thread de interface: uma falha aparece em caixa de mensagem
        TelaDeTeste.Executa(Sub()
                                ' The two sizes give a very small file and one of several
                                ' kilobytes. Both must round-trip byte for byte.
                                For Each tamanho In {5, 4100}
                                    Dim origem = Path.Combine(pasta, "dados" & tamanho), cifrado = origem & ".cripto", volta = origem & ".volta"
                                    ' The pattern i Mod 251 repeats 0..250, so for 4100 bytes the
                                    ' values wrap around several times.
                                    Dim dados = Enumerable.Range(0, tamanho).Select(Function(i) CByte(i Mod 251)).ToArray
                                    File.WriteAllBytes(origem, dados)
                                    Assert.True(cripto.CriptografaArquivo(origem, cifrado))
                                    Assert.True(cripto.DescriptografaArquivo(cifrado, volta))
                                    Assert.Equal(dados, File.ReadAllBytes(volta))
                                    ' Opening with FileShare.None raises an IOException if
                                    ' CriptografaArquivo or DescriptografaArquivo left a handle
                                    ' open. Success therefore proves the source and encrypted
                                    ' files were released.
                                    File.Open(origem, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
                                    File.Open(cifrado, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
                                Next
                            End Sub)

        ' Hashes de tamanhos diferentes nunca são iguais
        Assert.False(clsCriptografia.Compara("abc", "abcd"))
        ' Both argument orders are checked, so the length comparison cannot depend on which string
        ' is longer.
        Assert.False(clsCriptografia.Compara("abcd", "abc"))
    End Sub

    <Fact>
    Public Sub CompactacaoIdaEVoltaERecusaEntradaForaDaPasta()
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-zip-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim arquivo = Path.Combine(pasta, "dados.txt")
        ' The content is 10000 "x" characters plus "fim", 10003 characters in total.
        Dim conteudo = New String("x"c, 10000) & "fim"
        File.WriteAllText(arquivo, conteudo)
        clsCompactacao.Compacta(arquivo)
        Dim destino = Path.Combine(pasta, "saida")
        ' The test relies on Compacta writing dados.zip next to dados.txt, named from the source
        ' file without its extension.
        Dim lista = clsCompactacao.Descompacta(Path.Combine(pasta, "dados.zip"), destino)
        Assert.Single(lista)
        Assert.Equal(conteudo, File.ReadAllText(Path.Combine(destino, "dados.txt")))

        ' Um zip com entrada "../fora.txt" é recusado
        Dim zipMau = Path.Combine(pasta, "mau.zip")
        Using s As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(zipMau))
            s.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("../fora.txt"))
            s.Write(New Byte() {1, 2, 3}, 0, 3)
        End Using
        ' The entry "../fora.txt" extracted into pasta\saida would resolve to pasta\fora.txt.
        ' Descompacta must raise IOException, and the next line proves nothing escaped the
        ' destination folder.
        Assert.Throws(Of IOException)(Function() clsCompactacao.Descompacta(zipMau, destino))
        Assert.False(File.Exists(Path.Combine(pasta, "fora.txt")))
        ' An exclusive open here shows the rejected zip was closed despite the exception.
        File.Open(zipMau, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()

        ' Pastas dentro do zip; filtro de um caractere (mostra a mensagem e extrai tudo)
        Dim zipPastas = Path.Combine(pasta, "pastas.zip")
        Using s As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(zipPastas))
            s.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("sub/"))
            s.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("sub/dentro.txt"))
            s.Write(New Byte() {65, 66}, 0, 2)
        End Using
        ' This runs inside TelaDeTeste.Executa because the one-character filter shows a message
        ' before extracting.
        TelaDeTeste.Executa(Sub() clsCompactacao.Descompacta(zipPastas, Path.Combine(pasta, "saida2"), "*"))
        ' The directory entry "sub/" must become a folder, so the file inside it lands at
        ' saida2\sub\dentro.txt.
        Assert.Equal("AB", File.ReadAllText(Path.Combine(pasta, "saida2", "sub", "dentro.txt")))

        ' Zip corrompido: a listagem devolve o que leu e solta o arquivo
        Dim zipRuim = Path.Combine(pasta, "ruim.zip")
        ' The file holds only six bytes, too short to be a complete archive.
        File.WriteAllBytes(zipRuim, New Byte() {&H50, &H4B, 3, 4, 20, 0})
        ' LeConteudoZip must return an empty list rather than propagate the read error. The
        ' exclusive open on the next line checks the file handle was freed.
        TelaDeTeste.Executa(Sub() Assert.Empty(clsCompactacao.LeConteudoZip(zipRuim)))
        File.Open(zipRuim, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Public Sub LogApagaLinhasAntigasEAvisaQuandoNaoGrava()
        Dim arquivo = Path.GetTempFileName()
        File.WriteAllLines(arquivo, {
            Format(Now.AddDays(-30), "dd/MM/yyyy") & " antiga",
            Format(Now.AddDays(-1), "dd/MM/yyyy") & " recente",
            "sem data"})
        ' The file's timestamp is moved two days back before clsLog is constructed, so
        ' construction sees a log that was not written today.
        File.SetLastWriteTime(arquivo, Now.AddDays(-2))
        Dim log As New clsLog(arquivo)
        Dim linhas = File.ReadAllLines(arquivo)
        ' Only the line dated yesterday survives. The 30-day-old line and the line without a date
        ' are both removed.
        Assert.Equal({Format(Now.AddDays(-1), "dd/MM/yyyy") & " recente"}, linhas)

        ' Arquivo numa pasta que não existe: o erro vai só ao evento, uma vez
        Dim semPasta As New clsLog(Path.Combine(Path.GetTempPath, "nao-existe-" & Guid.NewGuid.ToString("N"), "log.txt"))
        Dim itens As New List(Of clsLog.ItemLog)
        AddHandler semPasta.NovoItemLog, Sub(i) itens.Add(i)
        semPasta.Add("teste", clsLog.TiposLog.Erro)
        ' One Add into a missing folder raises exactly two events: the entry itself, marked as not
        ' written to file, plus one notice of the write failure.
        Assert.Equal(2, itens.Count)
        Assert.False(itens(0).GravaEmArquivo)
        Assert.Equal(clsLog.TiposLog.Erro, itens(0).Tipo)
    End Sub

    <Fact>
    Public Sub EmailQueFalhaNaoPassaDestinatariosParaOProximo()
        ' MAPI: destinatários e anexos de um envio que falhou não vão no seguinte
        Dim saida = Path.Combine(Path.GetTempPath, "dl-mapi-" & Guid.NewGuid.ToString("N"))
        ' The environment variable redirects MAPI output to a folder. Each successful send can
        ' then be inspected as a file there.
        Environment.SetEnvironmentVariable("DRALALIO_MAPI_SAIDA", saida)
        Dim email As New clsEmail(IntPtr.Zero)
        Assert.ThrowsAny(Of Exception)(Function() email.enviaEmail("Primeiro", "x", New List(Of String) From {"a@cliente.example"}, New List(Of String), New List(Of String) From {Path.Combine(saida, "nao-existe.txt")}, False))
        Assert.True(email.enviaEmail("Segundo", "y", New List(Of String) From {"b@cliente.example"}, New List(Of String), New List(Of String), False))
        ' Assert.Single also proves the failed send produced no output file.
        Assert.DoesNotContain("a@cliente.example", File.ReadAllText(Assert.Single(Directory.GetFiles(saida))))

        ' O envio de um arquivo de e-mail pela janela devolve o cursor normal, mesmo com erro
        Dim f = TelaDeTeste.JanelaPrincipal()
        TelaDeTeste.Executa(Sub()
                                ' The form's private EnviaEmail is reached by reflection and must
                                ' return False for a missing zip. The following assert checks the
                                ' cursor is reset even on that failure path.
                                Assert.False(CBool(f.GetType.GetMethod("EnviaEmail", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Path.Combine(saida, "nao-existe.zip")})))
                                Assert.Equal(System.Windows.Forms.Cursors.Default, f.Cursor)
                            End Sub)
    End Sub

    <Fact>
    Public Sub CampoDeValorEFormularioCentralizado()
        TelaDeTeste.Executa(Sub()
                                ' O ponto vira vírgula, uma vez
                                Using caixa As New System.Windows.Forms.TextBox With {.Text = "12", .SelectionStart = 2}
                                    Dim tecla As New System.Windows.Forms.KeyPressEventArgs("."c)
                                    ' With "12" and the caret at the end, a dot is rewritten to a
                                    ' comma and let through.
                                    AceitaSomenteValores(caixa, tecla)
                                    Assert.False(tecla.Handled)
                                    Assert.Equal(","c, tecla.KeyChar)
                                    caixa.Text = "12,5"
                                    tecla = New System.Windows.Forms.KeyPressEventArgs("."c)
                                    AceitaSomenteValores(caixa, tecla)
                                    ' Once the text already contains a comma, a second separator
                                    ' is swallowed by setting Handled.
                                    Assert.True(tecla.Handled)
                                End Using
                                ' Centralizado sobre o formulário base, onde ele estiver na tela
                                Using base As New System.Windows.Forms.Form With {.StartPosition = System.Windows.Forms.FormStartPosition.Manual, .Bounds = New System.Drawing.Rectangle(300, 200, 600, 500)},
                                      janela As New System.Windows.Forms.Form With {.Size = New System.Drawing.Size(200, 100)}
                                    CentralizaForm(janela, base)
                                    ' Worked numbers: x = 300 + (600 - 20 - 200) \ 2 = 490, and y
                                    ' = 200 + (500 - 110 - 100) \ 2 = 345. Because the base form
                                    ' sits at (300, 200), the result depends on its position, not
                                    ' just on the screen.
                                    Assert.Equal(New System.Drawing.Point(300 + (600 - 20 - 200) \ 2, 200 + (500 - 110 - 100) \ 2), janela.Location)
                                End Using
                            End Sub)
    End Sub

End Class
