''' <summary>
''' Records log entries, appends them to one or more text files and then raises NovoItemLog with
''' each entry. Every Add overload builds an ItemLog and passes it to Add(ItemLog), which writes the
''' text to each ArquivoLog whose Tipo is "*" or equals the entry's type name. Constructors that
''' receive files first trim each file to recent days, but only when the file was last written on a
''' day other than today. ArquivoLog opens its file in append mode for every line, in ISO-8859-1, as
''' the cleanup does.
''' </summary>
Public Class clsLog


    Public Event NovoItemLog(ByVal Item As ItemLog)


    Private ArquivosLog As New List(Of ArquivoLog)
    Public Property GravaTudoEmArquivo As Boolean = True

    ''' <summary>
    ''' With no files registered, Add only raises the event and no cleanup runs.
    ''' </summary>
    Sub New()

    End Sub

    Sub New(ByVal _ArquivosLog As List(Of ArquivoLog))
        ' The caller's list itself is kept, so files the caller adds to or removes from it later
        ' change where entries are written.
        ArquivosLog = _ArquivosLog

        ApagaItensAntigos(7)

    End Sub

    Sub New(ByVal _ArquivosLog As ArquivoLog())
        ArquivosLog.AddRange(_ArquivosLog)

        ApagaItensAntigos(7)
    End Sub

    Sub New(ByVal _ArquivoLog As ArquivoLog)
        ArquivosLog.Add(_ArquivoLog)

        ApagaItensAntigos(7)

    End Sub

    Sub New(ByVal _ArquivoLog As String)
        ArquivosLog.Add(New ArquivoLog(_ArquivoLog))

        ApagaItensAntigos(7)

    End Sub

    Sub New(ByVal _ArquivoLog As String, ByVal _TipoLog As String)
        ArquivosLog.Add(New ArquivoLog(_ArquivoLog, _TipoLog))

        ApagaItensAntigos(7)

    End Sub

    ''' <summary>
    ''' Dates are compared as dd/MM/yyyy strings, so only the calendar day matters. A file trimmed
    ''' or written earlier today is skipped, which means building a second clsLog on the same day
    ''' does not trim again.
    ''' </summary>
    Public Sub ApagaItensAntigos(Optional DaysToKeep As Integer = 7)

        For Each Log As ArquivoLog In ArquivosLog
            If IO.File.Exists(Log.NomeArquivo) Then
                If Format(New IO.FileInfo(Log.NomeArquivo).LastWriteTime, "dd/MM/yyyy") <> Format(Now, "dd/MM/yyyy") Then
                    ApagaItensAntigos(Log.NomeArquivo, DaysToKeep)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rewrites the file keeping only lines whose first 10 characters parse as a date within
    ''' DaysToKeep days. Lines without a leading date, such as continuation lines of multi-line
    ''' texts, are dropped.
    ''' </summary>
    Private Sub ApagaItensAntigos(ByVal Arquivo As String, ByVal DaysToKeep As Integer)

        If IO.File.Exists(Arquivo) Then

            Try

                Dim reader As New IO.StreamReader(Arquivo, System.Text.Encoding.GetEncoding("iso-8859-1"))
                Dim line As String = ""
                Dim SB As New System.Text.StringBuilder

                Do While Not reader.EndOfStream
                    line = reader.ReadLine

                    If line.Length >= 10 Then
                        If IsDate(line.Substring(0, 10)) Then

                            ' The parsed date is midnight of that day. With DaysToKeep 7 at 15/03
                            ' 14:00, the cutoff is 08/03 14:00, so lines from 08/03 are dropped
                            ' and lines from 09/03 are kept.
                            If CDate(line.Substring(0, 10)) >= Now.AddDays(-1 * DaysToKeep) Then SB.AppendLine(line)

                        End If
                    End If

                Loop

                ' The reader must release the file before the writer below opens the same path to
                ' overwrite it.
                reader.Close()
                reader.Dispose()

                Dim writer As New IO.StreamWriter(Arquivo, False, System.Text.Encoding.GetEncoding("iso-8859-1"))
                writer.Write(SB)
                writer.Close()
                writer.Dispose()

            Catch ex As Exception
                ' A TiposLog.Erro entry is always flagged for file writing, so this message is
                ' appended to every file whose Tipo is "*" or "Erro", including the one that
                ' failed.
                Add("Erro ao tentar apagar itens antigos do log: " & ex.Message, TiposLog.Erro)
            End Try
        End If

    End Sub

    Sub Add(ByVal Item As ItemLog)

        Try

            ' Blank or whitespace text is not written but still raises the event. Texto set to
            ' Nothing makes Trim throw, which the outer Catch wraps.
            If Item.GravaEmArquivo AndAlso Item.Texto.Trim.Length > 0 Then
                Try

                    For Each Arquivo As ArquivoLog In ArquivosLog
                        ' The file filter matches enum names as text, so a file with Tipo "Erro"
                        ' receives only TiposLog.Erro entries.
                        If Arquivo.Tipo = "*" OrElse Arquivo.Tipo = Item.Tipo.ToString Then
                            Arquivo.Escreve(Item.Texto)
                        End If
                    Next
                Catch ex As Exception

                    ' While debugging, a write failure shows a message box instead of being
                    ' logged.
                    If Debugger.IsAttached Then
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    Else
                        ' Só o evento: gravar no arquivo que acabou de falhar repetiria o erro sem fim
                        Add(ex.Message, TiposLog.Erro, False, False)
                    End If

                End Try
            End If

            RaiseEvent NovoItemLog(Item)
        Catch ex As Exception
            ' The new exception carries ex.InnerException, not ex itself, so the original
            ' exception type and stack trace are not attached.
            Throw New Exception("Erro ao registrar log: " & ex.Message, ex.InnerException)
        End Try

    End Sub

    Sub Add(ByVal Texto As String)
        ' The entry gets TiposLog.Indefinido, and GravaTudoEmArquivo alone decides whether it
        ' reaches the files.
        Add(New clsLog.ItemLog(Texto, GravaTudoEmArquivo))
    End Sub

    Sub Add(ByVal Texto As String, ByVal GravaEmArquivo As Boolean, ByVal ExibeNotificacao As Boolean)
        Add(New clsLog.ItemLog(Texto, GravaEmArquivo, ExibeNotificacao))
    End Sub

    Sub Add(ByVal Texto As String, ByVal Tipo As TiposLog)
        ' Written to file when GravaTudoEmArquivo is True or the type is Erro or AltaRelevancia.
        ' With GravaTudoEmArquivo False, BaixaRelevancia gives False OrElse False, so nothing is
        ' written, and Erro gives True.
        Add(New clsLog.ItemLog(Texto, Tipo, If(Not GravaTudoEmArquivo AndAlso Tipo <> TiposLog.Erro, False, True) OrElse If(Tipo = TiposLog.AltaRelevancia, True, False)))
    End Sub

    Sub Add(ByVal Texto As String, ByVal Tipo As TiposLog, ByVal GravaEmArquivo As Boolean, ByVal ExibeNotificacao As Boolean)
        Add(New clsLog.ItemLog(Texto, Tipo, GravaEmArquivo, ExibeNotificacao))
    End Sub

    Sub AddRange(ByVal itens As ItemLog())
        For Each item As ItemLog In itens
            Add(item)
        Next
    End Sub

    ''' <summary>
    ''' Each text follows the same rule as Add(String), with type Indefinido.
    ''' </summary>
    Sub AddRange(ByVal Texto As String())
        For Each Item As String In Texto
            Add(New clsLog.ItemLog(Item, GravaTudoEmArquivo))
        Next
    End Sub

    Class ArquivoLog

        Public Property NomeArquivo As String
        ''' <summary>
        ''' "*" makes the file accept entries of every type.
        ''' </summary>
        Public Property Tipo As String = "*"

        ''' <summary>
        ''' Ordered fields of each written line. Nothing or an empty array selects the default
        ''' timestamp;user;text layout.
        ''' </summary>
        Public Conteudo As TipoCampo()

        Sub New(ByVal _NomeArquivo As String)
            NomeArquivo = _NomeArquivo
        End Sub

        Sub New(ByVal _NomeArquivo As String, ByVal ConteudoLinha As TipoCampo())
            NomeArquivo = _NomeArquivo
            Conteudo = ConteudoLinha
        End Sub
        Sub New(ByVal _NomeArquivo As String, ByVal _Tipo As String)
            NomeArquivo = _NomeArquivo
            Tipo = _Tipo
        End Sub

        Sub New(ByVal _NomeArquivo As String, ByVal _Tipo As String, ByVal ConteudoLinha As TipoCampo())
            NomeArquivo = _NomeArquivo
            Tipo = _Tipo
            Conteudo = ConteudoLinha
        End Sub

        ''' <summary>
        ''' Separador applies only to the Conteudo layout. The default layout always uses ";".
        ''' </summary>
        Sub Escreve(ByVal Texto As String, Optional ByVal Separador As String = ";")



            Dim Arquivo As New IO.StreamWriter(NomeArquivo, True, System.Text.Encoding.GetEncoding("iso-8859-1"))

            If Conteudo Is Nothing OrElse Conteudo.Length = 0 Then
                ' Now is turned into text with the current culture. Under a dd/MM/yyyy culture the
                ' first 10 characters are the date that ApagaItensAntigos reads back.
                Arquivo.WriteLine(Now & ";" & Environment.UserName & ";" & Texto)
            Else
                Dim linha As New List(Of String)

                For Each item As TipoCampo In Conteudo
                    Select Case item
                        Case TipoCampo.TextoLog
                            linha.Add(Texto)

                        Case TipoCampo.DataHora
                            ' The date and time are converted to text with the current culture,
                            ' like the default layout.
                            linha.Add(Now)

                        Case TipoCampo.Data
                            linha.Add(Format(Now, "dd/MM/yyyy"))

                        Case TipoCampo.Hora
                            linha.Add(Format(Now, "HH:mm"))

                        Case TipoCampo.NomeUsuarioWindows
                            linha.Add(Environment.UserName)

                        Case TipoCampo.NomeComputador
                            linha.Add(Environment.MachineName)

                        Case TipoCampo.IdProcesso
                            linha.Add(Process.GetCurrentProcess().Id)
                    End Select

                Next

                Arquivo.WriteLine(Join(linha.ToArray, Separador))
            End If

            Arquivo.Close()
            Arquivo.Dispose()

        End Sub

        ''' <summary>
        ''' Fields not listed in Conteudo are left out, and fields listed twice appear twice in the
        ''' same line.
        ''' </summary>
        Public Enum TipoCampo
            TextoLog = 1
            DataHora = 2
            Data = 3
            Hora = 4
            NomeUsuarioWindows = 5
            NomeComputador = 6
            IdProcesso = 7
        End Enum
    End Class


    Class ItemLog
        Public Property Texto As String
        Public Property Tipo As TiposLog
        Public Property GravaEmArquivo As Boolean
        ''' <summary>
        ''' Nothing in clsLog reads this flag. It is only carried to NovoItemLog handlers.
        ''' </summary>
        Public Property ExibeNotificacao As Boolean = False

        Sub New(ByVal _Texto As String)
            Texto = _Texto
            Tipo = TiposLog.Indefinido
        End Sub

        Sub New(ByVal _Texto As String, ByVal _GravaEmArquivo As Boolean)
            Texto = _Texto
            Tipo = TiposLog.Indefinido
            GravaEmArquivo = _GravaEmArquivo
        End Sub

        Sub New(ByVal _Texto As String, ByVal _GravaEmArquivo As Boolean, ByVal _ExibeNotificacao As Boolean)
            Texto = _Texto
            Tipo = TiposLog.Indefinido
            GravaEmArquivo = _GravaEmArquivo
            ExibeNotificacao = _ExibeNotificacao
        End Sub

        Sub New(ByVal _Texto As String, ByVal _Tipo As TiposLog)
            Texto = _Texto
            Tipo = _Tipo
            ' Only Erro and AltaRelevancia entries default to being written to file.
            GravaEmArquivo = If(_Tipo = TiposLog.Erro OrElse _Tipo = TiposLog.AltaRelevancia, True, False)
        End Sub

        Sub New(ByVal _Texto As String, ByVal _Tipo As TiposLog, ByVal _GravaEmArquivo As Boolean, ByVal _ExibeNotificacao As Boolean)
            Texto = _Texto
            Tipo = _Tipo
            GravaEmArquivo = _GravaEmArquivo
            ExibeNotificacao = _ExibeNotificacao
        End Sub

        Sub New(ByVal _Texto As String, ByVal _Tipo As TiposLog, ByVal _GravaEmArquivo As Boolean)
            Texto = _Texto
            Tipo = _Tipo
            GravaEmArquivo = _GravaEmArquivo
        End Sub
    End Class

    ''' <summary>
    ''' The member names matter because Add compares Tipo.ToString with ArquivoLog.Tipo.
    ''' </summary>
    Enum TiposLog
        Indefinido = 0
        AltaRelevancia = 1
        MediaRelevancia = 2
        BaixaRelevancia = 3
        Erro = 4
    End Enum

End Class
