''' <summary>
''' Shows the usage terms in a web browser, switching to a backup host when the page reports HTTP
''' 503. Once loaded, the browser grows to the page height and the footer is moved below it. The
''' checkbox enables Continue, and either button closes the form, leaving TermosAceitos true only
''' for Continue.
''' </summary>
Public Class frmTermoUso
    Public TermosAceitos As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTermoUso_Load(sender As Object, e As EventArgs) Handles Me.Load
        WebBrowser1.Navigate("https://termos.exemplo.example/ge-web/termos_uso_integrador_dralalio.html")
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The host check stops the fallback from retrying forever once the backup host has been
        ' reached.
        If WebBrowser1.Document.Body.InnerText.Contains("HTTP Error 503. The service is unavailable.") AndAlso Not e.Url.Host.StartsWith("backup.") Then
            WebBrowser1.Navigate("http://backup.termos.exemplo.example/ge-web/termos_uso_integrador_dralalio.html")
            Exit Sub
        End If

        Dim rect As Rectangle = WebBrowser1.Document.Body.ScrollRectangle
        Dim siz As New Drawing.Size(rect.Width, rect.Height)
        ' Adds 30 pixels of padding beyond the content height, and the footer then sits 6 pixels
        ' below the browser.
        WebBrowser1.Size = New Size(WebBrowser1.Width, siz.Height + 30)
        pnlRodape.Top = WebBrowser1.Height + WebBrowser1.Top + 6
    End Sub

    Private Sub chkAceite_CheckedChanged(sender As Object, e As EventArgs) Handles chkAceite.CheckedChanged
        btnContinuar.Enabled = chkAceite.Checked
    End Sub

    Private Sub btnContinuar_Click(sender As Object, e As EventArgs) Handles btnContinuar.Click, btnCancelar.Click
        ' Cancel, or closing the window without a button, leaves TermosAceitos false.
        TermosAceitos = sender Is btnContinuar
        Me.Close()
    End Sub
End Class
