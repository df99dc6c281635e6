' Holds the field declarations for a Windows Forms window, one part of a class split across
' several Partial declarations. The WithEvents control fields let handler methods attach to those
' controls through Handles clauses. A set of Boolean constants switches behaviours on or off at
' compile time. The remaining fields cover a Win32 function import, a Mutex, several Thread
' references and other per-window state.
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports System.Security.Permissions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmNovo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new control to one of these fields detaches the handlers
    ''' from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents btnFecharConfiguracoes As Button
    Friend WithEvents btnProcurarPastaBancos As Button
    Friend WithEvents btnProcurarPastaNfe As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents txtPastaNfe As TextBox
    Friend WithEvents chkSincronizarNfe As CheckBox
    Friend WithEvents btnCancelarConfiguracoes As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents txtPastaBancos As TextBox
    Friend WithEvents chkSincronizarDocumentos As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents chkSincronizarBancos As CheckBox
    Friend WithEvents chkSincronizarDesktop As CheckBox
    Friend WithEvents btnGravarConfiguracoes As Button
    Friend WithEvents txtCnpj As MaskedTextBox
    Friend WithEvents pctLogoGe As PictureBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lblStatusGe As Label
    Friend WithEvents lblTituloStatusGe As Label
    Friend WithEvents pctIconeStatusGe As PictureBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents lblStatusMensageiro As Label
    Friend WithEvents lblTituloStatusMensageiro As Label
    Friend WithEvents pctIconeStatusMensageiro As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents lblStatus As Label
    Friend WithEvents pnlRodape As Panel
    Friend WithEvents btnExpandirDadosConexao As PictureBox
    Friend WithEvents pctStatus As PictureBox
    ''' <summary>
    ''' The full name is needed because System.Threading, imported above, also defines a Timer type,
    ''' so a bare Timer would be ambiguous.
    ''' </summary>
    Friend WithEvents tmrNotifyIconClick As System.Windows.Forms.Timer
    Friend WithEvents mnuNotifyIcon As ContextMenuStrip
    Friend WithEvents mnuSair As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents pnlCadastroUsuarios As Panel
    Friend WithEvents pnlSelecaoCliente As Panel
    Friend WithEvents btnInetcpl As Button
    Friend WithEvents pnlParadoParaManutencao As Panel
    Friend WithEvents lnkFechar As LinkLabel
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents PictureBox1 As PictureBox


    ''' <summary>
    ''' These are Const values, so any branch that tests them is fixed when the code is compiled;
    ''' changing a behaviour means editing the value and rebuilding.
    ''' </summary>
    Private Const OcultaFormQuandoPerderFoco As Boolean = True
    Private Const OcultaBarraFerramentasNoMouseOut As Boolean = False
    Private Const OcultaBarraFerramentasQuandoMinimizar As Boolean = False
    Private Const OcultaBarraFerramentasQuandoClicarBotao As Boolean = True
    Private Const OcultaBotoesAdministrativosAutomaticamente As Boolean = True
    Private Const OcultaBotoesAdministrativosQuandoOcultarBarraFerramentas As Boolean = True
    Private Const OcultaBotoesAdministrativosQuandoClicarBotao As Boolean = True
    Private Const ApenasUmPanelPorVez As Boolean = True

    ''' <summary>
    ''' Thread fields stay Nothing until a thread is assigned, so any code that uses them must check
    ''' for Nothing first.
    ''' </summary>
    Private ThreadOcultaFormQuandoPerderFoco As Thread

    ''' <summary>
    ''' The user32 WindowFromPoint function returns the handle of the window at a given screen
    ''' point. Point is passed by value, matching the native POINT structure of two 32-bit integers.
    ''' </summary>
    Private Declare Function WindowFromPoint Lib "user32.dll" (ByVal pnt As Point) As IntPtr

    Private appMutex As Mutex

    Private ThreadRunApp As Thread
    Private VersaoAtalhoConnect As String
    Private _CodigoCliente As String
    Private CaminhoMapeamento As String
    Private ctThreadExecutaMensageiro As Thread
    Private MantemPastaAtual As Boolean
    Private AlteraCnpj As Boolean
    Private CancelaDownload As Boolean
    Private ctThreadMonitoraQualidadeConexao As Thread
    Private dtPing As DataTable
    ''' <summary>
    ''' Created when the field is declared, so the list is never Nothing, unlike the other reference
    ''' fields here.
    ''' </summary>
    Private shadowControls As New List(Of Control)
    Private shadowBmp As Bitmap

End Class
