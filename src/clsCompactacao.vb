' Zip helpers on SharpZipLib streams: one lists entry names, one packs a single file into a new
' archive, and one extracts entries into a folder. Each opens its own file streams and closes them
' before returning. Extraction keeps every entry inside the destination folder, can filter by
' extension and returns the paths of the files it wrote.
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Class clsCompactacao

    Public Shared Function LeConteudoZip(ArquivoZIP As String) As List(Of String)
        Dim lstArquivos As New List(Of String)
        ' Entries are walked sequentially through the stream, reading headers one after another
        ' until GetNextEntry returns Nothing.
        Dim FS As FileStream = New FileStream(ArquivoZIP, System.IO.FileMode.Open, System.IO.FileAccess.Read)

        Dim ZIPStream As ZipInputStream = New ZipInputStream(FS)
        Dim ArquivoZIP_Arq As ZipEntry
        Do
            Try
                'Verifica se há um conteúdo no arquivo ZIP
                ArquivoZIP_Arq = ZIPStream.GetNextEntry
                If ArquivoZIP_Arq IsNot Nothing Then
                    lstArquivos.Add(ArquivoZIP_Arq.Name)
                End If
            Catch ex As Exception
                'Se ocorrer uma exceção mostra a mensagem e retorna os arquivos lidos até então
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                ZIPStream.Close()
                FS.Close()
                Return lstArquivos
            End Try
        Loop Until ArquivoZIP_Arq Is Nothing
        ZIPStream.Close()
        FS.Close()
        Return lstArquivos
    End Function

    Public Shared Sub Compacta(Arquivo As String, Optional ArquivoZip As String = "")

        If Not File.Exists(Arquivo) Then
            Throw New FileNotFoundException("Arquivo inexistente: " & Arquivo)
        End If
        If ArquivoZip.Length = 0 Then
            ' The default archive sits beside the source with its extension replaced, so
            ' dados\rel.txt becomes dados\rel.zip. File.Create overwrites any existing file there.
            ArquivoZip = Path.Combine(Path.GetDirectoryName(Arquivo), Path.GetFileNameWithoutExtension(Arquivo) & ".zip")
        End If

        Using s As New ZipOutputStream(File.Create(ArquivoZip))
            ' Level 9 is the strongest deflate compression.
            s.SetLevel(9)
            Dim Buff(4096) As Byte

            ' The entry holds only the file name, so the archive has no folder structure, and its
            ' timestamp is the moment of compression.
            Dim entry As ZipEntry = New ZipEntry(Path.GetFileName(Arquivo))
            entry.DateTime = DateTime.Now
            s.PutNextEntry(entry)
            Using FilStream = File.OpenRead(Arquivo)

                Dim sResultado As Integer = 1
                ' Copies in blocks until Read returns 0. That last pass writes zero bytes before
                ' the loop ends.
                Do Until sResultado <= 0
                    sResultado = FilStream.Read(Buff, 0, Buff.Length)
                    s.Write(Buff, 0, sResultado)
                Loop

                FilStream.Close()
            End Using
            s.Finish()
            s.Close()
        End Using
    End Sub

    Public Shared Function Descompacta(ArquivoZip As String, PastaDestino As String, Optional Filtro As String = "*.*") As List(Of String)

        'Se não existir, cria a pasta de destino
        If Not Directory.Exists(PastaDestino) Then
            Directory.CreateDirectory(PastaDestino)
        End If

        Dim lista As New List(Of String)

        ' The trailing separator stops the prefix test from matching a sibling such as destino2
        ' when the target is destino.
        Dim PastaBase As String = Path.GetFullPath(PastaDestino)
        If Not PastaBase.EndsWith(Path.DirectorySeparatorChar.ToString()) AndAlso Not PastaBase.EndsWith(Path.AltDirectorySeparatorChar.ToString()) Then
            PastaBase &= Path.DirectorySeparatorChar
        End If

        Using SourceStream As ZipInputStream = New ZipInputStream(IO.File.OpenRead(ArquivoZip))

            Dim ArquivoZIP_Arq As ZipEntry
            Dim bDados(2047) As Byte
            Dim Extraindo As Integer

            Do
                ArquivoZIP_Arq = SourceStream.GetNextEntry()
                If ArquivoZIP_Arq Is Nothing Then Exit Do

                Dim ExcluiArquivo As Boolean = False

                Dim ArquivoDestino As String = Path.Combine(PastaDestino, ArquivoZIP_Arq.Name)

                ' Entries whose names resolve outside PastaBase, through ".." or a rooted path,
                ' stop extraction with an IOException. Files already written stay on disk.
                If Not Path.GetFullPath(ArquivoDestino).StartsWith(PastaBase, StringComparison.OrdinalIgnoreCase) Then
                    Throw New IOException("Entrada fora da pasta de destino: " & ArquivoZIP_Arq.Name)
                End If

                If Filtro.Length > 0 AndAlso Filtro <> "*.*" Then
                    If Filtro.StartsWith("*.") Then
                        ' A "*.ext" filter compares extensions case-insensitively, so "*.xml"
                        ' keeps a.XML. Directory entries are still created.
                        If Path.GetExtension(ArquivoDestino).ToUpper() <> Filtro.Substring(1).ToUpper() Then ExcluiArquivo = True
                    Else
                        MsgBox("Filtro não implementado.", MsgBoxStyle.Critical)
                    End If
                End If

                ' Entradas de pasta viram pastas; os arquivos vão para a sua subpasta
                If ArquivoZIP_Arq.IsDirectory Then
                    Directory.CreateDirectory(ArquivoDestino)
                ElseIf Not ExcluiArquivo Then
                    Directory.CreateDirectory(Path.GetDirectoryName(ArquivoDestino))
                    ' Only extracted files are listed, not folders or filtered-out entries.
                    lista.Add(ArquivoDestino)
                    Using StreamExtracao As FileStream = File.Create(ArquivoDestino, 2048)
                        ' Ciclo para escrever o arquivo gerado
                        Do
                            ' Read returns data of the current entry only and gives 0 at that
                            ' entry's end.
                            Extraindo = SourceStream.Read(bDados, 0, 2048)
                            If Extraindo = 0 Then Exit Do
                            StreamExtracao.Write(bDados, 0, Extraindo)
                        Loop
                        StreamExtracao.Close()
                    End Using
                End If
            Loop

            SourceStream.Close()
        End Using
        Return lista
    End Function

End Class
