Imports System.Net.Mail
Imports System.Net
Imports System.Text.RegularExpressions
''' <summary>
''' Sends mail two ways. The shared enviaEmail overloads use SmtpClient with explicit or class-wide
''' settings. The instance methods use the Mapi object ma, which collects recipients and attachments
''' until Send and is cleared by Reset.
''' </summary>
Public Class clsEmail

  Private _hwnd As IntPtr
  ''' <summary>
  ''' Holds per-message state between AddRecip/Attach and Send. It is shared by all instance methods
  ''' and reset after every send.
  ''' </summary>
  Dim ma As New Mapi
  ' Conta e senha do SMTP vêm da configuração do programa (appSettings do DralaLio.exe.config)
  Private Shared Usuario As String = System.Configuration.ConfigurationManager.AppSettings("UsuarioEmail")
  Private Shared Senha As String = System.Configuration.ConfigurationManager.AppSettings("SenhaEmail")
  ' O servidor SMTP pode ser trocado pelo ambiente (DRALALIO_SMTP_SERVIDOR, _PORTA e _SSL);
  ' sem essas variáveis valem os valores do produto.
  Private Shared Servidor As String = If(Environment.GetEnvironmentVariable("DRALALIO_SMTP_SERVIDOR"), "smtp.office365.com")
  ''' <summary>
  ''' If with two arguments falls back to the default only when the variable is Nothing. A
  ''' non-numeric value makes CInt throw when the type initializes.
  ''' </summary>
  Private Shared Porta As Integer = CInt(If(Environment.GetEnvironmentVariable("DRALALIO_SMTP_PORTA"), "587"))
  Private Shared UsarSSL As Boolean = CBool(If(Environment.GetEnvironmentVariable("DRALALIO_SMTP_SSL"), "True"))

  ''' <summary>
  ''' Assigns the shared fields, so one construction changes the settings the short shared overload
  ''' uses for every later call in the process. _Porta is converted to Integer implicitly, and
  ''' non-numeric text throws.
  ''' </summary>
  Public Sub New(ByVal _Usuario As String, _Senha As String, ByVal _Servidor As String, ByVal _Porta As String, ByVal _UsarSSL As Boolean)
    Usuario = _Usuario
    Senha = _Senha
    Servidor = _Servidor
    Porta = _Porta
    UsarSSL = _UsarSSL
  End Sub

  ''' <summary>
  ''' Sends one HTML message. recepient and CC each take a single address, and MailAddress throws on
  ''' a malformed one. Every failure is rethrown as a plain Exception.
  ''' </summary>
  Public Shared Function enviaEmail(ByVal Servidor As String, ByVal Usuario As String, ByVal Senha As String, ByVal Porta As Integer, _
UsarSSL As Boolean, _
from As String, _
                                  recepient As String, _
                              subject As String, _
                              body As String, _
Optional ByVal Anexos() As String = Nothing, _
Optional ByVal CC As String = "", _
Optional ByVal RespostaPara As String = "", Optional ByVal teste As Boolean = False) As Boolean

    Try
      ' In test mode, or when the sender is the fixed info account, the credentials and sender are
      ' replaced by that account and its own password setting.
      If teste = True Or from = "info@mail.example" Then
        Usuario = "info@mail.example"
        Senha = System.Configuration.ConfigurationManager.AppSettings("SenhaEmailInfo")
        from = Usuario
      End If

      ' This setting is process-wide and affects every later ServicePointManager connection, not
      ' just this send.
      Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

      Using mail As New MailMessage
        mail.From = New MailAddress(from)
        mail.To.Add(New MailAddress(recepient))

      ' An empty string means no reply-to; Nothing here would throw on Length.
      If RespostaPara.Length > 0 Then
        mail.ReplyToList.Add(RespostaPara)
      End If

        If CC.Length > 0 Then
          mail.CC.Add(New MailAddress(CC))
        End If

        If (Not Anexos Is Nothing) Then
          For i As Integer = 0 To Anexos.Length - 1
            ' Attachment opens the file by path, so a missing file throws and nothing is sent.
            Dim attachment = New Attachment(Anexos(i))
            mail.Attachments.Add(attachment)
          Next
        End If

        mail.Subject = subject
        mail.Body = body
        mail.IsBodyHtml = True
        mail.Priority = MailPriority.Normal

        ' Disposing the client closes the connection, and disposing the message releases the
        ' attachment file handles.
        Using smtp As New SmtpClient(Servidor)
          smtp.Credentials = New NetworkCredential(Usuario, Senha)
          smtp.EnableSsl = UsarSSL
          smtp.Port = Porta

          smtp.Send(mail)
        End Using
      End Using
      Return True
    Catch ex As Exception
      ' The original exception type and stack trace are lost; only the message and inner exception
      ' are kept.
      Throw New Exception(ex.Message, ex.InnerException)
    End Try

  End Function

  Public Shared Function enviaEmail(ByVal from As String, _
  recepient As String, _
                              subject As String, _
                              body As String, _
  Optional ByVal Anexos() As String = Nothing, _
  Optional ByVal CC As String = "", _
Optional ByVal RespostaPara As String = "", Optional ByVal teste As Boolean = False) As Boolean

    ' Uses the shared settings from configuration, the environment or the last constructor call.
    Return enviaEmail(Servidor, Usuario, Senha, Porta, UsarSSL, from, recepient, subject, body, Anexos, CC, RespostaPara, teste)

  End Function
  Public Sub New(ByVal hwnd As IntPtr)
    _hwnd = hwnd
  End Sub

  ''' <summary>
  ''' Adds To recipients (False) and CC recipients (True), attaches files, then sends. An error text
  ''' of "User abort [1]" is not thrown, so the method returns True. Finally resets ma so the next
  ''' message starts empty. None of the lists may be Nothing.
  ''' </summary>
  Public Function enviaEmail(ByVal Assunto As String, _
ByVal Corpo As String, _
ByVal ListaDestinatarios As List(Of String), _
ByVal ListaCC As List(Of String), _
ByVal ListaArquivos As List(Of String), _
ByVal ExibeJanelaNovaMensagem As Boolean) As Boolean

    Try

      'marcando os endereços de email
      For Each Endereco In ListaDestinatarios
        ma.AddRecip(Endereco, Nothing, False)
      Next

      For Each EnderecoCC In ListaCC
        ma.AddRecip(EnderecoCC, Nothing, True)
      Next

      ' marcando os arquivos na mensagem
      For Each Arquivo In ListaArquivos
        ma.Attach(Arquivo)
      Next

      ' executando o envio
      If ma.Send(Assunto, Corpo, ExibeJanelaNovaMensagem) = False Then
        If Not ma.Error() = "User abort [1]" Then
          Throw New Exception(ma.Error())
        End If
      End If

      Return True

    Catch ex As Exception
      Throw New Exception(ex.Message)
    Finally
      ' reiniciando ...
      ma.Reset()
    End Try

  End Function

  ''' <summary>
  ''' Same sequence as the public enviaEmail but with no Catch, so exceptions reach the caller with
  ''' their original type.
  ''' </summary>
  Private Function enviaEmailAsync(ByVal Assunto As String, _
  ByVal Corpo As String, _
  ByVal ListaDestinatarios As List(Of String), _
  ByVal ListaCC As List(Of String), _
ByVal ListaArquivos As List(Of String), _
ByVal ExibeJanelaNovaMensagem As Boolean) As Boolean

    Try
      'marcando os endereços de email
      For Each Endereco In ListaDestinatarios
        ma.AddRecip(Endereco, Nothing, False)
      Next

      For Each EnderecoCC In ListaCC
        ma.AddRecip(EnderecoCC, Nothing, True)
      Next

      ' marcando os arquivos na mensagem
      For Each Arquivo In ListaArquivos
        ma.Attach(Arquivo)
      Next

      ' executando o envio
      If ma.Send(Assunto, Corpo, ExibeJanelaNovaMensagem) = False Then
        If Not ma.Error() = "User abort [1]" Then
          Throw New Exception(ma.Error())
        End If
      End If
    Finally
      ' reiniciando ...
      ma.Reset()
    End Try
    Return True

  End Function

  ''' <summary>
  ''' Same steps as a Sub with no result. Failures propagate and ma is still reset.
  ''' </summary>
  Public Sub enviaEmailviaThread(ByVal Assunto As String, _
ByVal Corpo As String, _
ByVal ListaDestinatarios As List(Of String), _
ByVal ListaCC As List(Of String), _
ByVal ListaArquivos As List(Of String), _
ByVal ExibeJanelaNovaMensagem As Boolean)


    Try
      'marcando os endereços de email
      For Each Endereco In ListaDestinatarios
        ma.AddRecip(Endereco, Nothing, False)
      Next

      For Each EnderecoCC In ListaCC
        ma.AddRecip(EnderecoCC, Nothing, True)
      Next

      ' marcando os arquivos na mensagem
      For Each Arquivo In ListaArquivos
        ma.Attach(Arquivo)
      Next

      ' executando o envio
      If ma.Send(Assunto, Corpo, ExibeJanelaNovaMensagem) = False Then
        If Not ma.Error() = "User abort [1]" Then
          Throw New Exception(ma.Error())
        End If
      End If
    Finally
      ' reiniciando ...
      ma.Reset()
    End Try

  End Sub


  Public Sub Logoff()
    ma.Logoff()
  End Sub

  Public Shared Function ValidaEmail(ByVal email As String) As Boolean
    Dim RegularExpression As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

    ' Cria o Regex e verifica se os dados fornecidos são e-mail validos
    Dim resultado As Match = Regex.Match(email, RegularExpression)
    If resultado.Success Then
      'E-Mail é valido
      Return True
    Else
      Return False
    End If

  End Function
End Class
