' Stand-in for the maker's login manager CRLgnMgr80: the profile returned by the sign-in dialogs.
Option Strict Off
Option Explicit On

Namespace CRLgnMgr80

    ''' <summary>A signed-in user's profile; CR_UserID "" = failed.</summary>
    Public Class CRPerfil
        Public CR_UserID As String = ""
        Public CR_UserNivel As Short
        Public CR_UserNomeNivel As String = ""
        Public CR_UserPrivilegioNivel As String = ""
    End Class

End Namespace
