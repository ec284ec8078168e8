' Stand-in for the maker's registry manager CRRegMgr80, over Microsoft.Win32.Registry (file-backed under Mono).
Option Strict Off
Option Explicit On

Imports Microsoft.Win32

Namespace CRRegMgr80

    Public Enum crEnumTipoHKEY As Integer
        HKEY_CURRENT_USER = 1
        HKEY_LOCAL_MACHINE = 2
    End Enum

    ''' <summary>Writes values under CR_HKEY\CR_PermanentKey\CR_SubKey.</summary>
    Public Class CRGerenciadorRegistro

        Public CR_HKEY As crEnumTipoHKEY = crEnumTipoHKEY.HKEY_LOCAL_MACHINE
        Public CR_PermanentKey As String = ""
        Public CR_SubKey As String = ""

        ''' <summary>Writes <paramref name="valor"/> as <paramref name="nome"/> in the section key. 0 = written, 1 = failed.</summary>
        Public Function CR_GravaValor(secao As String, nome As String, valor As Object) As Short
            Try
                Dim raiz As RegistryKey = If(CR_HKEY = crEnumTipoHKEY.HKEY_CURRENT_USER, Registry.CurrentUser, Registry.LocalMachine)
                Dim caminho As String = String.Join("\", New String() {CR_PermanentKey, CR_SubKey, secao}.Where(Function(p) p <> "").Select(Function(p) p.Trim("\"c)))
                Using k As RegistryKey = raiz.CreateSubKey(caminho)
                    k.SetValue(nome, CStr(valor))
                End Using
                Return 0
            Catch ex As Exception
                Trace.WriteLine("CR_GravaValor: " & ex.Message)
                Return 1
            End Try
        End Function

    End Class

End Namespace
