' Operações do serviço dralalio1Soap do stand-in, calculadas das tabelas do MariaDB.
Imports DralaLio

Module Dralalio

    Private Const Segredo As String = "CHAVE_CRIPTOGRAFIA"

    Function Executa(operacao As String, v As Dictionary(Of String, String)) As Object
        Select Case operacao
            Case "PegaCodigoCliente"
                ' Código do cliente pelo CNPJ do usuário principal (grupo 11)
                Dim dt = Consulta("usuario", "select CodigoCliente from usuario where CodigoGrupo = 11 and CPFCNPJ = @p0 and CodigoCliente is not null", New String(v("Cnpj").Where(AddressOf Char.IsDigit).ToArray))
                If dt.Rows.Count = 0 Then Throw New Exception("CNPJ não cadastrado: " & v("Cnpj"))
                Return CInt(dt.Rows(0)(0))
            Case "PegaNomeAtalho"
                Return "GE-" & Format(CInt(Executa("PegaCodigoCliente", v)), "00000") & ".connect"
            Case "PegaSessaoRDP", "PegaSessaoRDP2"
                Return Sessao(CInt(v("CodigoCliente")), v("ComputerName"))
            Case "SistemaCliente"
                Dim codigo = CInt(v("CodigoCliente"))
                Dim dt = Consulta("DralaLioPastas", "select DataParada from DralaLioPastas where Pasta = @p0 and DataExclusao is null and DataParada is not null order by DataParada", Format(codigo, "00000"))
                Dim sistema As New webservice2.clsSistemaCliente With {.CodigoCliente = codigo, .DataParada = If(dt.Rows.Count > 0, CDate(dt.Rows(0)(0)), Nothing)}
                sistema.SistemaEmExecucao = sistema.DataParada = Nothing OrElse sistema.DataParada > Now
                Return sistema
            Case "RegistraLoginLogout"
                Return RegistraLoginLogout(LeChave(v("chave"), Segredo))
            Case "AtualizaDadosAcesso"
                ' SessionId|Login|Versão: grava a versão do programa do cliente na sessão aberta
                Dim c = LeChave(v("chave"), Segredo)
                BancoDados.ExecutaInstrucaoSQL(Parametro("update DralaLioAcessos set Tag3 = @p0 where SessionId = @p1 and Login = @p2 and DataLogout is null", "DralaLio " & c(2), CInt(c(0)), c(1)))
                Return "OK"
        End Select
        Throw New Exception("Operação não disponível: " & operacao)
    End Function

    ''' <summary>
    ''' Sessão aberta (DralaLioAcessos sem logout) do computador do cliente; o serviço de
    ''' integração fica no servidor da sessão, na porta de integração do stand-in.
    ''' </summary>
    Private Function Sessao(codigo As Integer, computador As String) As webservice2.DadosSessao
        Dim dt = Consulta("DralaLioAcessos", "select * from DralaLioAcessos where CodigoCliente = @p0 and NomeComputador = @p1 and DataLogout is null order by DataLogin desc", codigo, computador)
        If dt.Rows.Count = 0 Then Return New webservice2.DadosSessao With {.Mensagem = "Nenhuma sessão aberta para " & computador}
        Dim r = dt.Rows(0)
        Dim pastas = Consulta("DralaLioPastas", "select Servidor from DralaLioPastas where Pasta = @p0 and DataExclusao is null", Format(codigo, "00000"))
        Return New webservice2.DadosSessao With {
            .NomeServidorTS = r("Servidor").ToString,
            .NomeServidorDados = If(pastas.Rows.Count > 0, pastas.Rows(0)(0).ToString, ""),
            .IP = r("Servidor").ToString,
            .URL = r("Servidor").ToString,
            .SessionId = CInt(r("SessionId")),
            .NomeUsuario = r("Login").ToString,
            .PortaComunicacao = PortaIntegracao,
            .DesktopFolder = r("DesktopFolder").ToString,
            .DocumentsFolder = r("DocumentsFolder").ToString,
            .DownloadsFolder = r("DownloadsFolder").ToString}
    End Function

    ''' <summary>
    ''' Campos: login, servidor, opção (1 login, 2 logout), data, modo, método, versão do atalho,
    ''' programa, computador, IP, sessão, Desktop, Documentos, Downloads, código do cliente.
    ''' </summary>
    Private Function RegistraLoginLogout(c As String()) As Boolean
        Dim modo = [Enum].GetName(GetType(ModoLoginLogout), CInt(c(4)))
        If c(2) = "1" Then
            Dim codigo As Object = If(CInt(c(14)) > 0, CInt(c(14)), DBNull.Value)
            Return BancoDados.ExecutaInstrucaoSQL(Parametro("insert into DralaLioAcessos (Login, Servidor, DataLogin, ModoLogin, Tag1, Tag2, Tag3, NomeComputador, EnderecoIP, SessionId, DesktopFolder, DocumentsFolder, DownloadsFolder, CodigoCliente) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, @p11, @p12, @p13)",
                c(0), c(1), CDate(c(3)), modo, c(5), c(6), c(7), c(8), c(9), CInt(c(10)), c(11), c(12), c(13), codigo))
        End If
        Return BancoDados.ExecutaInstrucaoSQL(Parametro("update DralaLioAcessos set DataLogout = @p0, ModoLogout = @p1 where Login = @p2 and Servidor = @p3 and DataLogout is null", CDate(c(3)), modo, c(0), c(1)))
    End Function

    Private Enum ModoLoginLogout
        Normal = 1
        Relogin = 2
        [Service] = 3
    End Enum

End Module
