' Declares the form's properties: event-raising helper objects, a layout test on the tools panel,
' a field-backed client code and two status labels whose setters move any write onto the UI
' thread.
Imports System.Threading
Imports System.Management
Imports System.Security.Cryptography
Imports System.Runtime.Caching
Imports System.Drawing.Drawing2D
Imports System.ServiceModel
Imports System.Reflection

Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

    Private WithEvents Ge As clsGE
    Private WithEvents ParadaParaManutencao As clsParadaParaManutencao
    Public WithEvents Log As clsLog

    Private ReadOnly Property PrecisaReposicionarBotoesFerramentas As Boolean
        Get
            ' True only when the panel is wider than tall; for example, 300 by 40 gives True, and
            ' a square panel gives False.
            Return pnlFerramentas.Width > pnlFerramentas.Height
        End Get
    End Property

    Private Property CodigoCliente As String
        Get
            Return _CodigoCliente
        End Get
        Set(value As String)
            _CodigoCliente = value
        End Set
    End Property

    Protected Overrides ReadOnly Property ShowFocusCues As Boolean

    Private Property Status() As String
        Get
            Return lblStatus.Text
        End Get
        Set(ByVal value As String)
            If clsProcessosProgramas.isMainThread Then
                lblStatus.Text = value
            Else
                ' Invoke blocks the caller until the setter re-runs on the UI thread, where it
                ' takes the direct branch.
                Me.Invoke(New MethodInvoker(Sub() Me.Status = value))
            End If

        End Set
    End Property

    Private Property StatusGe() As String
        Get
            Return lblStatusGe.Text
        End Get
        Set(ByVal value As String)
            If clsProcessosProgramas.isMainThread Then
                lblStatusGe.Text = value
            Else
                ' Same thread marshalling as Status, but for the GE label.
                Me.Invoke(New MethodInvoker(Sub() Me.StatusGe = value))
            End If

        End Set
    End Property

End Class
