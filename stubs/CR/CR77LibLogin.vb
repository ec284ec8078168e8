' Stand-in for the maker's sign-in library CR77LibLogin (session HSIS, connection, plain sign-in without a password store).
Option Strict Off
Option Explicit On

Imports System.Configuration

Namespace CR77LibLogin

    ''' <summary>The session (HSIS).</summary>
    Public Class CrSessao
        Public BDConexao As ADODB.Connection
        Public BDClasse As Short = -1
        Public CodEmpresa As String = ""
        Public NomeEmpresa As String = ""
        Public CustomID As String = ""
        ''' <summary>Install root, with a trailing separator.</summary>
        Public DiretorioRoot As String = ""
        Public MostraTituloTBar As Boolean = True
        Public NroModulo As Short
        Public NroChaveModKey As Integer
        Public NroEstacao As Short
        Public TipoPessoaPadrao As String = ""
        ''' <summary>0 = administrator (every check skipped).</summary>
        Public UsrNivel As Short
        Public UsrNome As String = ""
        Public UsrNomeNivel As String = ""
        Public UsrPrivilegioNivel As String = ""
        Public VERSAO As String = ""
    End Class

    ''' <summary>A sign-in handed over on the command line (/data source/station/user/level).</summary>
    Public Class CrConexLogin
        Public FonteDados As String = ""
        Public NroEstacao As String = ""
        Public UserID As String = ""
        Public UsrNivel As String = ""
    End Class

    Public Module CR77LibLoginGeral

        Public HSIS As New CrSessao
        Public HConexLoginAtivo As New CrConexLogin
        Public oLogin As New CrLogin

        ''' <summary>Hands the session's connection to a data object.</summary>
        Public Sub SetaConexao(ByRef conexao As ADODB.Connection)
            conexao = HSIS.BDConexao
        End Sub

        ''' <summary>
        ''' Opens the connection of the data source named on the command line (or the default one) from
        ''' App.config's connectionStrings into HSIS.BDConexao. On failure a message and False.
        ''' </summary>
        Public Function CR_f77AbreConexao(Optional p1 As Object = 0, Optional p2 As Object = False, Optional p3 As Object = 0, Optional p4 As Object = False, Optional p5 As Object = "", Optional p6 As Object = "") As Boolean
            Dim fonte As String = Trim(HConexLoginAtivo.FonteDados)
            If fonte = "" Then fonte = CR77Lib.gFonteDadosPadrao
            Dim cs As ConnectionStringSettings = ConfigurationManager.ConnectionStrings(fonte)
            If cs Is Nothing Then
                VBLibrary.VB6Dialogs.Ask("A fonte de dados """ & fonte & """ não está configurada.", MsgBoxStyle.Critical, "Conexão")
                Return False
            End If
            Try
                Dim cn As New ADODB.Connection
                cn.Open(cs.ConnectionString)
                HSIS.BDConexao = cn
                HSIS.BDClasse = CR77Lib.DAO_BANCO_TIPO.MYSQL
                Dim b As New System.Data.Common.DbConnectionStringBuilder
                b.ConnectionString = cs.ConnectionString
                CR77Lib.CR_oRegConexao.FonteDados = fonte
                CR77Lib.CR_oRegConexao.UserID = LeChave(b, "User ID", "UserID", "Uid", "User", "Username")
                CR77Lib.CR_oRegConexao.UserPWD = LeChave(b, "Password", "Pwd")
                Return True
            Catch ex As Exception
                VBLibrary.VB6Dialogs.Ask("Não foi possível conectar à fonte de dados """ & fonte & """." & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Conexão")
                Return False
            End Try
        End Function

        Private Function LeChave(b As System.Data.Common.DbConnectionStringBuilder, ParamArray nomes() As String) As String
            For Each n As String In nomes
                Dim v As Object = Nothing
                If b.TryGetValue(n, v) Then Return CStr(v)
            Next
            Return ""
        End Function

        ''' <summary>
        ''' Plain sign-in: the user and level come from the command line (HConexLoginAtivo) or, without
        ''' one, from a dialog asking the user name (level from CR_USUARIO). No password store.
        ''' </summary>
        Public Function CR_f77Login(Optional ByRef verificaConexoes As Boolean = False, Optional ByRef verSenhaUsuario As Boolean = False, Optional ByRef codSistema As String = "") As Boolean
            Dim perfil As CRLgnMgr80.CRPerfil
            If Trim(HConexLoginAtivo.UserID) <> "" Then
                perfil = PerfilDoUsuario(Trim(HConexLoginAtivo.UserID))
                If perfil Is Nothing Then
                    perfil = New CRLgnMgr80.CRPerfil
                    perfil.CR_UserID = Trim(HConexLoginAtivo.UserID)
                End If
                perfil.CR_UserNivel = CShort(Val(HConexLoginAtivo.UsrNivel))
                If perfil.CR_UserNomeNivel = "" Then perfil.CR_UserNomeNivel = "Nível " & perfil.CR_UserNivel
                HSIS.NroEstacao = CShort(Val(HConexLoginAtivo.NroEstacao))
            Else
                perfil = oLogin.PedeUsuario("Identificação do Usuário", "", True)
                If perfil Is Nothing Then Return False
            End If
            HSIS.UsrNome = perfil.CR_UserID
            HSIS.UsrNivel = perfil.CR_UserNivel
            HSIS.UsrNomeNivel = perfil.CR_UserNomeNivel
            HSIS.UsrPrivilegioNivel = perfil.CR_UserPrivilegioNivel
            If HSIS.DiretorioRoot = "" Then HSIS.DiretorioRoot = CR77Lib.gDiretorioRoot
            HSIS.MostraTituloTBar = True
            CR77Lib.oAudit.CR_aUserID = UCase(HSIS.UsrNome)
            Return True
        End Function

        ''' <summary>The user's profile from CR_USUARIO, or Nothing when the user is not registered.</summary>
        Friend Function PerfilDoUsuario(usuario As String) As CRLgnMgr80.CRPerfil
            Dim rs As ADODB.Recordset = CR77Lib.CrBanco.Consulta("SELECT CodUsuario, Nivel, NomeNivel, PrivilegioNivel FROM CR_USUARIO WHERE CodUsuario = ?", UCase(usuario))
            Dim perfil As CRLgnMgr80.CRPerfil = Nothing
            If Not rs.EOF Then
                perfil = New CRLgnMgr80.CRPerfil
                perfil.CR_UserID = usuario
                perfil.CR_UserNivel = CShort("0" & rs.Fields("Nivel").Value)
                perfil.CR_UserNomeNivel = "" & rs.Fields("NomeNivel").Value
                perfil.CR_UserPrivilegioNivel = "" & rs.Fields("PrivilegioNivel").Value
            End If
            rs.Close()
            Return perfil
        End Function

    End Module

    ''' <summary>oLogin: the change-password and re-authentication dialogs, all the same plain dialog asking the user name.</summary>
    Public Class CrLogin

        Private mAberto As Boolean

        ''' <summary>Confirms the user in the dialog. There is no password store, so nothing is changed; True when confirmed.</summary>
        Public Function CR_TrocaSenha(usuario As String) As Boolean
            Return PedeUsuario("Troca de Senha", usuario, False) IsNot Nothing
        End Function

        ''' <summary>Unlock by the same user: his profile, or Nothing when cancelled.</summary>
        Public Function CR_LoginInterno(usuario As String) As CRLgnMgr80.CRPerfil
            Return PedeUsuario("Desbloqueio do Módulo", usuario, False)
        End Function

        ''' <summary>Unlock by any registered user: his profile, or Nothing when cancelled.</summary>
        Public Function CR_LoginInternoFlexivel(usuario As String) As CRLgnMgr80.CRPerfil
            Return PedeUsuario("Desbloqueio do Módulo", usuario, True)
        End Function

        ''' <summary>
        ''' Shows the dialog until a registered user is given (or it is cancelled). With
        ''' <paramref name="outroUsuario"/> False the name is fixed to <paramref name="usuario"/>.
        ''' Returns Nothing when cancelled or when the dialog is already open (the lock timer ticks
        ''' while it is shown).
        ''' </summary>
        Friend Function PedeUsuario(titulo As String, usuario As String, outroUsuario As Boolean) As CRLgnMgr80.CRPerfil
            If mAberto Then Return Nothing
            mAberto = True
            Try
                Do
                    Dim nome As String
                    Using dlg As New CRLoginDialogo(titulo, usuario, outroUsuario)
                        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Return Nothing
                        nome = Trim(dlg.Usuario)
                    End Using
                    If nome <> "" Then
                        Dim perfil As CRLgnMgr80.CRPerfil = PerfilDoUsuario(nome)
                        If perfil IsNot Nothing Then Return perfil
                    End If
                    VBLibrary.VB6Dialogs.Ask("Usuário """ & nome & """ não cadastrado.", MsgBoxStyle.Critical, titulo)
                Loop
            Finally
                mAberto = False
            End Try
        End Function

    End Class

End Namespace
