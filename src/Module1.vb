' Shared helpers for a Windows Forms client: Win32 declarations and window lookups that find a
' program's top window among MSTSC or GE processes, keystroke filters and binding Format/Parse
' handlers to attach to controls, DataGridView column builders, time, text and number formatting,
' CPF and CNPJ checks, new-ID generation and logging through BancoDados, an HTTP file download,
' and ping statistics over a DataTable. Most members are stateless and independent of one another.
' The exceptions are the shared Mensageiro field and getWindowHandleGE, which relies on
' clsProgramas to enumerate, title and focus windows. Many handlers use late binding on sender, so
' they expect a TextBox-like control exposing Text and SelectionStart.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports System.Resources
Imports System.Reflection
Imports System.Net
Imports System.ServiceModel
Imports System.ComponentModel

Module Module1

    Public Const CodigoGrupoUsuarioDralaLio As Integer = 11

    <DllImport("user32.dll")> _
    Public Function GetWindowThreadProcessId(ByVal hWnd As IntPtr, <Out()> ByRef lpdwProcessId As UInteger) As UInteger
    End Function

    Public Enum TipoOrigemAcesso
        Indefinido = 0
        MaquinaLocalCliente = 1
        ServidorTS = 2
    End Enum

    Public Enum MetodosAcesso
        Browser = 1
        Direto = 2
        DiretoGW = 3
        Gateway = 4
    End Enum

    ''' <summary>
    ''' Builds the plain text "current time shifted by TimeZone hours|p1|p2|..." and passes it to
    ''' clsCriptografia.CriptografaString with a fixed key string. The date is turned into text by
    ''' VB string concatenation, so its format follows the current culture. With no parameters the
    ''' text is the timestamp followed by a trailing "|".
    ''' </summary>
    Public Function GeraChave(ByVal Parametros() As String, Optional ByVal TimeZone As Integer = 0) As String
        Return clsCriptografia.CriptografaString(Now().AddHours(TimeZone) & "|" & Join(Parametros, "|"), "CHAVE_CRIPTOGRAFIA")
    End Function

    ''' <summary>
    ''' Thin forwarder so callers can use the module name instead of clsProcessosProgramas directly.
    ''' </summary>
    Public Function GetParentProcessId(process As System.Diagnostics.Process) As Integer
        Return clsProcessosProgramas.GetParentProcessId(process)
    End Function

    Public Function isRemoteApp(process As System.Diagnostics.Process) As Boolean
        Return clsProcessosProgramas.isRemoteApp(process)
    End Function

    ''' <summary>
    ''' This overload ignores its argument and always asks clsProcessosProgramas.isRemoteApp about
    ''' an empty string.
    ''' </summary>
    Public Function isRemoteApp(app As System.Windows.Forms.Application) As Boolean
        Return clsProcessosProgramas.isRemoteApp("")
    End Function

    Public Declare Function _
        FindWindow Lib "user32.dll" _
        Alias "FindWindow" (ByVal lpclassname As String, _
        ByVal lpwindowname As String) As IntPtr
    ''' <summary>
    ''' These are the standard Win32 SetWindowPos flags: NOSIZE keeps the current width and height,
    ''' and NOZORDER keeps the window's stacking order. They can be combined with Or.
    ''' </summary>
    Public Const swp_nosize As UInteger = &H1UI
    Public Const swp_nozorder As UInteger = &H4UI

    ''' <summary>
    ''' The field order Left, Top, Right, Bottom matches the Win32 RECT layout that GetWindowRect
    ''' fills through the ByRef Out parameter.
    ''' </summary>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure
    Public Declare Sub GetWindowRect Lib "user32.dll" ( _
      ByVal hwnd As IntPtr, <Out()> ByRef rect As RECT)
    Public Declare Function SetWindowPos Lib "user32.dll" ( _
      ByVal hwnd As IntPtr, ByVal hwndinsertafter As IntPtr, _
      ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, _
      ByVal cy As Integer, ByVal uflags As UInteger) As Boolean

    ''' <summary>
    ''' Callback signature for EnumChildWindows. The enumeration continues while the callback
    ''' returns True.
    ''' </summary>
    Public Delegate Function Win32Callback(ByVal hwnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    <DllImport("user32.Dll")> _
    Public Function EnumChildWindows(ByVal parentHandle As IntPtr, ByVal callback As Win32Callback, ByVal lParam As IntPtr) As Boolean
    End Function

    <DllImport("user32.Dll")> _
    Public Function GetWindow(ByVal hwnd As Long, ByVal wCmd As Long) As Long
    End Function

    <DllImport("user32.Dll")> _
    Public Function GetTopWindow(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.Dll")> _
    Public Function GetNextWindow(ByVal hWnd As IntPtr, ByVal wCmd As UInteger) As IntPtr
    End Function

    ''' <summary>
    ''' The values 1 to 3 equal the Win32 showCmd codes for shown normal, minimized and maximized.
    ''' This lets getStatusJanela cast WINDOWPLACEMENT.showCmd straight to this enum.
    ''' </summary>
    Public Enum StatusJanela
        Indefinido = 0
        Normal = 1
        Minimizada = 2
        Maximizada = 3
    End Enum

    'supoe-se que ele retorne 1 - Normal se a jalen não estiver minimizada e não tiver sido aberta maximizada, 2 - Minímizada e 3 - maximizada
    Public Declare Auto Function GetWindowText Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Int32) As Int32

    <DllImport("user32.dll")> _
    Public Function GetWindowPlacement(ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    End Function

    ''' <summary>
    ''' Sequential layout keeps the fields in declaration order for marshalling to
    ''' GetWindowPlacement, which fills them in place.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure WINDOWPLACEMENT
        Public length As Int32
        Public flags As Int32
        Public showCmd As Int32
        Public ptMinPosition As System.Drawing.Point
        Public ptMaxPosition As System.Drawing.Point
        Public rcNormalPosition As System.Drawing.Rectangle
    End Structure

    <DllImport("user32.dll")> _
    Public Function ShowWindowAsync(ByVal hWnd As IntPtr, ByVal nCmdShow As Int32) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Public Function IsWindow(ByVal hWnd As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Module-level client shared by the whole program. WithEvents lets Handles clauses in this
    ''' module bind to its events.
    ''' </summary>
    Public WithEvents Mensageiro As MensageiroClient

    ''' <summary>
    ''' True when getWindowHandleGE finds a matching window, including after its one focus-and-retry
    ''' pass. When the handle is zero the function falls through and returns the Boolean default,
    ''' False.
    ''' </summary>
    Public Function GeAberto() As Boolean
        Dim handle As IntPtr = getWindowHandleGE(True)
        If handle <> IntPtr.Zero Then
            Return True
        End If
    End Function

    Public Declare Auto Function EnumThreadWindows Lib "user32.dll" (ByVal threadId As Integer, ByVal callback As EnumWindowsProc, ByVal lParam As IntPtr) As Boolean
    Public Delegate Function EnumWindowsProc(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

    ''' <summary>
    ''' GetWindowPlacement requires length to be set to the structure size before the call. Its
    ''' Boolean result is ignored, so on failure showCmd stays 0 and the method returns Indefinido.
    ''' A showCmd outside 0 to 3 comes back as an unnamed enum value.
    ''' </summary>
    Public Function getStatusJanela(ByVal hwnd As IntPtr) As StatusJanela
        Dim wPos As WINDOWPLACEMENT = New WINDOWPLACEMENT
        wPos.length = Marshal.SizeOf(wPos)
        GetWindowPlacement(hwnd, wPos)
        Return wPos.showCmd
    End Function

    ''' <summary>
    ''' Obtem o handle de uma janela a partir do seu titulo
    ''' </summary>
    ''' <param name="TituloJanela">Titulo da janela a ser pesquisada</param>
    ''' <returns>IntPtr.Zero se não encontrou nenhuma janela</returns>
    ''' <remarks>Obs: É necessário habilitar a opção "Permitir Acesso a interface do Windows" no G.Works
    ''' via TS, há uma tela que informa como atrtibuir esta permissão</remarks>
    Public Function getWindowHandleGE(ByVal FocaProgramaSeNaoAchar As Boolean, Optional ByVal TituloJanela As String = "G.Works Enterprise", Optional ByVal teste As Boolean = False) As IntPtr
        ' Starts at zero so that the non-focusing path returns IntPtr.Zero when no process yields
        ' a matching title.
        Dim H As IntPtr = IntPtr.Zero
        Dim mstscProcesses As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcesses()

        ' Scans every running process, but only those named MSTSC or GE (compared in upper case)
        ' have their root windows inspected. Exceptions per process, such as reading a process
        ' that has exited, are swallowed so the scan continues.
        For Each proc As System.Diagnostics.Process In mstscProcesses
            Try
                If proc.ProcessName.ToUpper = "MSTSC" Or proc.ProcessName.ToUpper = "GE" Then
                    For Each hWnd As IntPtr In clsProgramas.GetRootWindowsOfProcess(proc.Id)
                        Dim titulo As String = clsProgramas.PegaTituloJanela(hWnd)
                        If teste Then Debug.WriteLine(hWnd.ToString & ": " & titulo & " " & getStatusJanela(hWnd).ToString & "-" & clsProgramas.PegaPosicaoPrograma(hWnd).Height)
                        ' Contains makes the match a substring match: any root window whose title
                        ' includes TituloJanela is accepted. The first match across all processes
                        ' wins.
                        If titulo.Contains(TituloJanela) Then
                            H = hWnd
                            ' In test mode the process's MainWindowHandle is returned instead of
                            ' the matched root window, and each window's handle, title, state and
                            ' height is written to the debug output above.
                            If teste Then Return proc.MainWindowHandle
                            Return H
                        ElseIf titulo.Length > 0 Then
                            If clsProgramas.PegaPosicaoPrograma(hWnd).Height > 1000 Then
                            End If
                        End If
                    Next
                    H = IntPtr.Zero
                End If
            Catch ex As Exception
            End Try
        Next
        ' On a miss with focusing enabled, the method tries to activate windows titled "GE 0", "GE
        ' 3.0" and "G.Works" in that order. It then searches once more with focusing off, so the
        ' recursion stops after one retry. The retry always uses the default title, not the
        ' TituloJanela that was passed in.
        If FocaProgramaSeNaoAchar Then
            clsProgramas.FocaPrograma("GE 0", clsProgramas.MetodoFoco.AppActivate)
            clsProgramas.FocaPrograma("GE 3.0", clsProgramas.MetodoFoco.AppActivate)
            clsProgramas.FocaPrograma("G.Works", clsProgramas.MetodoFoco.AppActivate)
            Return getWindowHandleGE(False, "G.Works Enterprise")
        Else
            Return H
        End If
    End Function

    ''' <summary>
    ''' KeyPress filter for lists of numbers: digits and control keys pass, the separators / space ,
    ''' ; and - are rewritten to "/", and every other key is rejected. For example, typing 12-05
    ''' produces "12/05".
    ''' </summary>
    Sub SeparaPorBarras(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '-- Aceitar somente numeros
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            If e.KeyChar.ToString = "/" Or e.KeyChar.ToString = " " Or e.KeyChar.ToString = "," Or e.KeyChar.ToString = ";" Or e.KeyChar.ToString = "-" Then
                e.KeyChar = "/"
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validating handler that lets a bound TextBox be left empty. When its text is "", it walks up
    ''' Parent links to the enclosing Form. It then sets the first binding's member on the current
    ''' DataRowView to DBNull instead of leaving an empty string for the binding to convert. Any
    ''' failure in that write-back is ignored.
    ''' </summary>
    Sub AceitaVazio(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        If TypeOf sender Is TextBox Then
            If sender.Text = "" Then
                Dim ctrl As Control = New Control
                Dim frm As Form = New Form
                ctrl = sender.Parent
                While frm.Name = ""
                    If TypeOf ctrl Is Form Then
                        frm = DirectCast(ctrl, Form)
                    Else
                        ctrl = ctrl.Parent
                    End If
                End While
                Try
                    ' The form's BindingContext for the binding's DataSource yields the
                    ' CurrencyManager, whose Current row is the one shown. The DirectCast to
                    ' DataRowView assumes the source is a DataTable or DataView.
                    Dim dvr As DataRowView = frm.BindingContext(sender.DataBindings.Item(0).DataSource).Current
                    dvr.Item(sender.DataBindings.Item(0).BindingMemberInfo.BindingMember) = DBNull.Value
                Catch
                    'Algo errado
                End Try
            End If
        End If
    End Sub

    '-- Aceitar somente numeros
    Sub AceitaSomenteNumeros(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '-- Aceitar somente numeros
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPress filter for e-mail text. It blocks a second "@", an "@" or "." at the caret start, a
    ''' "." right after another "." before the caret, and space, comma, semicolon and colon. All
    ''' other keys pass.
    ''' </summary>
    Sub AceitaSomenteEmail(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If sender.text.Contains("@") And e.KeyChar = "@" Then
            e.Handled = True
        ElseIf sender.SelectionStart = 0 And (e.KeyChar = "@" Or e.KeyChar = ".") Then
            e.Handled = True
        ElseIf e.KeyChar = "." AndAlso sender.SelectionStart > 0 AndAlso sender.text.ToString.Substring(sender.SelectionStart - 1, 1) = "." Then
            e.Handled = True
        ElseIf e.KeyChar = " " Then
            e.Handled = True
        ElseIf (e.KeyChar = "," OrElse e.KeyChar = ";") OrElse e.KeyChar = ":" Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits, control keys and a single "x" separator for forms like "10x20". An "x" is
    ''' refused at position 0 or when one is already present. An uppercase X is lowered to "x" so
    ''' the Contains("x") checks see it.
    ''' </summary>
    Sub AceitaSomenteNumerosX(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> "x" And e.KeyChar <> "X" Then
            e.Handled = True
        ElseIf sender.text.contains("x") And (e.KeyChar = "x" Or e.KeyChar = "X") Then
            e.Handled = True
        ElseIf sender.SelectionStart = 0 And (e.KeyChar = "x" Or e.KeyChar = "X") Then
            e.Handled = True
        ElseIf Not sender.text.contains("x") And e.KeyChar = "X" Then
            e.KeyChar = "x"
        End If
    End Sub

    ''' <summary>
    ''' Accepts digits with a single decimal comma. "." is rewritten to "," when no comma exists
    ''' yet, so typing 12.5 gives "12,5". A second separator, or one typed at position 0, is
    ''' rejected.
    ''' </summary>
    Sub AceitaSomenteValores(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Char.IsNumber(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False And e.KeyChar <> "," And e.KeyChar <> "." Then
            e.Handled = True
        ElseIf sender.text.contains(",") And (e.KeyChar = "," Or e.KeyChar = ".") Then
            e.Handled = True
        ElseIf sender.SelectionStart = 0 And (e.KeyChar = "," Or e.KeyChar = ".") Then
            e.Handled = True
        ElseIf Not sender.text.contains(",") And e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    '-- Aceitar somente letras
    Sub AceitaSomenteLetras(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        '-- Aceitar somente letras
        If Char.IsLetter(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPress filter that rejects only the slash, backslash and single-quote keys and lets
    ''' everything else through.
    ''' </summary>
    Sub ImpedeCaracteresInvalidos(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "/" OrElse e.KeyChar = "\" OrElse e.KeyChar = "'" Then
            e.Handled = True
        End If
    End Sub

    '-- Converte para valor os elementos passados
    Sub ConverteParaValor(ByVal sender As Object, ByVal e As System.EventArgs)
        '-- Está passando algo como numerico ?
        If IsNumeric(sender.Text) Then
            ' Reformats any numeric text with the "n" format: group separators and two decimals in
            ' the current culture, for example 1234.5 becomes "1,234.50" under en-US. Non-numeric
            ' text is left unchanged.
            sender.Text = Convert.ToDouble(sender.Text).ToString("n")
        End If
    End Sub

    ''' <summary>
    ''' Adds one bound column whose kind follows TipoCampo. Each column's Name and DataPropertyName
    ''' are both NomeCampo, so later lookups by Grid.Columns(NomeCampo) find it. Passing
    ''' GetType(CheckBox), GetType(ComboBox) or an image type picks the column kind rather than a
    ''' data type. For ComboBox columns, dtOpcoes, DisplayName and ValueMember supply the choices.
    ''' </summary>
    Sub AdicionaCampoGrid(ByRef Grid As DataGridView, _
                          ByVal NomeCabecalho As String, _
                          ByVal NomeCampo As String, _
                          ByVal TipoCampo As System.Type, _
                          Optional ByVal TamanhoCampo As Integer = 0, _
                          Optional ByVal CasasDecimais As Integer = 2, _
                          Optional ByVal SomenteLeitura As Boolean = False, _
                          Optional ByVal Alinhamento As DataGridViewContentAlignment = _
                              DataGridViewContentAlignment.NotSet, _
                          Optional ByVal dtOpcoes As DataTable = Nothing,
                          Optional ByVal DisplayName As String = "",
                          Optional ByVal ValueMember As String = "",
                          Optional ByVal Mascara As String = "")
        If TipoCampo Is GetType(String) Then
            Dim Coluna As New DataGridViewTextBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            ' For text columns TamanhoCampo becomes the editing length limit; the integer and
            ' double branches below fix it at 8 instead.
            Coluna.MaxInputLength = TamanhoCampo
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
        ElseIf TipoCampo.Name = "DateTime" Then
            Dim Coluna As New DataGridViewTextBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.MaxInputLength = TamanhoCampo
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
            Grid.Columns(NomeCampo).DefaultCellStyle.Format = "dd/MM/yyyy HH:mm"
            Grid.Columns(NomeCampo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ElseIf TipoCampo Is GetType(Date) Then
            Dim Coluna As New DataGridViewTextBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.MaxInputLength = TamanhoCampo
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
            Grid.Columns(NomeCampo).DefaultCellStyle.Format = "dd/MM/yyyy"
            Grid.Columns(NomeCampo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ElseIf TipoCampo Is GetType(Integer) OrElse _
               TipoCampo Is GetType(Long) Then
            Dim Coluna As New DataGridViewTextBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.MaxInputLength = 8
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
        ElseIf TipoCampo Is GetType(Double) Then
            Dim Coluna As New DataGridViewTextBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.MaxInputLength = 8
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
            ' The format has as many zeros after the point as CasasDecimais: the default 2 gives
            ' "0.00", so 3.14159 shows as 3.14 and 5 shows as 5.00.
            Grid.Columns(NomeCampo).DefaultCellStyle.Format = _
                "0." & StrDup(CasasDecimais, "0")
            Grid.Columns(NomeCampo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ElseIf TipoCampo Is GetType(CheckBox) OrElse _
               TipoCampo Is GetType(Boolean) Then
            Dim Coluna As New DataGridViewCheckBoxColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
        ElseIf TipoCampo Is GetType(ComboBox) Then
            Dim Coluna As New DataGridViewComboBoxColumn()
            Coluna.DataSource = dtOpcoes
            Coluna.DisplayMember = DisplayName
            Coluna.ValueMember = ValueMember
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.ReadOnly = SomenteLeitura
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
        ElseIf TipoCampo Is GetType(Bitmap) OrElse TipoCampo Is GetType(Image) Then
            Dim Coluna As New DataGridViewImageColumn()
            Coluna.HeaderText = NomeCabecalho
            Coluna.DataPropertyName = NomeCampo
            Coluna.Name = NomeCampo
            Grid.Columns.Add(Coluna)
            Grid.Columns(NomeCampo).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Else
            ' An unsupported type shows an error box and adds no column, so the alignment step
            ' below never runs on a missing column.
            MsgBox("Tipo desconhecido: " & TipoCampo.ToString, MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' NotSet is 0 and is treated as False here. Only a nonzero alignment overrides the
        ' per-type alignment chosen above, for example MiddleCenter replacing the MiddleRight of a
        ' Double column.
        If Alinhamento Then
            Grid.Columns(NomeCampo).DefaultCellStyle.Alignment = Alinhamento
        End If
    End Sub

    ''' <summary>
    ''' Returns max(NomeCampo)+1 from the table through BancoDados.AbreTabela. A custom InstrucaoSQL
    ''' must alias its result column as NovoCodigo. On an empty table, MAX yields NULL, which
    ''' arrives as DBNull and makes the first code 1.
    ''' </summary>
    Public Function NovoCodigo(ByVal Tabela As String, _
                               Optional ByVal InstrucaoSQL As String = "", _
                               Optional ByVal NomeCampo As String = "Codigo") As Int64
        Dim dtb As New DataTable
        If InstrucaoSQL.Length = 0 Then
            InstrucaoSQL = "select max(" & NomeCampo & ") + 1 as NovoCodigo from " & Tabela
        End If

        dtb = BancoDados.AbreTabela(Tabela, InstrucaoSQL)
        If TypeOf (dtb.Rows(0).Item("NovoCodigo")) Is System.DBNull Then
            Return 1
        Else
            Return dtb.Rows(0).Item("NovoCodigo")
        End If
    End Function

    ''' <summary>
    ''' In-memory counterpart that computes the maximum of NomeCampo over rows already loaded in the
    ''' DataTable. For example, a highest code of 41 gives 42, and a table with no rows gives
    ''' DBNull, so the result is 1.
    ''' </summary>
    Public Function NovoCodigo(ByVal Tabela As DataTable, _
                               Optional ByVal NomeCampo As String = "Codigo") As Int64
        If TypeOf (Tabela.Compute("max(" & NomeCampo & ")", "")) Is System.DBNull Then
            Return 1
        Else
            Return Tabela.Compute("max(" & NomeCampo & ")", "") + 1
        End If
    End Function

    ''' <summary>
    ''' Format event handler for a binding: converts the value to a Double and shows it with the "n"
    ''' format. DBNull is left alone so empty fields stay empty.
    ''' </summary>
    Public Sub FormataNumeroReal(ByVal sender As Object, _
                                 ByVal e As System.Windows.Forms.ConvertEventArgs)
        If Not (TypeOf e.Value Is DBNull) Then
            e.Value = Convert.ToDouble(e.Value).ToString("n")
        End If
    End Sub

    ''' <summary>
    ''' Splits a minute count into zero-padded hours and minutes. For example, 135 gives Horas =
    ''' Int(2.25) = 2 and 135 - 120 = 15 minutes, so the result is "02:15h", or "02:15" when
    ''' ColocarUnidade is False. Hours beyond 99 simply print with more digits.
    ''' </summary>
    Public Function FormataTempo(ByVal Minutos As Int64, _
                                 Optional ByVal ColocarUnidade As Boolean = True) As String
        Dim Horas As Int64 = Int(ConverteMinutosHoras(Minutos))
        Minutos -= Horas * 60
        FormataTempo = Format(Horas, "00") & ":" & Format(Minutos, "00") & IIf(ColocarUnidade, "h", "")
    End Function

    ''' <summary>
    ''' Uses floating division, so 90 minutes becomes 1.5 and not 1. FormataTempo depends on this
    ''' and truncates the result itself.
    ''' </summary>
    Public Function ConverteMinutosHoras(ByVal Minutos As Int64) As Double
        ConverteMinutosHoras = (Minutos / 60)
    End Function

    ''' <summary>
    ''' Converte o tempo informado no formato HH:NN em minutos
    ''' Exemplo: "3:00" = 180; "3:15" = 195
    ''' </summary>
    Public Function ConverteTempoMinutos(ByVal Tempo As String) As Int64
        'Se for em horas
        If Mid(Tempo, Tempo.Length, 1).ToLower = "h" Then
            ' Drops a trailing "h" or "H" so "2:30h" and "2:30" parse alike. For "2:30" the code
            ' then reads 2 hours and 30 minutes and returns 150. The input must contain a colon
            ' and numeric parts; ConsisteTempo checks exactly this and should run first.
            Tempo = Mid(Tempo, 1, Tempo.Length - 1)
        End If
        Dim Horas As Integer = CInt(Mid(Tempo, 1, InStr(Tempo, ":") - 1))
        Dim Minutos As Integer = CInt(Mid(Tempo, InStr(Tempo, ":") + 1))
        ConverteTempoMinutos = (Horas * 60) + Minutos
    End Function

    Public Function ConsisteTempo(ByVal Tempo As String) As Boolean
        ' The empty case is rejected first because Mid with a start of Tempo.Length = 0 would
        ' raise instead of returning.
        If Tempo.Length = 0 Then
            Return False
        End If
        'Se for em horas
        If Mid(Tempo, Tempo.Length, 1).ToLower = "h" Then
            Tempo = Mid(Tempo, 1, Tempo.Length - 1)
        End If
        ' Valid means text before and after the first colon both pass IsNumeric after any trailing
        ' "h" is dropped. Ranges are not checked, so "1:75" is accepted.
        If InStr(Tempo, ":") > 0 Then
            If (IsNumeric(Mid(Tempo, 1, InStr(Tempo, ":") - 1)) And
                IsNumeric(Mid(Tempo, InStr(Tempo, ":") + 1))) Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Public Sub FormataData(ByVal sender As Object, _
                           ByVal e As System.Windows.Forms.ConvertEventArgs)
        ' Format event handler that shows any value IsDate accepts as day/month/year, without the
        ' time. Other values are left unchanged.
        If IsDate(e.Value) Then
            e.Value = Format(e.Value, "dd/MM/yyyy")
        End If
    End Sub

    ''' <summary>
    ''' Parse event handler that turns edited text back into a DateTime for the bound field. It does
    ''' nothing unless the target type is DateTime and the value is a String.
    ''' </summary>
    Public Sub ParseDate(ByVal sender As Object, ByVal e As System.Windows.Forms.ConvertEventArgs)
        Dim sDate As String

        If Not e.DesiredType.Equals(GetType(System.DateTime)) Then
            Return
        End If

        If Not e.Value.GetType.Equals(GetType(String)) Then
            Return
        End If

        'Pickup the issue value from the Binding Event Argument.
        sDate = e.Value

        Try
            ' DateTime.Parse uses the current culture. On failure the message is shown and e.Value
            ' stays the original string.
            e.Value = DateTime.Parse(sDate)
        Catch except As Exception
            MessageBox.Show(except.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Punctuates by length of the trimmed text: 11 characters are shown as 123.456.789-01, and 14
    ''' as 12.345.678/0001-95. Any other length is returned unchanged. The input must already be
    ''' digits only; no check is done here.
    ''' </summary>
    Public Function FormataCNPJeCPF(ByVal Valor As String) As String
        If Valor.Trim.Length = 11 Then
            Return Mid(Valor, 1, 3) & "." & _
                   Mid(Valor, 4, 3) & "." & _
                   Mid(Valor, 7, 3) & "-" & _
                   Mid(Valor, 10)
        ElseIf Valor.Trim.Length = 14 Then
            Return Mid(Valor, 1, 2) & "." & _
                   Mid(Valor, 3, 3) & "." & _
                   Mid(Valor, 6, 3) & "/" & _
                   Mid(Valor, 9, 4) & "-" & _
                   Mid(Valor, 13)
        Else
            Return Valor
        End If
    End Function

    ''' <summary>
    ''' Loose check: non-empty, contains "@", has no space after trimming the ends, and has no "!".
    ''' Anything else passes, including "a@" with no domain.
    ''' </summary>
    Public Function ConsisteEmail(ByVal Email As String) As Boolean
        If Email.Length = 0 Then
            Return False
        End If
        If Not InStr(Email, "@") > 0 Then
            Return False
        End If
        If Email.Trim.Contains(Chr(32)) OrElse Email.Contains("!") Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Trims first, then copies characters from last to first, so " abc " becomes "cba".
    ''' </summary>
    Public Function Inverte(ByVal Texto As String) As String
        Dim TextoInvertido As New System.Text.StringBuilder("")
        Dim Cont As Integer
        Texto = Trim(Texto)
        For Cont = Texto.Length To 1 Step -1
            TextoInvertido.Append(Mid(Texto, Cont, 1))
        Next
        Inverte = TextoInvertido.ToString
    End Function

    Public Function ValidaCNPJ(ByVal CNPJ As String) As Boolean

        Dim Inteiro As Integer
        Dim TotalMultiplicado As Long
        Dim digito1 As Integer
        Dim digito2 As Integer

        ' Punctuation and spaces are removed, so formatted and bare input validate alike. It then
        ' needs exactly 14 numeric characters that are not all zeros.
        CNPJ = CNPJ.Replace(".", "").Replace("/", "").Replace("-", "").Replace(" ", "").Trim
        If Not IsNumeric(CNPJ) _
           Or Len(CNPJ) <> 14 _
           Or CNPJ = "00000000000000" Then
            ValidaCNPJ = False
        Else
            ' Pass 5 computes the first check digit over the first 12 digits with weights
            ' 5,4,3,2,9,8,7,6,5,4,3,2. Pass 6 covers 13 digits with weights 6,5,4,3,2,9,...,2.
            ' Each pass takes the sum Mod 11: a remainder of 0 or 1 gives digit 0, otherwise the
            ' digit is 11 minus the remainder, for example remainder 7 gives 4.
            For intContar As Integer = 5 To 6
                TotalMultiplicado = 0
                Dim intMult As Integer = intContar
                For Inteiro = 1 To (intContar + 7)
                    TotalMultiplicado = TotalMultiplicado + Val(Mid(CNPJ, Inteiro, 1)) * intMult
                    intMult = IIf(intMult > 2, intMult - 1, 9)
                Next
                TotalMultiplicado = TotalMultiplicado Mod 11
                If intContar = 5 Then
                    digito1 = IIf(TotalMultiplicado > 1, 11 - TotalMultiplicado, 0)
                End If
                If intContar = 6 Then
                    digito2 = IIf(TotalMultiplicado > 1, 11 - TotalMultiplicado, 0)
                End If
            Next
            ' Both computed digits must equal positions 13 and 14. A single mismatch makes the
            ' number invalid.
            If digito1 = Val(Mid(CNPJ, 13, 1)) And _
               digito2 = Val(Mid(CNPJ, 14, 1)) Then
                ValidaCNPJ = True
            Else
                ValidaCNPJ = False
            End If
        End If
    End Function

    '09/08/11    
    Public Function ValidaCPF(ByVal CPF As String) As Boolean
        ' Dots, hyphens and spaces are removed; the first nine digits are the base for both check
        ' digits.
        CPF = CPF.Replace(".", "").Replace("-", "").Replace(" ", "").Trim
        Dim CPFAux As String = Mid(CPF, 1, 9)
        Dim TmpCPF1 As Integer = 0
        Dim TmpDigito As Integer
        Dim strDigito As String
        Dim vezes As Integer = 10
        Dim i As Integer

        ' The input must be exactly 11 numeric characters and not all zeros before the weighted
        ' sums run.
        If Not IsNumeric(CPF) _
           Or Len(CPF) <> 11 _
           Or CPF = "00000000000" Then
            Return False
        End If
        ' First check digit: the nine base digits are weighted 10 down to 2. For example, a sum of
        ' 162 leaves remainder 8, so the digit is 11 - 8 = 3, while remainders 0 and 1 give 0.
        For i = 0 To CPFAux.ToString.Length - 1
            TmpCPF1 = TmpCPF1 + CInt(CPFAux.ToString.Chars(i).ToString) * vezes
            vezes = vezes - 1
        Next
        If TmpCPF1 Mod 11 < 2 Then
            TmpDigito = 0
        Else
            TmpDigito = 11 - (TmpCPF1 Mod 11)
        End If
        strDigito = TmpDigito
        TmpCPF1 = 0
        ' The second digit repeats the rule over ten digits, the base plus the first check digit,
        ' with weights 11 down to 2.
        CPFAux = CPFAux & strDigito
        vezes = 11
        For i = 0 To CPFAux.ToString.Length - 1
            TmpCPF1 = TmpCPF1 + CInt(CPFAux(i).ToString) * vezes
            vezes = vezes - 1
        Next
        If TmpCPF1 Mod 11 < 2 Then
            TmpDigito = 0
        Else
            TmpDigito = 11 - (TmpCPF1 Mod 11)
        End If
        strDigito = strDigito & TmpDigito
        ' The two computed digits, joined as text, must equal the last two characters of the
        ' cleaned input.
        If (strDigito = Mid(CPF, 10, CPF.Length)) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Marks every column NotSortable so header clicks never reorder rows. On a grid with no
    ''' columns ColCount is -1 and the loop does not run.
    ''' </summary>
    Public Sub ImpedeReordenacao(ByVal grid As DataGridView)
        'determine the column count of your datagridview
        Dim ColCount As Integer = grid.ColumnCount - 1
        Dim Cont As Integer

        'loop through the columns of your datagridview and 
        'set the sortmode to not sortable. not sure why the default is the first column
        'setting the sortmode to not sortable took care of it
        For Cont = 0 To ColCount
            grid.Columns(Cont).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
    End Sub

    ''' <summary>
    ''' Pads Texto to Tamanho characters with CaracterComplementar: "D" right-aligns, "C" centres,
    ''' and any other value left-aligns. For centring, "ab" to width 7 leaves 5 to fill, giving 2
    ''' before and 3 after. If Texto is longer than Tamanho the fill count is negative, which StrDup
    ''' rejects with an exception.
    ''' </summary>
    Public Function FormataTexto(ByVal Texto As String, ByVal Tamanho As Integer, _
        Optional ByVal Alinhamento As String = "E", _
        Optional ByVal CaracterComplementar As String = " ") As String
        Tamanho -= Texto.Length
        If Alinhamento.ToUpper = "D" Then
            '-- Alinhamento a Direita
            FormataTexto = StrDup(Tamanho, CaracterComplementar) & Texto
        ElseIf Alinhamento.ToUpper = "C" Then
            Dim TamInicial As Integer = Int(Tamanho / 2)
            Dim TamFinal As Integer = Tamanho - TamInicial
            FormataTexto = StrDup(TamInicial, CaracterComplementar) & Texto & _
                           StrDup(TamFinal, CaracterComplementar)
        Else
            '-- Alinhamento a Esquerda
            FormataTexto = Texto & StrDup(Tamanho, CaracterComplementar)
        End If
    End Function

    ''' <summary>
    ''' Downloads ArquivoDownload with an HTTP GET into ArquivoDestino. It creates the target folder
    ''' if needed and disables caching so the server copy is always fetched. It returns True once
    ''' the copy finishes; network and file errors are not caught and reach the caller.
    ''' </summary>
    Public Function FazDownload(ByVal ArquivoDestino As String, ByVal ArquivoDownload As String) As Boolean
        Dim wr As HttpWebRequest = WebRequest.Create(ArquivoDownload)
        Dim CP As System.Net.Cache.HttpRequestCachePolicy = New System.Net.Cache.HttpRequestCachePolicy(System.Net.Cache.HttpRequestCacheLevel.NoCacheNoStore)
        wr.CachePolicy = CP
        wr.Method = "GET"

        '09/09/11 -- Em uma pasta cuidadosamente criada para isso
        If Not Directory.Exists(Path.GetDirectoryName(ArquivoDestino)) Then
            Directory.CreateDirectory(Path.GetDirectoryName(ArquivoDestino))
        End If

        ' Response with the GET request stream
        ' FileMode.Create overwrites any existing file at ArquivoDestino.
        Using wrs As HttpWebResponse = wr.GetResponse, webStream As Stream = wrs.GetResponseStream(),
              downloadto = New FileStream(ArquivoDestino, FileMode.Create)
            ' VB array bounds are inclusive, so this buffer holds 4097 bytes. Each Read returns
            ' how many bytes it filled, and only that many are written. A result of 0 means the
            ' end of the stream.
            Dim buffer As Byte() = New [Byte](4096) {}
            Dim total = 0

            ' Set the current buffer count
            Dim current As Integer = webStream.Read(buffer, 0, buffer.Length)
            Dim filesize As Long = wrs.ContentLength
            ' While the counter is greater than 0
            While current > 0


                ' Add to the total of bytes currently read
                total += current

                ' Write to stream
                downloadto.Write(buffer, 0, current)

                ' Re-read the buffer
                current = webStream.Read(buffer, 0, buffer.Length)

            End While
            webStream.Close()


            ' Close the fileStream
            downloadto.Close()
        End Using

        Return True
    End Function

    ''' <summary>
    ''' Adds this control's Location to that of every ancestor, recursively up to the top-level
    ''' form. Because the form's own Location is on screen, the result approximates a screen
    ''' position that ignores borders and title bar.
    ''' </summary>
    Public Function PegaPosicaoRelativa(ByVal Controle As Control) As Point
        Dim pt As Point = New Point(0, 0)
        pt.X = Controle.Location.X
        pt.Y = Controle.Location.Y
        If Not Controle.Parent Is Nothing Then
            pt.X += PegaPosicaoRelativa(Controle.Parent).X
            pt.Y += PegaPosicaoRelativa(Controle.Parent).Y
        End If
        Return pt
    End Function

    ''' <summary>
    ''' Returns the trimmed text up to the first space, or the whole trimmed text when there is no
    ''' space. For example, "  Ana Maria " gives "Ana".
    ''' </summary>
    Public Function PegaPrimeiraPalavra(ByVal Texto As String) As String
        Dim Palavra As String
        Texto = Texto.Trim
        '-- Pode haver mais um espaço
        ' se sim, pega até o primeiro espaço
        If Texto.Contains(" ") Then
            Palavra = Texto.Substring(0, Texto.IndexOf(" "))
        Else
            Palavra = Texto
        End If
        Return Palavra
    End Function

    ''' <summary>
    ''' Maps a type name, in any letter case, to Integer, Double, String, Date or Boolean. An
    ''' unknown name shows an error box and returns Nothing, which callers such as AdicionaCampoGrid
    ''' must not pass on.
    ''' </summary>
    Public Function PegaTipo(ByVal Tipo As String) As System.Type
        If Tipo.ToUpper = "INTEGER" Then
            Return GetType(Integer)
        ElseIf Tipo.ToUpper = "DOUBLE" Then
            Return GetType(Double)
        ElseIf Tipo.ToUpper = "STRING" Then
            Return GetType(String)
        ElseIf Tipo.ToUpper = "DATE" Then
            Return GetType(Date)
        ElseIf Tipo.ToUpper = "BOOLEAN" Then
            Return GetType(Boolean)
        Else
            MsgBox("Tipo não encontrado: " & Tipo, MsgBoxStyle.Critical)
            Return Nothing
        End If
    End Function

    Public Sub CentralizaForm(ByVal FormACentralizar As Form, ByVal FormBase As Form)
        ' Inside an MDI container the child becomes an MDI child, so its Location is relative to
        ' the parent's client area. Otherwise the base form's screen Location is added after
        ' centring.
        If FormBase.IsMdiContainer Then
            FormACentralizar.MdiParent = FormBase
        End If
        FormACentralizar.StartPosition = FormStartPosition.Manual
        ' Centres the form within the base's size, less 20 pixels of width and 110 of height. For
        ' example, a 1000x800 base and a 400x300 form give (1000-20-400)/2 = 290 and
        ' (800-110-300)/2 = 195.
        FormACentralizar.Location = New Point((FormBase.Bounds.Width - 20 - FormACentralizar.Width) / 2, (FormBase.Bounds.Height - 110 - FormACentralizar.Height) / 2)
        ' Fora de um MDI a posição é na tela: soma a do formulário base
        If Not FormBase.IsMdiContainer Then FormACentralizar.Location += New Size(FormBase.Location)
    End Sub

    '09/08/11
    'Função que desabilita todos os Tabs de um TabControl Passado
    'Caso haja algum Tab que deva permanecer Habilitado passar como parâmetro adicional
    Public Sub DesabilitaTabPages(ByVal objTabControl As TabControl, Optional ByVal Excecao As TabPage = Nothing)
        ' Disables every page except Excecao. With no exception given, all pages are disabled.
        For Each tabpage As TabPage In objTabControl.TabPages
            If Excecao Is Nothing OrElse tabpage IsNot Excecao Then tabpage.Enabled = False
        Next
    End Sub

    ''' <summary>
    ''' Moves to objTabPage while keeping only one page enabled: the current page is disabled, the
    ''' target is enabled, then selected. It does nothing when the target is already selected.
    ''' </summary>
    Public Sub SelecionaTab(ByVal objTabControl As TabControl, ByVal objTabPage As TabPage)
        If objTabControl.SelectedTab IsNot objTabPage Then
            objTabControl.SelectedTab.Enabled = False
            objTabPage.Enabled = True
            objTabControl.SelectedTab = objTabPage
        End If
    End Sub

    Function PrimeiraLetraMaiuscula(ByVal Texto As String, Optional ByVal IgnorarJuncoes As Boolean = True) As String
        ' Lower-casing first matters because ToTitleCase leaves all-capital words unchanged. For
        ' example, "RUA DOS ANJOS" becomes "Rua Dos Anjos", and the replacements below turn it
        ' into "Rua dos Anjos".
        Dim Textomaiusc As String = System.Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(Texto.ToLower)

        If IgnorarJuncoes Then
            ' Only connectives with a space on both sides are lowered, so a first or last word
            ' such as "Da" keeps its capital.
            Textomaiusc = Textomaiusc.Replace(" De ", " de ").Replace(" Do ", " do ").Replace(" Dos ", " dos ").Replace(" Da ", " da ").Replace(" Das ", " das ")
        End If

        Return Textomaiusc
    End Function

    Function IncluiLog(ByVal CodigoUsuario As Integer, ByVal Acao As String, _
                       Optional ByVal EnderecoIP As String = "") As Boolean
        ' The filter codigo < -1 lets the returned table carry the Log columns so NewRow has them.
        ' The new row is filled, appended and passed to BancoDados.Grava, whose result is
        ' returned.
        Dim dtblocal As DataTable = BancoDados.AbreTabela("Log", "select * from Log where codigo < -1")
        Dim drow As DataRow = dtblocal.NewRow
        drow.Item("Codigo") = BancoDados.NovoCodigo("Log", "Codigo")
        drow.Item("Usuario") = CodigoUsuario
        drow.Item("Acao") = Acao
        drow.Item("Data") = Now()
        drow.Item("EnderecoIP") = EnderecoIP
        dtblocal.Rows.Add(drow)
        IncluiLog = BancoDados.Grava(dtblocal)
    End Function

    ''' <summary>
    ''' True for a missing table or one with no rows. The Nothing check runs first so Rows is never
    ''' read on Nothing.
    ''' </summary>
    Function IsNothingOrEmpty(ByRef dt As DataTable) As Boolean
        IsNothingOrEmpty = dt Is Nothing
        If Not IsNothingOrEmpty Then
            IsNothingOrEmpty = dt.Rows.Count = 0
        End If
    End Function


    ''' <summary>
    ''' The ping helpers expect a DataTable with a numeric Tempo column, one row per ping sent.
    ''' Received counts Tempo &gt; 0, and lost counts null or non-positive values, so sent always
    ''' equals received plus lost.
    ''' </summary>
    Function PingsEnviados(ByRef dt As DataTable) As Int64
        Return dt.Rows.Count
    End Function
    Function PingsRecebidos(ByRef dt As DataTable) As Int64
        Return dt.Select("Tempo > 0").Length
    End Function
    Function PingsPerdidos(ByRef dt As DataTable) As Int64
        Return dt.Select("Tempo is null or Tempo <= 0").Length
    End Function

    Function PingMinimo(ByRef dt As DataTable) As Int64
        ' Minimum, maximum and average use only positive Tempo values. With none, Compute returns
        ' DBNull, whose text "" is not numeric, so the result is 0.
        Dim aux As String = dt.Compute("min(Tempo)", "Tempo > 0").ToString()
        If IsNumeric(aux) Then
            Return Convert.ToInt32(aux)
        Else
            Return 0
        End If
    End Function

    Function PingMaximo(ByRef dt As DataTable) As Int64
        Dim aux As String = dt.Compute("max(Tempo)", "Tempo > 0").ToString()
        If IsNumeric(aux) Then
            Return Convert.ToInt32(aux)
        Else
            Return 0
        End If
    End Function

    Function PingMedio(ByRef dt As DataTable) As Int64
        Dim aux As String = dt.Compute("avg(Tempo)", "Tempo > 0").ToString()
        If IsNumeric(aux) Then
            Return Convert.ToInt32(aux)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Keeps each character that IsNumeric accepts on its own and drops the rest, so "AB12C3" gives
    ''' "123".
    ''' </summary>
    Function SomenteNumeros(ByVal texto As String) As String
        Dim textoaux As String = ""

        For i As Integer = 0 To texto.Length - 1
            If IsNumeric(texto.Substring(i, 1)) Then
                textoaux &= texto.Substring(i, 1)
            End If
        Next

        Return textoaux.Trim
    End Function

End Module
