' Regras de clsCriptografia, clsCompactacao e clsLog.
Public Class UtilitariosTests

    <Fact>
    Public Sub CriptografiaIdaEVoltaEHash()
        Dim cifrado = clsCriptografia.CriptografaString("15/12/2026 10:00:00|123|abc", "segredo")
        Assert.NotEqual("15/12/2026 10:00:00|123|abc", cifrado)
        Assert.Equal("15/12/2026 10:00:00|123|abc", clsCriptografia.DescriptografaString(cifrado, "segredo"))
        Assert.ThrowsAny(Of Exception)(Function() clsCriptografia.DescriptografaString(cifrado, "outro"))

        Assert.Equal("900150983CD24FB0D6963F7D28E17F72", clsCriptografia.MD5Hash("abc"))
    End Sub

    <Fact>
    Public Sub CompactacaoIdaEVoltaERecusaEntradaForaDaPasta()
        Dim pasta = Path.Combine(Path.GetTempPath, "dl-zip-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(pasta)
        Dim arquivo = Path.Combine(pasta, "dados.txt")
        Dim conteudo = New String("x"c, 10000) & "fim"
        File.WriteAllText(arquivo, conteudo)
        clsCompactacao.Compacta(arquivo)
        Dim destino = Path.Combine(pasta, "saida")
        Dim lista = clsCompactacao.Descompacta(Path.Combine(pasta, "dados.zip"), destino)
        Assert.Single(lista)
        Assert.Equal(conteudo, File.ReadAllText(Path.Combine(destino, "dados.txt")))

        ' Um zip com entrada "../fora.txt" é recusado
        Dim zipMau = Path.Combine(pasta, "mau.zip")
        Using s As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(File.Create(zipMau))
            s.PutNextEntry(New ICSharpCode.SharpZipLib.Zip.ZipEntry("../fora.txt"))
            s.Write(New Byte() {1, 2, 3}, 0, 3)
        End Using
        Assert.Throws(Of IOException)(Function() clsCompactacao.Descompacta(zipMau, destino))
        Assert.False(File.Exists(Path.Combine(pasta, "fora.txt")))
    End Sub

    <Fact>
    Public Sub LogApagaLinhasAntigas()
        Dim arquivo = Path.GetTempFileName()
        File.WriteAllLines(arquivo, {
            Format(Now.AddDays(-30), "dd/MM/yyyy") & " antiga",
            Format(Now.AddDays(-1), "dd/MM/yyyy") & " recente",
            "sem data"})
        File.SetLastWriteTime(arquivo, Now.AddDays(-2))
        Dim log As New clsLog(arquivo)
        Dim linhas = File.ReadAllLines(arquivo)
        Assert.Equal({Format(Now.AddDays(-1), "dd/MM/yyyy") & " recente"}, linhas)
    End Sub

End Class
