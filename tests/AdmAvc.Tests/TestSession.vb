Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared set-up of the tests: the session that the start, the sign-in and the company selection
''' would set, against the private MariaDB of tests/db.sh; and a dialog answerer that records messages.
''' </summary>
Friend Module TestSession
    Private mAberta As Boolean
    ''' <summary>Every message the program showed since the last Abre, as "title|prompt".</summary>
    Public Mensagens As New List(Of String)
    ''' <summary>The answer given to every message box.</summary>
    Public Resposta As MsgBoxResult = MsgBoxResult.Ok

    ''' <summary>Connects as D_Main does (settings, data source AVC, boot), then sets a level-0 user and the company.</summary>
    Public Sub Abre(Optional empresa As String = "001")
        If Not mAberta Then
            VBLibrary.VisualBasic6_Support.EnsureVB6LibraryInitialization()
            Assert.True(CR_f77BuscaConfiguracao())
            HConexLoginAtivo.FonteDados = "AVC"
            Assert.True(CR_f77AbreConexao(0, False, 0, False, "", ""))
            Assert.True(CR_f77BootUp())
            mAberta = True
        End If
        Mensagens.Clear()
        Resposta = MsgBoxResult.Ok
        VBLibrary.VB6Dialogs.Answerer = Function(prompt As String, style As MsgBoxStyle, title As String)
                                            Mensagens.Add(title & "|" & prompt)
                                            Return Resposta
                                        End Function
        HSIS.UsrNome = "TESTE"
        HSIS.UsrNivel = 0
        HSIS.CodEmpresa = empresa
        HSIS.NomeEmpresa = "Empresa " & empresa
        P_EmpCargo = empresa
        P_EmpLotac = empresa
        P_EmpRubrica = empresa
        P_EmpTpFolha = empresa
    End Sub

    ''' <summary>Runs SQL on the session's connection.</summary>
    Public Sub Sql(ParamArray textos() As String)
        For Each t In textos
            HSIS.BDConexao.Execute(t)
        Next
    End Sub

    ''' <summary>The column "v" of the first row of a query, Nothing when there is no row.</summary>
    Public Function Valor(texto As String) As Object
        Dim rs As ADODB.Recordset = HSIS.BDConexao.Execute(texto)
        If rs.EOF Then Return Nothing
        Return rs.Fields("v").Value
    End Function
End Module
