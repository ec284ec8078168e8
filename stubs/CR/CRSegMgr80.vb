' Stand-in for the maker's security manager CRSegMgr80: privilege codes and the user's resource privileges of a module (table CR_RECURSO_USUARIO).
Option Strict Off
Option Explicit On

Namespace CRSegMgr80

    ''' <summary>
    ''' Rights checked by CR77Lib.CR_f76ChecaUsrPriv. Each right is one letter of a privilege
    ''' string: 1 L leitura, 2 A alteração, 3 I inclusão, 4 E exclusão, 5 R impressão/relatórios.
    ''' Several spellings name the same right.
    ''' </summary>
    Public Enum crEnumPrivilegios As Integer
        crPrivLeitura = 1
        crPrivAlteracao = 2
        crPrivInclusao = 3
        PrvIncluir = 3
        crInclui = 3
        crPrivExclusao = 4
        PrvExcluir = 4
        crExclui = 4
        crPrivImpressao = 5
        crImprime = 5
        crPrivRelatorios = 5
        crPrivilegioConsulta = 5
    End Enum

    ''' <summary>Result of a resource search: crOK = an item was read, crFim = no (more) items, crErro = the search failed.</summary>
    Public Enum crEnumRetorno As Integer
        crOK = 0
        crFim = 1
        crErro = 2
    End Enum

    Public Enum crEnumModoBusca As Integer
        crBuscaDirigida = 1
    End Enum

    Friend Module CRSegMgr80Geral
        ''' <summary>The letter of a right in a privilege string.</summary>
        Friend Function LetraPrivilegio(privilegio As crEnumPrivilegios) As String
            Select Case privilegio
                Case crEnumPrivilegios.crPrivLeitura : Return "L"
                Case crEnumPrivilegios.crPrivAlteracao : Return "A"
                Case crEnumPrivilegios.crPrivInclusao : Return "I"
                Case crEnumPrivilegios.crPrivExclusao : Return "E"
                Case crEnumPrivilegios.crPrivImpressao : Return "R"
                Case Else : Return "?"
            End Select
        End Function
    End Module

    ''' <summary>
    ''' The user's individual privileges on the resources of a module: BuscaRecurso reads them from
    ''' CR_RECURSO_USUARIO (NroModulo, CodUsuario, CodRecurso, Privilegio), then ItemID /
    ''' PrivilegioIndividual hold the current item and BuscaProximo moves on.
    ''' </summary>
    Public Class RecursoSistema

        Public NroModulo As Short
        Public CodUsuario As String = ""
        Public CustomID As String = ""
        Public Retorno As crEnumRetorno = crEnumRetorno.crFim
        Public ItemID As String = ""
        Public PrivilegioIndividual As String = ""

        Private mItens As New List(Of String())
        Private mPos As Integer

        Public Sub BuscaRecurso(modo As crEnumModoBusca)
            mItens.Clear()
            mPos = -1
            Try
                Dim rs As ADODB.Recordset = CR77Lib.CrBanco.Consulta("SELECT CodRecurso, Privilegio FROM CR_RECURSO_USUARIO WHERE NroModulo = ? AND CodUsuario = ? ORDER BY CodRecurso", NroModulo, UCase(CodUsuario))
                Do While Not rs.EOF
                    mItens.Add(New String() {"" & rs.Fields("CodRecurso").Value, "" & rs.Fields("Privilegio").Value})
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                Trace.WriteLine("RecursoSistema.BuscaRecurso: " & ex.Message)
                ItemID = ""
                PrivilegioIndividual = ""
                Retorno = crEnumRetorno.crErro
                Exit Sub
            End Try
            BuscaProximo(modo)
        End Sub

        Public Sub BuscaProximo(modo As crEnumModoBusca)
            mPos += 1
            If mPos < mItens.Count Then
                ItemID = mItens(mPos)(0)
                PrivilegioIndividual = mItens(mPos)(1)
                Retorno = crEnumRetorno.crOK
            Else
                ItemID = ""
                PrivilegioIndividual = ""
                Retorno = crEnumRetorno.crFim
            End If
        End Sub

    End Class

End Namespace
