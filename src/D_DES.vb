' Module-wide state shared across the program, plus three routines: an access check that turns
' main-window menus and toolbar buttons off according to the user's security privileges, a writer
' for encargo detail rows, and a rounding helper. D_fVerificaAcesso fills D_Rec with resource
' codes and privileges and overrides them with what the security search returns. It then applies
' them to FMDI, copies selected privileges into D_Priv and P_PrivFatGraus, and erases D_Rec before
' returning. pGravaEncargosDet builds SQL with placeholder markers, has CR77Lib.oSQL.CR_Traduz
' turn it into the final statement, and runs it on the shared HSIS connection, updating or
' inserting depending on whether the keyed row already exists. C_fArredonda stands alone and
' applies one of seven rounding rules chosen by mode.
Option Strict Off
Option Explicit On

Imports CR77Lib
Imports CR77LibView
Imports CR77LibLogin
Imports VBLibrary

''' <summary>
''' Members of a Module are shared, so these fields hold one value for the whole process and are
''' visible to every form and module.
''' </summary>
Module D_DES
    ''' <summary>
    ''' Scratch table of resource codes and privileges: only D_fVerificaAcesso fills it, and it is
    ''' erased on every exit from that function, so other code should read the copies kept in D_Priv
    ''' or P_PrivFatGraus.
    ''' </summary>
    Public D_Rec() As TD_Recurso
    ''' <summary>
    ''' Holds one privilege per resource, copied in during the access check, and keeps them after
    ''' D_Rec is erased.
    ''' </summary>
    Public D_Priv As TD_Privilegio
    ''' <summary>
    ''' Created when the module is first used, so all callers share this single instance.
    ''' </summary>
    Public oFator As New CRFatorMgr80.CRGerenciadorFatores
	Public Tb_Encargo() As TD_Encargo
    ''' <summary>
    ''' Privilege of the FATGRAU resource; it stays empty when the access check returns early for a
    ''' user level of 0.
    ''' </summary>
    Public P_PrivFatGraus As String = ""
    Public D_crgCodCargo As String = "" 'cargo
	Public D_crgCboFormat As String = "" 'classificacao brasileira de ocupacao
	Public C_qltCodLotac As String = "" '   lotacao
	Public C_qltDenomLotac As String = "" 'nome da lotacao
	Public C_qltLotacFormat As String = "" '   lotacao formatada
    Public C_qltCodCargo As Short
    Public C_qltQtdPlanej As Short
    Public C_qltIdEnqTab As Short

    Public D_rotCompet As Integer

    Public D_rotFilial, D_rotContaAdm As Short
    Public D_rotQdroFinal As Boolean
    ' Variáveis adicionadas 14/10/2011
    Public C_VincMovimQuadroVagas As Short

    ''' <summary>
    ''' Returns True when the check completes and False when the security search reports crErro or a
    ''' runtime error occurs; disabling menus does not change the result.
    ''' </summary>
    Public Function D_fVerificaAcesso() As Boolean

        On Error GoTo TrataErro

        ' A new security object for each call, released at ExitFunction.
        Dim oRecurso As CRSegMgr80.RecursoSistema = New CRSegMgr80.RecursoSistema
        Dim i, j As Short
        Dim sItem, sItem1 As String
        Dim Desab As Boolean

        D_fVerificaAcesso = True

        ' A user level of 0 leaves with True before any lookup, so no menu is disabled and D_Priv
        ' and P_PrivFatGraus keep their previous values.
        If CR77LibLogin.HSIS.UsrNivel = 0 Then
            GoTo ExitFunction
        End If

        ' Indices 0 to 16 hold resources; each starts with the user's level privilege so that a
        ' resource the security search does not return still gets a value.
        ReDim D_Rec(17)
        For i = 0 To 16
            D_Rec(i).Privilegio = CR77LibLogin.HSIS.UsrPrivilegioNivel
        Next
        VB6Methods.DoEvents6()

        ' * && bds20 CAD = Cadastros */
        D_Rec(0).CodRecurso = "CADASTRO"

        ' The index given to each code matters: the second loop processes entries by index, not in
        ' the order of its Case list, and that order decides which group flag each entry reads.
        D_Rec(1).CodRecurso = "FATGRAU"

        ' * && GAS04 & bds22 Empresas = Competencias */

        D_Rec(14).CodRecurso = "COMPET"

        '  * && bds03 Cargos = Cargos */
        D_Rec(2).CodRecurso = "CARGO"

        '  * && DSP03 Comentários = Cargo Descrição */
        D_Rec(3).CodRecurso = "CRGDESCR"

        ' * && CGA14 Recursos E/S = Classes Salariais */
        D_Rec(4).CodRecurso = "DISTRSAL"

        ' * && mds10 Lotações = Lotações */
        D_Rec(5).CodRecurso = "LOTACAO"

        '  * && bds21 Alocação = QL - Planejado */
        D_Rec(6).CodRecurso = "QLPLANEJ"

        ' * && PRM30 & PRM35 Seqüências/Horários = QL - Existente */
        D_Rec(7).CodRecurso = "QLEXISTE"

        '  * && CES04 Rotas = Rotatividade */
        D_Rec(8).CodRecurso = "ROTAT"

        '  * && PRM06 Competências = Organograma */
        D_Rec(9).CodRecurso = "ORGANO"

        '  * && PRM42 Jornadas = Relatórios */
        D_Rec(10).CodRecurso = "RELAT"

        '  * && Recurso do Sistema = Relatórios do Usuário */
        D_Rec(11).CodRecurso = "RELUSU"

        '  * && Recurso do Sistema = Relatórios Especiais */
        D_Rec(12).CodRecurso = "RELESP"

        '  * && bds30 Controles do Sistema = QL - Controles */
        D_Rec(13).CodRecurso = "QLCTRL"

        'Inserido 05/10/2011
        '  * && bds30 QuadroVagas */
        D_Rec(16).CodRecurso = "QDRVAGAS"
        D_Rec(15).CodRecurso = "QDRVAGASINI"

        With oRecurso
            .NroModulo = CR77LibLogin.HSIS.NroModulo
            .CodUsuario = CR77LibLogin.HSIS.UsrNome
            .CustomID = CR77LibLogin.HSIS.CustomID


            ' Directed search scoped to this module, user and custom ID; crErro on the first call
            ' returns False and leaves every menu as it was.
            .BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaDirigida)
            If .Retorno = CRSegMgr80.crEnumRetorno.crErro Then
                D_fVerificaAcesso = False
                GoTo ExitFunction
            End If

            ' Each returned item overrides the default privilege of its matching entry, and IDs
            ' with no Case are ignored. The loop ends as soon as Retorno is anything other than
            ' crOK, so it depends on BuscaProximo updating Retorno.
            Do While .Retorno = CRSegMgr80.crEnumRetorno.crOK

                sItem = .ItemID
                Select Case sItem
                    Case "CADASTRO" ' * && bds20 */
                        D_Rec(0).Privilegio = .PrivilegioIndividual
                    Case "FATGRAU" ' * && bds31 */
                        D_Rec(1).Privilegio = .PrivilegioIndividual
                    Case "COMPET" ' * && bds22 */
                        D_Rec(14).Privilegio = .PrivilegioIndividual
                    Case "CARGO" ' * && bds03 */
                        D_Rec(2).Privilegio = .PrivilegioIndividual
                    Case "CRGDESCR" ' * && DSP03 */
                        D_Rec(3).Privilegio = .PrivilegioIndividual
                    Case "DISTRSAL" ' * && CGA14 */
                        D_Rec(4).Privilegio = .PrivilegioIndividual
                    Case "LOTACAO" ' * && mds10 */
                        D_Rec(5).Privilegio = .PrivilegioIndividual
                    Case "QLCTRL" ' * && bds30 */
                        D_Rec(13).Privilegio = .PrivilegioIndividual
                    Case "QLPLANEJ" ' * && bds21 */
                        D_Rec(6).Privilegio = .PrivilegioIndividual
                    Case "QLEXISTE" ' * && PRM30 */
                        D_Rec(7).Privilegio = .PrivilegioIndividual
                    Case "ROTAT" ' * && CES04 */
                        D_Rec(8).Privilegio = .PrivilegioIndividual
                    Case "ORGANO" ' * && PRM42 */
                        D_Rec(9).Privilegio = .PrivilegioIndividual
                    Case "QDRVAGAS" ' * && DS0030 */
                        D_Rec(16).Privilegio = .PrivilegioIndividual
                    Case "QDRVAGASINI" ' * && DS0060 */
                        D_Rec(15).Privilegio = .PrivilegioIndividual
                    Case "RELAT" ' * && PRM35 */
                        D_Rec(10).Privilegio = .PrivilegioIndividual
                    Case "RELUSU" ' * && Recurso do Sistema */
                        D_Rec(11).Privilegio = .PrivilegioIndividual
                    Case "RELESP" ' * && Recurso do Sistema */
                        D_Rec(12).Privilegio = .PrivilegioIndividual
                End Select

                .BuscaProximo(CRSegMgr80.crEnumModoBusca.crBuscaDirigida)
                VB6Methods.DoEvents6()

            Loop
        End With
        ''  * do recurso ******************************************************** */
        For i = 0 To 16

            ' CADASTRO, CARGO, LOTACAO and RELAT test their own privilege, disable their top-level
            ' menu on failure and record that in Desab. The other entries check their own
            ' privilege only while Desab is False, so each one sees the Desab left by the last of
            ' those four at a lower index.
            sItem = D_Rec(i).CodRecurso

            Select Case sItem

                Case "CADASTRO" ' * && bds20 */

                    ' Top-level entries require crPrivAlteracao; Desab carries the outcome to the
                    ' entries processed after this one.
                    If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                        FMDI.mnuCadastros.Enabled = False
                        Desab = True
                    Else
                        Desab = False
                    End If

                Case "FATGRAU" ' * && bds31 */

                    ' The privilege is stored before the Desab test, so P_PrivFatGraus is set even
                    ' when the parent menu is already disabled.
                    P_PrivFatGraus = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(P_PrivFatGraus, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuCadOpc_000.Enabled = False
                    End If

                Case "COMPET" ' * && PRM03 */

                    ' The same store-then-test order applies to every entry that fills a D_Priv
                    ' member.
                    D_Priv.Competencias = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Priv.Competencias, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuCadOpc_002.Enabled = False
                    End If

                Case "CARGO" ' * && bds03 */

                    If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                        FMDI.mnuCargos.Enabled = False
                        Desab = True
                    Else
                        Desab = False
                    End If

                Case "CRGDESCR" ' * && DSP03 */

                    D_Priv.CargoDescr = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Priv.CargoDescr, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                            FMDI.mnuCrgOpc_000.Enabled = False
                            ' The toolbar button keyed DESCRICAO goes off together with the menu
                            ' item; when Desab is True it goes off without this privilege being
                            ' checked.
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("DESCRICAO").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("DESCRICAO").Enabled = False
                    End If

                Case "DISTRSAL" ' * && CGA14 */

                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                            FMDI.mnuCrgOpc_002.Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("DISTRIBUICAO").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("DISTRIBUICAO").Enabled = False
                    End If

                Case "LOTACAO" ' * && mds10 */

                    If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                        FMDI.mnuLotacao.Enabled = False
                        Desab = True
                    Else
                        Desab = False
                    End If

                Case "QLCTRL" ' * && bds30 */

                    D_Priv.QLControle = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Priv.QLControle, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuLotOpc_000.Enabled = False
                    End If

                Case "QLPLANEJ" ' * && bds21 */

                    D_Priv.QLPlanejado = D_Rec(i).Privilegio
                    If Not Desab Then
                        ' The planned and existing QL entries, ROTAT and RELESP test only for
                        ' crPrivLeitura, so read access keeps their menus enabled; the other
                        ' entries require crPrivAlteracao.
                        If Not CR_f76ChecaUsrPriv(D_Priv.QLPlanejado, CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1) Then
                            ' One planned QL privilege controls three menu items and one toolbar
                            ' button.
                            FMDI.mnuLotOpc_002.Enabled = False
                            FMDI.mnuLotOpc_003.Enabled = False
                            FMDI.mnuLotOpc_004.Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QLPLANEJADO").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QLPLANEJADO").Enabled = False
                    End If

                Case "QLEXISTE" ' * && PRM30 */

                    D_Priv.QLExistente = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Priv.QLExistente, CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1) Then
                            FMDI.mnuLotOpc_005.Enabled = False
                            CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QLEXISTENTE").Enabled = False
                        End If
                    Else
                        CType(FMDI, VB6Form).Controls6("Toolbar").Buttons("QLEXISTENTE").Enabled = False
                    End If

                Case "ROTAT" ' * && CES04 */

                    D_Priv.Rotatividade = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Priv.Rotatividade, CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1) Then FMDI.mnuLotOpc_006.Enabled = False
                    End If

                Case "ORGANO" ' * && PRM42 */

                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuLotOpc_008.Enabled = False
                    End If

                Case "QDRVAGAS" ' * && DS0030 */

                    D_Priv.QuadroVagas = D_Rec(i).Privilegio
                    If Not Desab Then
                        ' Tests D_Rec(i).Privilegio, the same value just stored in
                        ' D_Priv.QuadroVagas.
                        If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuLotOpcQdrVagas_000.Enabled = False
                    End If

                Case "QDRVAGASINI" ' * && DS0060 */

                    D_Priv.GerQuadroVagas = D_Rec(i).Privilegio
                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then FMDI.mnuLotOpcQdrVagas_001.Enabled = False
                    End If

                Case "RELAT" ' * && PRM35 */

                    If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 1) Then
                        FMDI.mnuRelat.Enabled = False
                        Desab = True
                    Else
                        Desab = False
                    End If

                Case "RELESP" ' * && Recurso do Sistema */

                    If Not Desab Then
                        If Not CR_f76ChecaUsrPriv(D_Rec(i).Privilegio, CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1) Then FMDI.mnuRelOpc_002.Enabled = False
                    End If

            End Select

            ' Yields to pending window messages between entries, as the security search loop does.
            VB6Methods.DoEvents6()

        Next

        ' The parent quadro de vagas item is disabled only when both of its child items ended up
        ' disabled; one enabled child keeps it enabled.
        If (FMDI.mnuLotOpcQdrVagas_000.Enabled = False) And (FMDI.mnuLotOpcQdrVagas_001.Enabled = False) Then
            FMDI.mnuLotOpc_010.Enabled = False
        End If

ExitFunction:

        oRecurso = Nothing

        ' Reached from the level-0 exit, the normal end and the error path via Resume, so D_Rec
        ' never outlives the call.
        VB6ArrayMethods.Erase6(D_Rec)

        Exit Function

TrataErro:

        ' Shows and logs the error with the label "Verificação de Acesso"; Resume ExitFunction
        ' then clears the error state and runs the cleanup, while the function returns False.
        i = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.crLOGERRO, "Verificação de Acesso", 0)

        D_fVerificaAcesso = False

        Resume ExitFunction

    End Function
    ''' <summary>
    ''' Atualiza os valores do CES_QL_xxx_DET_ENC
    ''' </summary>
    ''' <param name="pTabelaOrigem">Tabela de origem da chamada a ser atualizada - QLP, QLT ou QLE</param>
    ''' <param name="pPlanejado">Identifica se o processamento é do QL Planejado</param>
    ''' <param name="pCompetencia">Competência para processamento da atualização</param>
    ''' <param name="pCodEmpresa">Código da empresa</param>
    ''' <param name="pNroFilial">Número da filial</param>
    ''' <param name="pCodEmpresaLotacao">Código da empresa da lotação da composição</param>
    ''' <param name="pCodLotacao">Código da lotação da composição</param>
    ''' <param name="pTpPessoa">Tipo de pessoa do registro em processamento</param>
    ''' <param name="pCodEmpresacargo">Código da empresa do cargo a ser processado</param>
    ''' <param name="pCodcargo">Código do cargo a ser processado</param>
    ''' <param name="pValEncargo">Valor do encargo a ser atualizado na tabela</param>
    ''' <param name="pCodEncargo">Código do encargo a ser comparado</param>
    Public Sub pGravaEncargosDet(ByRef pTabelaOrigem As Short, ByRef pPlanejado As Boolean, ByRef pCompetencia As Integer, ByRef pCodEmpresa As String, ByRef pNroFilial As Short, ByRef pCodEmpresaLotacao As String, ByRef pCodLotacao As String, ByRef pTpPessoa As String, ByRef pCodEmpresacargo As String, ByRef pCodcargo As String, ByRef pValEncargo As Double, ByRef pCodEncargo As String)
        On Error GoTo TrataErro
        Dim sSQL As String = ""

        Dim oAdoQuery As ADODB.Recordset
        ' sTabQL is padded with spaces so it can follow FROM, UPDATE or INSERT INTO directly;
        ' origin 1 selects the planned table, 2 the temporary one and 3 the existing one.
        Dim sTabQL As String = ""

        'Ajusta o nome da tabela a ser considerada ao processamento
        If pTabelaOrigem = 1 Then sTabQL = " CES_QL_PLANEJADO_DET_ENC " Else If pTabelaOrigem = 2 Then sTabQL = " CES_QL_TEMPORARIO_DET_ENC " Else If pTabelaOrigem = 3 Then sTabQL = " CES_QL_EXISTENTE_DET_ENC "

        'Define o comando de pesquisa do registro de processamento
        sSQL = ""
        ' The query filters on nine columns, from competence through encargo code. The %, $[...]
        ' and # markers are not SQL: CR_Traduz turns them into the statement read back from
        ' CR_SQLGerado.
        sSQL = sSQL & " SELECT * "
        sSQL = sSQL & " FROM " & sTabQL
        sSQL = sSQL & " WHERE Competencia = %" & pCompetencia
        sSQL = sSQL & " AND CodEmpresa =$[" & pCodEmpresa & "]"
        sSQL = sSQL & " AND NroFilial = %" & pNroFilial
        sSQL = sSQL & " AND CodEmpresaLotacao =$[" & pCodEmpresaLotacao & "]"
        sSQL = sSQL & " AND CodLotacao =$[" & pCodLotacao & "]"
        sSQL = sSQL & " AND TipoPessoa =$[" & pTpPessoa & "]"
        sSQL = sSQL & " AND CodEmpresaCargo =$[" & pCodEmpresacargo & "]"
        sSQL = sSQL & " AND CodCargo =$[" & pCodcargo & "]"
        sSQL = sSQL & " AND CodEncargo = $[" & pCodEncargo & "]"

        'Executa o comando de pesquisa traduzido
        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                ' Only the recordset's EOF is read afterwards: a row found leads to an update,
                ' none to an insert.
                oAdoQuery = CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado, , 0)

            Else
                ' When translation fails, error 1019 is reported with the message and the
                ' generated text, and the routine leaves through Finaliza without writing
                ' anything.
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CRErro80.crLOGERRO, "Método: fQLEBuscaComposicaoEncargos", 0)
                GoTo Finaliza
            End If

        End With

        'Se localizou o registro
        If oAdoQuery.EOF = False Then
            ' The update reuses the same nine-column filter, so it touches exactly the rows the
            ' query found.
            sSQL = ""
            sSQL = sSQL & " UPDATE " & sTabQL & " SET "
            ' In the temporary table (2) the value replaces the stored amount:
            ' ValorEncargoPlanejados when pPlanejado is True, otherwise ValorEncargo. In tables 1
            ' and 3 it is added to ValorEncargo, so calls accumulate: a stored 100 plus a call
            ' with 25 leaves 125, while the same call on table 2 leaves 25.
            If pTabelaOrigem = 2 Then
                If pPlanejado = True Then
                    sSQL = sSQL & " ValorEncargoPlanejados = #" & pValEncargo & ", "
                Else
                    sSQL = sSQL & " ValorEncargo = #" & pValEncargo & ", "
                End If
            Else
                sSQL = sSQL & " ValorEncargo = ValorEncargo + #" & pValEncargo & ", "
            End If
            ' Origem is set to 0 on every update, the same value an insert writes.
            sSQL = sSQL & " Origem = %" & 0 & " "

            sSQL = sSQL & " WHERE Competencia = %" & pCompetencia
            sSQL = sSQL & " AND CodEmpresa =$[" & pCodEmpresa & "]"
            sSQL = sSQL & " AND NroFilial = %" & pNroFilial
            sSQL = sSQL & " AND CodEmpresaLotacao =$[" & pCodEmpresaLotacao & "]"
            sSQL = sSQL & " AND CodLotacao =$[" & pCodLotacao & "]"
            sSQL = sSQL & " AND TipoPessoa =$[" & pTpPessoa & "]"
            sSQL = sSQL & " AND CodEmpresaCargo =$[" & pCodEmpresacargo & "]"
            sSQL = sSQL & " AND CodCargo =$[" & pCodcargo & "]"
            sSQL = sSQL & " AND CodEncargo = $[" & pCodEncargo & "]"

            With CR77Lib.oSQL
                If .CR_Traduz(sSQL, False) Then
                    CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado)

                Else
                    Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CRErro80.crLOGERRO, "Método: fQLEBuscaComposicaoEncargos", 0)
                    GoTo Finaliza
                End If

            End With
        Else
            ' With no row yet, a new one is inserted with Origem 0 and the value in the column the
            ' update would have used; in tables 1 and 3 the total simply starts at pValEncargo.
            sSQL = ""
            sSQL = sSQL & " INSERT INTO " & sTabQL & " ("
            sSQL = sSQL & " Competencia, "
            sSQL = sSQL & " CodEmpresa, "
            sSQL = sSQL & " NroFilial, "
            sSQL = sSQL & " CodEmpresaLotacao, "
            sSQL = sSQL & " CodLotacao, "
            sSQL = sSQL & " TipoPessoa, "
            sSQL = sSQL & " CodEmpresacargo, "
            sSQL = sSQL & " CodCargo, "
            sSQL = sSQL & " Origem, "
            sSQL = sSQL & " CodEncargo, "
            If pTabelaOrigem = 2 Then
                If pPlanejado = True Then
                    sSQL = sSQL & " ValorEncargoPlanejados "
                Else
                    sSQL = sSQL & " ValorEncargo "
                End If
            Else
                sSQL = sSQL & " ValorEncargo "
            End If
            sSQL = sSQL & " ) VALUES ( "
            sSQL = sSQL & " %" & pCompetencia & ", "
            sSQL = sSQL & "$[" & pCodEmpresa & "], "
            sSQL = sSQL & "%" & pNroFilial & ", "
            sSQL = sSQL & "$[" & pCodEmpresaLotacao & "], "
            sSQL = sSQL & "$[" & pCodLotacao & "], "
            sSQL = sSQL & "$[" & pTpPessoa & "], "
            sSQL = sSQL & "$[" & pCodEmpresacargo & "], "
            sSQL = sSQL & "$[" & pCodcargo & "], "
            sSQL = sSQL & "%" & 0 & ", "
            sSQL = sSQL & "$[" & pCodEncargo & "], "
            If pTabelaOrigem = 2 Then
                sSQL = sSQL & " #" & pValEncargo & ") "
            Else
                sSQL = sSQL & "#" & pValEncargo & ") "
            End If

            With CR77Lib.oSQL
                If .CR_Traduz(sSQL, False) Then
                    CR77LibLogin.HSIS.BDConexao.Execute(.CR_SQLGerado)

                Else
                    Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CRErro80.crLOGERRO, "Método: fQLEBuscaComposicaoEncargos", 0)
                    GoTo Finaliza
                End If

            End With

        End If

        oAdoQuery.Close()
        oAdoQuery = Nothing

' Common exit for the normal end and for translation failures.
Finaliza:
        oAdoQuery = Nothing
        Exit Sub

TrataErro:
        ' A runtime error is passed on to the caller, whose handler reports it.
        Err.Raise(Err.Number, Err.Source, Err.Description)
    End Sub
    ''' <summary>
    ''' Rounds pValor by the rule chosen in pModo; pInterv is read only by mode 5. A mode outside 0
    ''' to 6 matches no Case and returns 0. Because of On Error Resume Next, a failing step leaves
    ''' the result at whatever was computed before it.
    ''' </summary>
    Public Function C_fArredonda(ByVal pValor As Double, ByVal pModo As Object, ByVal pInterv As Short) As Double
        Dim vTmp1_Renamed As Double
        Dim vTmp2 As Double
        Dim vDif As Double
        Dim vQuociente As Short

        On Error Resume Next

        Select Case pModo

            ' Mode 0 returns CR_fTrunca(pValor, 2) as it is; mode 6 starts from the same value and
            ' may adjust it.
            Case 0
                vTmp1_Renamed = CR77Lib.oLib.CR_fTrunca(pValor, 2)

            ' Fix drops the fraction toward zero: 3.9 gives 3 and -3.9 gives -3.
            Case 1
                vTmp1_Renamed = Fix(pValor)

            ' Modes 2 and 4 both start from the integer part and then look at what remains.
            Case 2, 4
                vTmp1_Renamed = Fix(pValor)
                ' The remainder goes through a six-decimal format and back to Double, which Option
                ' Strict Off allows, so a remainder below 0.0000005 becomes 0 and counts as no
                ' fraction.
                vDif = VB6Methods.Format6(pValor - vTmp1_Renamed, "#,##0.000000", 0, 0)
                If vDif Then
                    If pModo = 2 Then
                        ' Mode 2 rounds half up on the fraction: 3.5 gives 4 and 3.49 gives 3.
                        If vDif >= 0.5 Then
                            vTmp1_Renamed = vTmp1_Renamed + 1
                        End If
                    Else
                        ' Mode 4 raises any nonzero fraction to the next integer: 3.01 gives 4,
                        ' while 3.0 stays 3 because vDif is 0.
                        vTmp1_Renamed = vTmp1_Renamed + 1
                    End If
                End If

            Case 3
                ' The named format "fixed" keeps two decimal places, and the text is converted
                ' back to Double: 2.346 gives 2.35.
                vTmp1_Renamed = VB6Methods.Format6(pValor, "fixed", 0, 0)

            Case 5
                ' Mode 5 rounds up to the next multiple of pInterv, with CInt rounding pValor to a
                ' whole number first. For 23 with pInterv 5, the remainder is 3, the quotient
                ' Fix(23/5) is 4 and the result is (4+1)*5 = 25; an exact multiple such as 25 is
                ' returned unchanged.
                vDif = CInt(pValor) Mod pInterv
                If vDif Then
                    vQuociente = Fix(pValor / pInterv)
                    vTmp1_Renamed = (vQuociente + 1) * pInterv
                Else
                    vTmp1_Renamed = pValor
                End If

            Case 6
                vTmp1_Renamed = CR77Lib.oLib.CR_fTrunca(pValor, 2)
                vTmp2 = CR77Lib.oLib.CR_fTrunca(pValor, 3)
                ' When the three-place result from CR_fTrunca differs from the two-place one, 0.01
                ' is added to the two-place value; only the digits kept by the three-place call
                ' can push the result up.
                If vTmp1_Renamed <> vTmp2 Then
                    vTmp1_Renamed = vTmp1_Renamed + 0.01
                End If

        End Select


        C_fArredonda = vTmp1_Renamed

    End Function

End Module
