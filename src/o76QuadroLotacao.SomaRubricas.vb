' Works out, for one person and one staffing position, whether the competence shows an admission,
' a transfer, a dismissal or a leave, and sums that person's payroll rubric values for the
' competence. Every query is built as marker text and passed to oSQL.CR_Traduz, then run on mCnx.
' Only consolidating payroll types (tflFolhaConsolidadora = 1) with fihCaracFolha = 0 are read.
' The methods share class state: company, competence bounds, rubric group codes, the counters
' mAdmissoes, mDesligamentos and mAfastamentos, and the D_DES.Tb_Encargo table. CES_QL_EXISTENTE
' holds one row per competence, company and position, and QLE_ExisteQuadro reports whether any
' such row exists yet.
Imports ADODB

Partial Friend Class o76QuadroLotacao
    Implements IDisposable


    'CURA DE LOG

    Public Delegate Sub ProgressoEventHandler(ByVal pFlood As Short, ByRef Cancela As Boolean)

    ''' <summary>
    ''' Sets mAdmissoes, mDesligamentos and mAfastamentos to 0 or 1 for the given position in
    ''' mCompetencia. Each flag is 1 when at least one row matches, so it is a yes/no mark and never
    ''' a count. If the person held a different position in the same company in mCompetAnt, the old
    ''' position's CES_QL_EXISTENTE row also gets one dismissal. Returns True only when all four
    ''' queries run; a translation failure or runtime error returns False, and the flags may then be
    ''' partly set.
    ''' </summary>
    Private Function fQLEContaTransfMovimentacao(ByVal pCodPessoa As Integer, ByVal PNroFilial As Short, ByVal pCodLotac As String, ByVal pTpPessoa As String, ByVal pCodcargo As String) As Boolean
        On Error GoTo Trata_Erro
        Dim mSql As String
        Dim mDset As ADODB.Recordset
        Dim mDset2 As ADODB.Recordset
        ' Holds a return point for the GoTo Incluir jump: Incluir pops it to know where to
        ' continue afterwards, because GoTo cannot return on its own.
        Dim mPilhaContTransf As Stack(Of Integer) = New Stack(Of Integer)

        mSql = "SELECT fihCodPessoa"
        fQLEContaTransfMovimentacao = False
        ' Cleared before any query, so a failed call does not leave flags from the previous person
        ' or position.
        mAdmissoes = 0
        mDesligamentos = 0
        mAfastamentos = 0
        mSql = mSql & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, TIPOFOLHA"
        mSql = mSql & " WHERE fihCodPessoa=pfuCodPessoa"
        ' The %, $[ ] and @ markers are left in the text for CR_Traduz to turn into the SQL it
        ' generates.
        mSql = mSql & " AND fihCodPessoa=%" & CStr(pCodPessoa)
        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"
        mSql = mSql & " AND fihCaracFolha=%0"
        mSql = mSql & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
        mSql = mSql & " AND fihDataCompet=%" & CStr(mCompetencia)
        mSql = mSql & " AND fihNroFilial=%" & PNroFilial
        mSql = mSql & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
        mSql = mSql & " AND fihCodLotacao = $[" & pCodLotac & "]"
        mSql = mSql & " AND fihCodcargo=$[" & pCodcargo & "]"
        ' Admission: this position has a header in the current competence, and the person's
        ' contract started within mCompetInicial to mCompetFinal.
        mSql = mSql & " AND pfuDtInicioContrato BETWEEN @" & mCompetInicial & " AND @" & mCompetFinal


        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")

                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        If Not mDset.EOF Then
            mAdmissoes = 1
        End If

        ' The full header row is selected because the Incluir block reads its branch, lotação,
        ' tipo and cargo to find the previous position.
        mSql = "SELECT FICHAFINANC_HEADER.* FROM FICHAFINANC_HEADER, PESSOA_FUNC, TIPOFOLHA"
        mSql = mSql & " WHERE fihCodPessoa=pfuCodPessoa"
        mSql = mSql & " AND fihCodPessoa=%" & CStr(pCodPessoa)
        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"
        mSql = mSql & " AND fihCaracFolha=%0"

        mSql = mSql & " AND fihDataCompet=%" & mCompetAnt

        ' Any one differing key is enough. For example, lotação "A" last competence and "B" now,
        ' with the same company and cargo, matches and counts as a transfer.
        mSql = mSql & " AND (fihCodEmpresa <> $[" & mCodEmpresa & "]"
        mSql = mSql & " OR fihNroFilial <> %" & PNroFilial
        mSql = mSql & " OR fihTipoPessoa <> $[" & pTpPessoa & "]"
        mSql = mSql & " OR fihCodLotacao <> $[" & pCodLotac & "]"
        mSql = mSql & " OR fihCodcargo <> $[" & pCodcargo & "])"

        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")

                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        '---Transferidos
        If Not mDset.EOF Then
            ' A transfer into this position is also marked as an admission, whether or not the
            ' company changed.
            mAdmissoes = 1

            ' Only a move within the same company records a dismissal on the old position. A move
            ' from another company skips Incluir and continues to the dismissal query.
            If mDset.Fields("fihCodEmpresa").Value = mCodEmpresa Then

                '---Verifica se já houve inserção para este centro de custo nesta competência para evitar a dupla inserção
                mPilhaContTransf.Push(1)

GoTo Incluir
            End If
        End If

' Reached by falling through when there was no same-company transfer, or by the jump back after
' Incluir.
DesligaAux:

        mSql = "SELECT fihCodPessoa"
        mSql = mSql & " FROM FICHAFINANC_HEADER,  PESSOA_FIS_FUNC, TIPOFOLHA"
        mSql = mSql & " WHERE fihCodPessoa=pffCodPessoa"
        mSql = mSql & " AND fihCodPessoa=%" & CStr(pCodPessoa)
        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"
        mSql = mSql & " AND fihCaracFolha=%0"
        mSql = mSql & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
        mSql = mSql & " AND fihDataCompet=%" & CStr(mCompetencia)
        mSql = mSql & " AND fihNroFilial=%" & PNroFilial
        mSql = mSql & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
        mSql = mSql & " AND fihCodLotacao = $[" & pCodLotac & "]"
        mSql = mSql & " AND fihCodcargo=$[" & pCodcargo & "]"
        ' Dismissal: the position has a header this competence, and the rescission date falls
        ' inside the competence range.
        mSql = mSql & " AND pffDtRescisao BETWEEN @" & mCompetInicial & " AND @" & mCompetFinal

        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")

                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        If Not mDset.EOF Then
            mDesligamentos = 1
        End If

        mSql = "SELECT fihCodPessoa"

        mSql = mSql & " FROM FICHAFINANC_HEADER, HIST_AFASTAMENTO, TIPOFOLHA"
        mSql = mSql & " WHERE fihCodPessoa=hafCodPessoa"
        mSql = mSql & " AND fihCodPessoa=%" & CStr(pCodPessoa)
        mSql = mSql & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
        mSql = mSql & " AND fihDataCompet=%" & CStr(mCompetencia)
        mSql = mSql & " AND fihNroFilial=%" & PNroFilial
        mSql = mSql & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
        mSql = mSql & " AND fihCodLotacao = $[" & pCodLotac & "]"
        mSql = mSql & " AND fihCodcargo=$[" & pCodcargo & "]"

        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"
        mSql = mSql & " AND fihCaracFolha=%0"

        ' Leave: the leave began on or before the competence end, and the person had not returned
        ' by then (no return date, or a date after mCompetFinal).
        mSql = mSql & " AND hafDataInicioAfast <= @" & mCompetFinal
        mSql = mSql & " AND (hafDataRetorno IS NULL OR hafDataRetorno > @" & mCompetFinal & ")"

        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")

                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        If Not mDset.EOF Then
            mAfastamentos = 1
        End If

        ' Success is set only after all four flags are resolved. The Incluir block below runs only
        ' through the GoTo.
        fQLEContaTransfMovimentacao = True

Fim_Teste:
        ' Only mDset is released here; every successful or failed exit passes through this label.
        mDset = Nothing 'melhoria de performance para liberar imediatamente
        Exit Function

Trata_Erro:
        ' Err.Raise(3) from the stack check also ends up here, so the function returns False.
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")
        fQLEContaTransfMovimentacao = False
        Resume Fim_Teste
Incluir:

        '-Verifica se a lotação já existe
        mSql = "SELECT * FROM CES_QL_EXISTENTE"
        ' Looks up the CES_QL_EXISTENTE row for the old position, using mDset from the
        ' previous-competence query. If that query returned several rows, only the first is used.
        mSql = mSql & " WHERE Competencia = %" & mCompetencia
        mSql = mSql & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        mSql = mSql & " AND NroFilial = %" & mDset.Fields("fihNroFilial").Value
        mSql = mSql & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
        mSql = mSql & " AND CodLotacao =$[" & mDset.Fields("fihCodLotacao").Value & "]"
        mSql = mSql & " AND TipoPessoa =$[" & mDset.Fields("fihTipoPessoa").Value & "]"
        mSql = mSql & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
        mSql = mSql & " AND CodCargo =$[" & mDset.Fields("fihCodCargo").Value & "]"
        With oSQL
            If .CR_Traduz(mSql) Then
                mDset2 = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")

                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        '-Verifica qual SQL deve ser criada para a tabela-------
        If mDset2.EOF Then
            ' With no row yet for the old position, a row is created holding zeros and a single 1
            ' in the thirteenth value. That 1 stands in for the increment the UPDATE branch makes.
            mSql = "INSERT INTO CES_QL_EXISTENTE VALUES ("
            mSql = mSql & "%" & mCompetencia & ","
            mSql = mSql & "$[" & mCodEmpresa & "],"
            mSql = mSql & "%" & mDset.Fields("fihNroFilial").Value & ","
            mSql = mSql & "$[" & P_EmpLotac & "],"
            mSql = mSql & "$[" & mDset.Fields("fihCodLotacao").Value & "],"
            mSql = mSql & "$[" & mDset.Fields("fihTipoPessoa").Value & "],"
            mSql = mSql & "$[" & P_EmpCargo & "],"
            mSql = mSql & "$[" & mDset.Fields("fihCodCargo").Value & "],"
            mSql = mSql & "%0"
            mSql = mSql & ",#0"
            mSql = mSql & ",#0"
            mSql = mSql & ",%0"
            mSql = mSql & ",%1"
            mSql = mSql & ",%0)"

        Else
            ' With the row already present, its Desligamentos is incremented, so several people
            ' leaving the same old position add up.
            mSql = "UPDATE CES_QL_EXISTENTE"
            mSql = mSql & " SET Desligamentos=Desligamentos + %1"
            mSql = mSql & " WHERE Competencia = %" & mCompetencia
            mSql = mSql & " AND CodEmpresa =$[" & mCodEmpresa & "]"
            mSql = mSql & " AND NroFilial = %" & mDset.Fields("fihNroFilial").Value
            mSql = mSql & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
            mSql = mSql & " AND CodLotacao =$[" & mDset.Fields("fihCodLotacao").Value & "]"
            mSql = mSql & " AND TipoPessoa =$[" & mDset.Fields("fihTipoPessoa").Value & "]"
            mSql = mSql & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
            mSql = mSql & " AND CodCargo =$[" & mDset.Fields("fihCodCargo").Value & "]"
        End If
        With oSQL
            If .CR_Traduz(mSql) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLEContaTransfMovimentacao")
                mRetorno = DSMERR_OPERACAO
                fQLEContaTransfMovimentacao = False
                Exit Function
            End If
        End With

        ' An empty stack means Incluir was entered without a return point; the raised error goes
        ' to Trata_Erro.
        If mPilhaContTransf.Count = 0 Then
            Err.Raise(3)
        End If

        ' Pops the value pushed before the jump. Value 1 resumes at the dismissal query, so a
        ' transfer can still be combined with a dismissal or leave flag.
        Select Case mPilhaContTransf.Pop
            'Continua no desligados
            Case 1
                GoTo DesligaAux
        End Select

    End Function

    ''' <summary>
    ''' Returns the total monetary value of the person's detail rows in mCompetencia, limited to one
    ''' rubric group and subgroup. With cr0Remuneracao it uses the remuneration codes; any other
    ''' pQual uses the charges codes.
    ''' </summary>
    Private Function fQLESomaRubricasFF(ByVal pCodPessoa As Integer, ByVal pQual As crEnumQLGrupo) As Double

        Dim mSql As String
        Dim mDset As ADODB.Recordset
        Dim mTotGrupo As Double

        On Error GoTo Trata_Erro

        mTotGrupo = 0
        fQLESomaRubricasFF = 0

        ' The joins follow the header to its detail rows on person, payroll type, competence,
        ' payroll kind and start of validity. Rubrics are then matched to the group of the company
        ' named by EMPRESA_DESCRITOR.
        mSql = "SELECT SUM(finValorMonetario) AS V "
        mSql = mSql & " FROM MATRICULA_EXTERNA,FICHAFINANC_HEADER,FICHAFINANC_DETALHE,TIPOFOLHA,"
        mSql = mSql & " GRUPAMENTO_RUBRICA, EMPRESA_DESCRITOR"
        mSql = mSql & " WHERE mteCodEmpresa=dcrCodEmpresa"
        mSql = mSql & " AND grrCodEmpresa=dcrCodEmpRubrica"
        mSql = mSql & " AND mteCodPessoa=fihCodPessoa"
        mSql = mSql & " AND fihCodPessoa=finCodPessoa"
        mSql = mSql & " AND fihTipoFolhaSecund=finTipoFolhaSecund"
        mSql = mSql & " AND fihDataCompet=finDataCompet"
        mSql = mSql & " AND fihCaracFolha=finCaracFolha"
        mSql = mSql & " AND fihDtInicVigencia=finDtInicVigencia"
        mSql = mSql & " AND finCodigoRubrica=grrCodigoRubrica"
        mSql = mSql & " AND fihDataCompet=%" & CStr(mCompetencia)
        mSql = mSql & " AND fihCaracFolha=%0"


        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"

        If pQual = crEnumQLGrupo.cr0Remuneracao Then
            mSql = mSql & " AND grrCodGrupo=%" & mCodGrupoRem
            mSql = mSql & " AND grrCodSubGrupo=%" & mCodSubGrupoRem
        Else
            mSql = mSql & " AND grrCodGrupo=%" & mCodGrupoEnc
            mSql = mSql & " AND grrCodSubGrupo=%" & mCodSubGrupoEnc
        End If

        mSql = mSql & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
        mSql = mSql & " AND mteCodPessoa=%" & pCodPessoa

        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLESomaRubricasFF")

                ' The False is converted to the Double 0, so the caller cannot tell a translation
                ' failure from an empty sum.
                fQLESomaRubricasFF = False
                Exit Function
            End If
        End With


        If Not mDset.EOF Then
            ' SUM yields null when no rows match. Concatenating with 0 turns that null into "0",
            ' so the result is 0 instead of a conversion error.
            mTotGrupo = 0 & mDset.Fields("v").Value
        End If


Pula:
        fQLESomaRubricasFF = mTotGrupo

Fim_Teste:
        mDset = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, DSMERR_ERRO, "Método: fQLESomaRubricasFF")
        fQLESomaRubricasFF = 0
        Resume Fim_Teste

    End Function

    '--------------------------------------------------------------------------------------------------------------
    '-Altera rotina incluindo separação de encargos por subgrupo
    '--------------------------------------------------------------------------------------------------------------
    Private Function fQLESomaRubricasFFEncDet(ByVal pCodPessoa As Integer, ByVal pQual As crEnumQLGrupo) As Double

        ' Returns the total charges (mCodGrupoEnc, every subgroup) for the person in mCompetencia.
        ' It also refills D_DES.Tb_Encargo with one entry per subgroup and grouping pair. Each
        ' entry is filled in the same pass that adds its value to the total.
        Dim mSql As String
        Dim mDset As ADODB.Recordset
        Dim mTotGrupo As Double

        Dim mcont As Short

        On Error GoTo Trata_Erro

        mTotGrupo = 0
        mcont = 0
        fQLESomaRubricasFFEncDet = 0

        ' Cleared before the query, so on any failure the table is left with only element 0 and no
        ' stale entries remain.
        ReDim D_DES.Tb_Encargo(0)

        mSql = "SELECT grrCodSubGrupo, gsgCodGrupamento, SUM(finValorMonetario) AS V "

        mSql = mSql & " FROM MATRICULA_EXTERNA,FICHAFINANC_HEADER,FICHAFINANC_DETALHE,TIPOFOLHA,"
        mSql = mSql & " GRUPAMENTO_RUBRICA, GRUPAMENTO, EMPRESA_DESCRITOR"
        mSql = mSql & " WHERE mteCodEmpresa=dcrCodEmpresa"
        mSql = mSql & " AND grrCodEmpresa=dcrCodEmpRubrica"
        mSql = mSql & " AND grrCodEmpresa=gsgCodEmpresa"
        mSql = mSql & " AND grrCodGrupo=gsgCodGrupo"
        mSql = mSql & " AND grrCodSubGrupo=gsgCodSubGrupo"
        mSql = mSql & " AND mteCodPessoa=fihCodPessoa"
        mSql = mSql & " AND fihCodPessoa=finCodPessoa"
        mSql = mSql & " AND fihTipoFolhaSecund=finTipoFolhaSecund"
        mSql = mSql & " AND fihDataCompet=finDataCompet"
        mSql = mSql & " AND fihCaracFolha=finCaracFolha"
        mSql = mSql & " AND fihDtInicVigencia=finDtInicVigencia"
        mSql = mSql & " AND finCodigoRubrica=grrCodigoRubrica"
        mSql = mSql & " AND fihDataCompet=%" & CStr(mCompetencia)
        mSql = mSql & " AND fihCaracFolha=%0"

        mSql = mSql & " AND fihTipoFolhaSecund=tflCodFolha"
        mSql = mSql & " AND tflFolhaConsolidadora = %1"
        mSql = mSql & " AND grrCodGrupo=%" & mCodGrupoEnc

        mSql = mSql & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
        mSql = mSql & " AND mteCodPessoa=%" & pCodPessoa

        ' Grouping also by gsgCodGrupamento gives one row per grouping code inside a subgroup. The
        ' ORDER BY fixes the order of the table entries.
        mSql = mSql & " GROUP BY grrCodSubGrupo, gsgCodGrupamento"
        mSql = mSql & " ORDER BY grrCodSubGrupo ASC, gsgCodGrupamento ASC"

        With oSQL
            If .CR_Traduz(mSql) Then
                mDset = mCnx.Execute(.CR_SQLGerado)
            Else
                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: fQLESomaRubricasFFEncDet")
                fQLESomaRubricasFFEncDet = False
                Exit Function
            End If
        End With

        While Not mDset.EOF

            mcont = mcont + 1

            ' Entries start at index 1 and element 0 stays unused. For example, rows (subgroup 1,
            ' grouping 10, 100.00) and (subgroup 2, grouping 20, 50.00) give a table of three
            ' elements, with entries at 1 and 2.
            ReDim Preserve D_DES.Tb_Encargo(mcont)

            ' Each entry is marked origin 4 with a zero percentage, because only an amount is
            ' known here and no rate is.
            D_DES.Tb_Encargo(mcont).Origem = 4
            D_DES.Tb_Encargo(mcont).CodEncargo = mDset.Fields("gsgCodGrupamento").Value
            D_DES.Tb_Encargo(mcont).PercEnc = 0
            D_DES.Tb_Encargo(mcont).VlrEnc = CR77Lib.oLib.CR_fFormataValor(mDset.Fields("v").Value)
            ' The total adds the same formatted value stored in VlrEnc, so it equals the sum of
            ' the table entries. In the example above it is 150.00.
            mTotGrupo = mTotGrupo + CR77Lib.oLib.CR_fFormataValor(mDset.Fields("v").Value)

            mDset.MoveNext()

        End While

Pula:
        fQLESomaRubricasFFEncDet = mTotGrupo

Fim_Teste:
        mDset = Nothing
        Exit Function

Trata_Erro:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, DSMERR_ERRO, "Método: fQLESomaRubricasFFEncDet")
        fQLESomaRubricasFFEncDet = 0
        Resume Fim_Teste
        Resume
    End Function

    ''' <summary>
    ''' Returns True when CES_QL_EXISTENTE already has at least one row for mCompetencia and
    ''' mCodEmpresa. On any failure it returns the default False.
    ''' </summary>
    Public Function QLE_ExisteQuadro() As Boolean

        Dim mSql As String
        Dim mDSet As ADODB.Recordset


        On Error GoTo Trata_Erro

        mSql = ""

        ' Without a connection, the error is shown and the function exits with its default result,
        ' False.
        If mCnx Is Nothing Then
            Call oErr.CR_ExibeErros(DSMERR_CONEXAO_INICIALIZADA, "", DSMERR_ERRO, "Método: QLE_ExisteQuadro", DSMERRFLAG_CONEXAO)
            Exit Function
        End If


        '--Verifica se quadro já existe
        mSql = "SELECT Competencia "
        mSql = mSql & " FROM CES_QL_EXISTENTE"
        mSql = mSql & " WHERE Competencia = %" & mCompetencia
        mSql = mSql & " AND CodEmpresa=$[" & mCodEmpresa & "]"

        With oSQL

            If .CR_Traduz(mSql) Then

                mDSet = mCnx.Execute(.CR_SQLGerado)

            Else

                Call oErr.CR_ExibeErros(DSMERR_CODIGOSQL, .CR_MsgErro & vbNewLine & .CR_SQLGerado, DSMERR_ERRO, "Método: QLE_ExisteQuadro")

                ' mRetorno carries the failure out to the caller, while the function itself still
                ' returns False.
                mRetorno = DSMERR_OPERACAO

                GoTo Fim_Teste

            End If

        End With

        If mDSet.EOF Then

            QLE_ExisteQuadro = False

        Else

            QLE_ExisteQuadro = True

        End If

Fim_Teste:
        mDSet = Nothing
        Exit Function

Trata_Erro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, DSMERR_ERRO, "Método: QLE_ExisteQuadro")
        Resume Fim_Teste


    End Function


    ' QL Encargos
    '--------------
    Private Sub Class_Initialize_VB6()
    End Sub



    ''' <summary>
    ''' On Error Resume Next lets releasing the recordset never raise during disposal.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        mDset = Nothing
    End Sub

    ''' <summary>
    ''' Resets the key, name and filter fields to empty strings and drops the connection and
    ''' recordset. A connection must be assigned to mCnx before any query method can run.
    ''' </summary>
    Public Sub New()
        mChaveExiste = False
        mBuscaChave = False
        mCnx = Nothing
        mDset = Nothing
        ' -1 marks the database type as not yet chosen.
        mTipoBanco = -1
        mCodEmpresa = ""
        mCodEmpresaLotacao = ""
        mCodLotacao = ""
        mTipoPessoa = ""
        mCodEmpresaCargo = ""
        mCodCargo = ""
        mQLPResponsavel = ""
        mQLPCompInicio = ""
        mQLPCompFim = ""
        mNomeFilial = ""
        mNomeLotacao = ""
        mNomeCargo = ""
        mNomeTipoPessoa = ""
        mCodFolha = ""
        mDataInicioVigencia = ""
        mDataFimVigencia = ""
        mCodCustom = ""
        mEmpLotac = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' SuppressFinalize is called after the release, so the runtime does not also run a finalizer
    ''' on this instance.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs the release whatever the value of disposing, so a call with False also drops mDset.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub


End Class
