Imports System.IO
Imports System.Net
Imports System.ComponentModel
''' <summary>
''' Wraps WebClient's asynchronous file download in a blocking call. FazDownload starts the transfer
''' and AguardaFimDownload pumps the message loop until a flag set by the handlers, the caller or
''' the timeout ends the wait. When the main URL fails, one alternative URL is tried into the same
''' local file.
''' </summary>
Public Class clsDownload

  Public Event DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
  Public Event DownloadFinished(URL As String, LocalFileName As String, Success As Boolean)
  Public Event DownloadCanceled(URL As String, LocalFileName As String, Success As Boolean)

  ''' <summary>
  ''' Set by the completion handler on an error or cancellation, or by CancelaDownload. It ends the
  ''' wait loop and makes FazDownload treat the attempt as failed.
  ''' </summary>
  Private _CancelaDownload As Boolean = False
  ''' <summary>
  ''' Set only when a transfer completes with no error and no cancellation, and AguardaFimDownload
  ''' returns it.
  ''' </summary>
  Private _TerminouDownload As Boolean = False
  Private _Progresso As Integer = 0

  ''' <summary>
  ''' Gates the alternative-URL attempt. It is reset to True at each FazDownload start and cleared
  ''' by CancelaDownload, so a caller's cancellation also skips the fallback.
  ''' </summary>
  Private _TentaUrlAlternativa As Boolean = True

  ''' <summary>
  ''' timeout is in milliseconds and applies to each attempt separately. Returns True after raising
  ''' DownloadFinished if either URL succeeds; otherwise it deletes the partial file, raises
  ''' DownloadCanceled and returns False.
  ''' </summary>
  Public Function FazDownload(ByVal URL As String, ByVal LocalFileName As String, timeout As Long, Optional UrlAlternativa As String = "") As Boolean

    Try
      Dim obj As New WebClient

      AddHandler obj.DownloadProgressChanged, AddressOf _DownloadProgressChanged
      AddHandler obj.DownloadFileCompleted, AddressOf _DownloadFileCompleted

      ' A malformed URL throws here, before any transfer starts, and the outer Catch rethrows it.
      Dim uri As New System.Uri(URL)

      ' Flags are reset per call because the same instance can be reused for several downloads.
      _CancelaDownload = False
      _TerminouDownload = False
      _Progresso = 0
      _TentaUrlAlternativa = True

      Debug.WriteLine("Tentando download do link principal")
      obj.DownloadFileAsync(uri, LocalFileName)

      Dim Terminou As Boolean = AguardaFimDownload(timeout)

      If Terminou And Not _CancelaDownload Then
        RaiseEvent DownloadFinished(URL, LocalFileName, True)
        Return True
      End If

      If _CancelaDownload = False Then
        Debug.WriteLine("timeout")
      End If

      'cancela o download (sem os eventos: o cancelamento não pode interromper o link alternativo)
      Try
        ' Detaching first keeps the old client's cancellation callback from setting
        ' _CancelaDownload while the alternative attempt is waiting.
        RemoveHandler obj.DownloadProgressChanged, AddressOf _DownloadProgressChanged
        RemoveHandler obj.DownloadFileCompleted, AddressOf _DownloadFileCompleted
        obj.CancelAsync()
        ' Gives the canceled transfer a second to release the file before it is deleted; errors
        ' here are ignored.
        System.Threading.Thread.Sleep(1000)

        File.Delete(LocalFileName)
      Catch ex As Exception

      End Try

      'Tenta download do link alternativo
      Try
        If _TentaUrlAlternativa Then

          ' With no alternative URL, Terminou keeps the first attempt's False, so control falls
          ' through to the failure path.
          If UrlAlternativa.Length > 0 Then

            obj = New WebClient

            AddHandler obj.DownloadProgressChanged, AddressOf _DownloadProgressChanged
            AddHandler obj.DownloadFileCompleted, AddressOf _DownloadFileCompleted

            Dim uri2 As New System.Uri(UrlAlternativa)

            _CancelaDownload = False
            _TerminouDownload = False
            _Progresso = 0

            Debug.WriteLine("Tentando download do link alternativo")
            obj.DownloadFileAsync(uri2, LocalFileName)

            Terminou = AguardaFimDownload(timeout)
          End If
        End If

      Catch ex As Exception
        Dim msgErro As String = ex.Message
      End Try

      ' Both events report the main URL and its file name, even when the alternative URL is the
      ' one that succeeded.
      If Terminou And Not _CancelaDownload Then
        RaiseEvent DownloadFinished(URL, LocalFileName, True)
        Return True
      End If


      If _CancelaDownload = False Then
        Debug.WriteLine("timeout")
      End If


      'cancela o download
      Try
        ' The handlers are still attached here, so this cancellation may run
        ' _DownloadFileCompleted through later message pumping.
        obj.CancelAsync()
        System.Threading.Thread.Sleep(1000)

        File.Delete(LocalFileName)
      Catch ex As Exception

      End Try

      RaiseEvent DownloadCanceled(URL, LocalFileName, False)

      Return False

    Catch e As WebException
      ' The new exception prefixes the URL and keeps e.InnerException, not e itself.
      Throw New Net.WebException("Erro ao fazer o download do arquivo '" & URL & "'. " & e.Message, e.InnerException)
    Catch ex As Exception
      Throw New System.Exception(ex.Message, ex.InnerException)
    End Try
  End Function

  ''' <summary>
  ''' Compares whole elapsed seconds with timeout/1000. For example, timeout 30000 keeps looping
  ''' while fewer than 30 whole seconds have passed. Math.Abs is needed because the arguments give a
  ''' negative difference.
  ''' </summary>
  Private Function AguardaFimDownload(timeout As Long) As Boolean

    Dim dataInicio As DateTime = Now

    While _TerminouDownload = False AndAlso _
      Math.Abs(DateDiff(DateInterval.Second, Now, dataInicio)) < (timeout / 1000) AndAlso _
      _CancelaDownload = False

      ' Lets pending messages run so the WebClient callbacks can change the flags; without it the
      ' loop would only end on timeout.
      Application.DoEvents()

    End While

    Return _TerminouDownload
  End Function

  Private Sub _DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ' An error whose message contains "(503)" keeps the alternative-URL attempt enabled.
    If e.Error IsNot Nothing AndAlso e.Error.Message.Contains("(503)") Then

      _TentaUrlAlternativa = True

    End If

    If e.Error Is Nothing AndAlso e.Cancelled = False Then
      Debug.WriteLine("Download concluído")
      _TerminouDownload = True
    Else
      If Not e.Error Is Nothing Then
        Debug.WriteLine(e.Error.Message)
      Else
        Debug.WriteLine("cancelado")
      End If

      ' Covers both errors and cancellations, and ends the current wait loop.
      _CancelaDownload = True
    End If

  End Sub

  Private Sub _DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs)
    _Progresso = e.ProgressPercentage

    Debug.WriteLine(_Progresso & "%")

    RaiseEvent DownloadProgressChanged(sender, e)
  End Sub

  ''' <summary>
  ''' Can run from UI code while FazDownload waits inside DoEvents. It ends the wait, blocks the
  ''' fallback and leads to DownloadCanceled.
  ''' </summary>
  Public Sub CancelaDownload()
    _CancelaDownload = True
    _TentaUrlAlternativa = False
  End Sub
End Class
