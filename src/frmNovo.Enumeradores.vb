' Declares the form's enumerations for login and logout choices, where the executable runs, access
' methods, status messages and connection quality, plus a small server record holding a name and a
' disconnection flag.
Partial Public Class frmNovo
    Inherits Form

#Region "Enumeradores"
    ''' <summary>
    ''' Values start at 1, so an unassigned variable of this type holds 0, which matches no named
    ''' member.
    ''' </summary>
    Public Enum OpcaoLoginLogout
        [Login] = 1
        [Logout] = 2
    End Enum

    Public Enum LocalExecutavel
        ''' <summary>
        ''' Being zero, Indefinido is the value an unassigned field of this type starts with.
        ''' </summary>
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

    Private Enum MensagensStatus
        SemDadosSessao = 1
        SemConexao = 2
    End Enum

    Private Enum ModosLogin
        Normal = 1
    End Enum

    Private Enum ModosLogout
        Normal = 1
        Relogin = 2
    End Enum

    Private Enum ModoLoginLogout
        Normal = 1
        Relogin = 2
        [Service] = 3
    End Enum

    Private Enum Qualidades
        Sem_Avaliação = 1
        Boa = 2
        Razoável = 3
        Lenta = 4
        Muito_lenta = 5
    End Enum
#End Region

End Class

#Region "Classes auxiliares"
    Public Class Servidor

        Public Property Nome As String
        Public Property ForcaDesconexaoUnidade As Boolean

        ''' <summary>
        ''' Leaves Nome as Nothing and ForcaDesconexaoUnidade as False until the properties are set.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(ByVal NomeServidor As String, ByVal ForcaDesconexaoUnidadeRede As Boolean)
            Nome = NomeServidor
            ForcaDesconexaoUnidade = ForcaDesconexaoUnidadeRede
        End Sub

    End Class
#End Region
