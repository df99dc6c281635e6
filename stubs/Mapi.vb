' Stand-in para a Simple MAPI do Windows (entrega ao cliente de e-mail padrão), que não existe
' aqui: só o que clsEmail usa. Send grava a mensagem como arquivo .eml na pasta de saída
' (variável DRALALIO_MAPI_SAIDA, ou mapi-saida na pasta temporária).
Imports System.Net.Mail

Public Class Mapi

    Private Destinatarios As New List(Of String)
    Private Copias As New List(Of String)
    Private Anexos As New List(Of String)
    Private UltimoErro As String = ""

    Public Sub AddRecip(ByVal Endereco As String, ByVal Nome As String, ByVal Copia As Boolean)
        If Copia Then Copias.Add(Endereco) Else Destinatarios.Add(Endereco)
    End Sub

    Public Sub Attach(ByVal Arquivo As String)
        Anexos.Add(Arquivo)
    End Sub

    Public Function Send(ByVal Assunto As String, ByVal Corpo As String, ByVal ExibeJanela As Boolean) As Boolean
        Try
            Dim Pasta = If(Environment.GetEnvironmentVariable("DRALALIO_MAPI_SAIDA"), IO.Path.Combine(IO.Path.GetTempPath, "mapi-saida"))
            IO.Directory.CreateDirectory(Pasta)
            Using Mensagem As New MailMessage()
                Mensagem.From = New MailAddress(Environment.UserName & "@localhost")
                For Each d In Destinatarios : Mensagem.To.Add(d) : Next
                For Each c In Copias : Mensagem.CC.Add(c) : Next
                For Each a In Anexos : Mensagem.Attachments.Add(New Attachment(a)) : Next
                Mensagem.Subject = Assunto
                Mensagem.Body = Corpo
                Dim Smtp As New SmtpClient With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = Pasta}
                Smtp.Send(Mensagem)
            End Using
            UltimoErro = ""
            Return True
        Catch ex As Exception
            UltimoErro = ex.Message
            Return False
        End Try
    End Function

    Public Function [Error]() As String
        Return UltimoErro
    End Function

    Public Sub Reset()
        Destinatarios.Clear()
        Copias.Clear()
        Anexos.Clear()
    End Sub

    Public Sub Logoff()
        Reset()
    End Sub

End Class
