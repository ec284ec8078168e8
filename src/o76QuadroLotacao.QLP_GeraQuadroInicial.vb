' Builds the planned staffing table for a company over one or more months, starting from the
' competence in mCompetencia. The source depends on pOpcao: 0 reads active employees from the
' registration tables, 1 reads the consolidating payroll headers of that competence, and any other
' value copies the previous table through fQLPCopiaQuadroAnterior. For options 0 and 1 the rows
' are first counted to size the progress events, the target months are deleted, and each record
' then jumps to the GravaQuadro block. That block inserts or accumulates one row per month and
' key, writes the charge details, and then returns to Proximo through the wtrace stack. mRetorno
' ends as 0 on success and 2 on failure or cancel.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6ArrayMethods

Partial Class o76QuadroLotacao


    'Progresso.

    '------------------------------------------------------------------------------------ DES
    Public Sub QLP_GeraQuadroInicial(ByVal pOpcao As Short, _
                                       ByVal pCompet As Integer, _
                                       ByVal pVincMovimQuadroVagas As Object, _
                                       ByVal pQtdeQuadroVagas As Short)


        ' Any runtime error goes to TrataErro, which reports it, sets mRetorno to 2 and resumes at
        ' Out.
        On Error GoTo TrataErro

        Dim wSQL As String = "", wErro As Short, wRegs As Recordset, wRegs2 As Recordset
        ' mCompetencia is read as YYYYMM, so "202311" gives month "11" and year "2023".
        Dim wMes As String = Right(mCompetencia, 2)
        Dim wAno As String = Left(mCompetencia, 4)

        Dim wPercInc As Double
        Dim wWTotal As Integer
        Dim wResultado As Double
        Dim wEmpLot As String = ""
        Dim wLotacao As String = ""
        Dim wTpPessoa As String = ""
        Dim wCargo As String = ""
        Dim wValor As Double
        Dim wValorFinal As Double
        Dim wCancel As Boolean

        Dim wMesAjuste As Short
        Dim wAnoAjuste As Short
        Dim i As Short
        Dim wFil As Short
        Dim wFilAnterior As Short
        Dim wLotAnterior As String = ""
        Dim wGravando As Short = 0
        Dim wValEncargo As Double
        Dim wvlrLinha As Double
        Dim wmovVaga As Integer
        Dim wIdxEnc As Integer
        Dim wtrace As New Stack(Of Integer)


        mCompetInicial = ("01" & "/" & wMes & "/" & wAno)
        ' The final date is the last day of the competence month, and the count and select queries
        ' use it as the cut-off for contract start and termination.
        mCompetFinal = (CR77Lib.oLib.CR_fUltimoDiaMes(Val(wMes), Val(wAno)) & "/" & wMes & "/" & wAno)

        mQLPMesInicio = wMes
        mQLPAnoInicio = wAno
        mQLPCompInicio = mCompetencia

        'Definição do mês fim após o ajuste.
        If mMesesAvante > 0 Then
            ' The end competence is mMesesAvante - 1 months after the start. For example, 202311
            ' with 3 months gives 11 + 2 = 13, which wraps to 202401.
            wMesAjuste = mMesesAvante - 1
            If wMes + wMesAjuste > 12 Then
                mQLPCompFim = wAno + 1 & Format6(wMes + wMesAjuste - 12, "0#", 0, 0)
            Else
                mQLPCompFim = wAno & Format6(wMes + wMesAjuste, "0#", 0, 0)
            End If
        Else
            ' With no months ahead the range shrinks to the start month, and GravaQuadro still
            ' runs its loop once.
            mMesesAvante = 1
            mQLPCompFim = mQLPCompInicio
        End If

        'Totaliza para certificar a performace.
        If pOpcao = 0 Then
            ' The count only feeds the progress percentage and the empty-data check. It must use
            ' the same filters as the data query below so the progress ends near 100.
            wSQL = "SELECT  COUNT(PFF.pffCodCargo) AS C"
            wSQL = wSQL & " FROM MATRICULA_EXTERNA ME,PESSOA_PESS PES,PESSOA_FUNC PFU,PESSOA_FIS_FUNC PFF"
            wSQL = wSQL & " WHERE ME.mteCodPessoa=PES.pesCodPessoa"
            wSQL = wSQL & " AND PES.pesCodPessoa=PFU.pfuCodPessoa"
            wSQL = wSQL & " AND PES.pesCodPessoa=PFF.pffCodPessoa"
            wSQL = wSQL & " AND PFU.pfuDtInicioContrato <= @" & mCompetFinal
            wSQL = wSQL & " AND (PFF.pffDtRescisao > @" & mCompetFinal & " OR PFF.pffDtRescisao is Null)"
            wSQL = wSQL & " AND ME.mteCodEmpresa=$[" & mCodEmpresa & "]"

            With CR77Lib.oSQL
                ' CR_Traduz turns the prefixed literals into CR_SQLGerado. When it fails, its
                ' message and the generated text are shown and the method stops with mRetorno 2.
                If .CR_Traduz(wSQL, False) Then
                    wRegs = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With

            If Not wRegs.EOF Then
                ' Prefixing "0" keeps the concatenated text numeric, so "0" & 57 gives "057",
                ' which converts to 57.
                wWTotal = 0 & wRegs("c").Value
            End If

        ElseIf pOpcao = 1 Then

            ' Only consolidating payroll types with characteristic 0 for this competence are
            ' counted, matching the option 1 data query.
            wSQL = "SELECT COUNT(FH.fihCodPessoa) AS C"
            wSQL = wSQL & " FROM FICHAFINANC_HEADER FH, PESSOA_FUNC PFU, PESSOA_FIS_FUNC PFF, TIPOFOLHA TF"
            wSQL = wSQL & " WHERE FH.fihCodPessoa=PFU.pfuCodPessoa"
            wSQL = wSQL & " AND FH.fihCodPessoa=PFF.pffCodPessoa"
            wSQL = wSQL & " AND PFU.pfuDtInicioContrato <= @" & mCompetFinal
            wSQL = wSQL & " AND (PFF.pffDtRescisao is Null OR PFF.pffDtRescisao > @" & mCompetFinal & ")"
            wSQL = wSQL & " AND FH.fihCodEmpresa=$[" & mCodEmpresa & "]"
            wSQL = wSQL & " AND FH.fihDataCompet=%" & mCompetencia
            wSQL = wSQL & " AND FH.fihTipoFolhaSecund=TF.tflCodFolha"
            wSQL = wSQL & " AND TF.tflFolhaConsolidadora = %1"
            wSQL = wSQL & " AND FH.fihCaracFolha=%0"

            With CR77Lib.oSQL
                If .CR_Traduz(wSQL, False) Then
                    wRegs = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With


            If Not wRegs.EOF Then
                wWTotal = 0 & wRegs("c").Value
            End If
        Else
            ' wErro holds the copy routine's result: a nonzero result sets mRetorno 0 and zero
            ' sets 2, and neither path touches the current table.
            wErro = fQLPCopiaQuadroAnterior(pCompet)
            If wErro Then
                mRetorno = 0
                GoTo Out
            Else
                mRetorno = 2
                GoTo Out
            End If
        End If

        wRegs.Close()
        ' With nothing to generate, message 669 is shown and the existing table is left in place,
        ' because the deletes below have not run yet.
        If wWTotal = 0 Then
            wErro = CR77Lib.oErr.CR_ExibeErros(669, "", 16, "Método: QLP_GeraQuadroInicial", 1)
            mRetorno = 2
            GoTo Out
        End If

        ' Each processed record adds this share to the progress. For example, 4 records give 25,
        ' 50, 75 and 100.
        wPercInc = (100 / wWTotal)

        'DELETAR AS COMPOSIÇÕES DO QUADRO
        wSQL = "DELETE FROM CES_QL_PLANEJADO"
        ' Every planned row in the start-to-end range is removed first, because GravaQuadro adds
        ' to any row it finds rather than replacing it.
        wSQL = wSQL & " WHERE Competencia BETWEEN %" & mQLPCompInicio & " AND %" & mQLPCompFim
        wSQL = wSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"

        With CR77Lib.oSQL
            If .CR_Traduz(wSQL, False) Then
                Call mCnx.Execute(.CR_SQLGerado)
            Else
                wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                mRetorno = 2
                GoTo Out
            End If
        End With

        'DELETAR AS COMPOSIÇÕES DE GASTO	COM ENCARGOS DO QUADRO
        wSQL = "DELETE FROM CES_QL_PLANEJADO_DET_ENC"
        ' The charge details of the same range are cleared for the same reason, before
        ' pGravaEncargosDet writes them again.
        wSQL = wSQL & " WHERE Competencia BETWEEN %" & mQLPCompInicio & " AND %" & mQLPCompFim
        wSQL = wSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"

        With CR77Lib.oSQL
            If .CR_Traduz(wSQL, False) Then
                Call mCnx.Execute(.CR_SQLGerado)
            Else
                wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                mRetorno = 2
                GoTo Out
            End If
        End With


        'Buscar os dados da folha de pagamento
        If pOpcao = 0 Then


            wSQL = "SELECT pfuCodPessoa,pfuCodLotacao,pffCodCargo,mteNroFilial,pesTipoPessoa,"
            wSQL = wSQL & " pfuTipoSalario,pffValorSalario, mteNroMatrExterno"
            wSQL = wSQL & " FROM MATRICULA_EXTERNA,PESSOA_PESS,PESSOA_FUNC,PESSOA_FIS_FUNC"
            wSQL = wSQL & " WHERE mteCodPessoa=pesCodPessoa"
            wSQL = wSQL & " AND pesCodPessoa=pfuCodPessoa"
            wSQL = wSQL & " AND pesCodPessoa=pffCodPessoa"
            wSQL = wSQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
            wSQL = wSQL & " AND (pffDtRescisao > @" & mCompetFinal & " OR  pffDtRescisao is Null)"
            wSQL = wSQL & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
            ' The ordering keeps each filial, lotacao and person-type group contiguous, so the
            ' charge composition is looked up once per group in the loop.
            wSQL = wSQL & " ORDER BY mteNroFilial, pfuCodLotacao, pesTipoPessoa,pffCodCargo"

            With CR77Lib.oSQL
                If .CR_Traduz(wSQL, False) Then
                    wRegs = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With

        Else

            wSQL = "SELECT fihCodPessoa,fihCodCargo,fihCodLotacao,fihNroFilial,fihTipoPessoa,"
            wSQL = wSQL & "fihSalario,fihTipoSalario"
            wSQL = wSQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC, TIPOFOLHA"
            wSQL = wSQL & " WHERE fihCodPessoa=pfuCodPessoa"
            wSQL = wSQL & " AND fihCodPessoa=pffCodPessoa"
            wSQL = wSQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
            wSQL = wSQL & " AND (pffDtRescisao is Null OR pffDtRescisao > @" & mCompetFinal & ")"
            wSQL = wSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"

            wSQL = wSQL & " AND fihDataCompet=%" & mCompetencia
            wSQL = wSQL & " AND fihTipoFolhaSecund=tflCodFolha"
            wSQL = wSQL & " AND tflFolhaConsolidadora = %1"
            wSQL = wSQL & " AND fihCaracFolha=%0"
            ' This uses the same ordering as option 0 for the same grouping, but it does not
            ' select the external registration number that TrataErro reads.
            wSQL = wSQL & " ORDER BY fihNroFilial, fihCodLotacao, fihTipoPessoa,fihCodCargo"

            With CR77Lib.oSQL
                If .CR_Traduz(wSQL, False) Then
                    wRegs = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With

        End If

        wEmpLot = ""
        wLotAnterior = ""
        wFilAnterior = 0
        ' wWTotal is reused from here on as the 1-based index of the record being processed, for
        ' the progress event.
        wWTotal = 1

        While Not wRegs.EOF

            If pOpcao = 0 Then

                wFil = wRegs("mteNroFilial").Value
                wLotacao = "" & wRegs("pfuCodLotacao").Value
                wTpPessoa = wRegs("pesTipoPessoa").Value
                wCargo = "" & wRegs("pffCodCargo").Value
                wValor = CR77Lib.oLib.CR_fFormataValor(wRegs("pffValorSalario").Value)

                ' Salary type "1" is scaled by mQHAjuste, and other types use the salary as it is.
                If wRegs("pfuTipoSalario").Value = "1" Then
                    wValorFinal = wValor * mQHAjuste
                Else
                    wValorFinal = wValor
                End If

                If PARInformado = 2 Then

                    ' The charge percentage and fixed amount are reloaded only when the person
                    ' type, lotacao or filial changes. The empty and zero starting values make the
                    ' first record load them.
                    If wTpPessoa <> wEmpLot Or wLotacao <> wLotAnterior Or wFil <> wFilAnterior Then

                        mPercEncargos = fQLEBuscaComposicaoEncargos(mCodEmpresa, wTpPessoa, wLotacao, wFil, wValEncargo)
                        wEmpLot = wTpPessoa
                        wLotAnterior = wLotacao
                        wFilAnterior = wFil

                    End If

                End If

            ElseIf pOpcao = 1 Then

                wFil = wRegs("fihNroFilial").Value
                wLotacao = wRegs("fihCodLotacao").Value
                wTpPessoa = wRegs("fihTipoPessoa").Value
                wCargo = wRegs("fihCodCargo").Value
                wValor = CR77Lib.oLib.CR_fFormataValor(wRegs("fihSalario").Value)

                If wRegs("fihTipoSalario").Value = "1" Then
                    wValorFinal = wValor * mQHAjuste
                Else
                    wValorFinal = wValor
                End If

                If PARInformado = 2 Then

                    If wTpPessoa <> wEmpLot Or wLotacao <> wLotAnterior Or wFil <> wFilAnterior Then
                        mPercEncargos = fQLEBuscaComposicaoEncargos(mCodEmpresa, wTpPessoa, wLotacao, wFil, wValEncargo)
                        wEmpLot = wTpPessoa
                        wLotAnterior = wLotacao
                        wFilAnterior = wFil
                    End If

                End If

            End If


            ' When mInformado is 0, a row is still counted but carries zero remuneration and
            ' charges.
            If mInformado = 0 Then
                wValorFinal = 0
                wResultado = 0
            Else
                ' Charges are the salary times the percentage, rounded to two decimals, plus the
                ' fixed wValEncargo. For example, 1000 × 0.2 gives 200.00, and adding 50 gives
                ' 250.00.
                wResultado = Format6(wValorFinal * mPercEncargos, "#,##0.00", 0, 0)
                wResultado = Format6(wResultado + wValEncargo, "#,##0.00", 0, 0)
            End If


            '---------------------- DES ----------------------
            wtrace.Push(1)
            ' Pushing 1 records the return point, so GravaQuadro can come back to Proximo after
            ' writing this record.
            GoTo GravaQuadro

Proximo:

            ' The cursor moves before the progress event, so a cancel leaves the current record
            ' already written.
            wRegs.MoveNext()

            ' The percentage sent is the share of records done, and setting wCancel in a handler
            ' stops the run with mRetorno 2.
            RaiseEvent Progresso(wPercInc * wWTotal, wCancel)

            If wCancel Then
                mRetorno = 2
                GoTo Out
            End If

            wWTotal = wWTotal + 1
            ' DoEvents6 lets the user interface process the progress event and a cancel request
            ' between records.
            DoEvents6()

        End While

        ' mRetorno is set to 0 only after every record has been written.
        mRetorno = 0

Out:

        ' Out is the single exit for success, cancel and errors alike.
        wRegs = Nothing
        wRegs2 = Nothing
        Exit Sub

TrataErro:
        ' During writing, option 0 adds the SQL and the current employee's external registration
        ' number to the message, because only that query selects mteNroMatrExterno.
        If wGravando = 1 And pOpcao = 0 Then
            wErro = _
            CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description & " Sql.: " & CR77Lib.oSQL.CR_SQLGerado & " Matr.: " & wRegs("mteNroMatrExterno").Value, 16, "Método: QLP_GeraQuadroInicial", 2)
        Else
            wErro = _
            CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_GeraQuadroInicial", 2)
        End If
        mRetorno = 2
        ' Resume clears the error state before leaving through Out.
        Resume Out
        Resume

        '---------------------- DES ----------------------
GravaQuadro:
        ' Each record restarts from the first month of the range, so every month gets the same
        ' amounts.
        wMesAjuste = mQLPMesInicio
        wAnoAjuste = mQLPAnoInicio
        ' wGravando marks that an error belongs to the writing step, which TrataErro uses to
        ' choose its message.
        wGravando = 1

        For i = 1 To mMesesAvante

            'Repetição dos vínculos de vagas.
            If pVincMovimQuadroVagas = 1 And pQtdeQuadroVagas = 1 Then
                ' When both vacancy flags are 1, wmovVaga is passed to the vacancy lookup for this
                ' key and month and then read as the quantity.
                CR77Lib.oModObj.CR_f77VagaQuadroVagasTotal(mCodEmpresa, wFil, wLotacao, wTpPessoa, wCargo, wAnoAjuste & Format6(wMesAjuste, "0#", 0, 0), wmovVaga)
            End If

            ' The key is month, company, filial, lotacao company and code, person type, cargo
            ' company and cargo code, and the same key is used in the UPDATE's WHERE clause.
            wSQL = "SELECT * FROM CES_QL_PLANEJADO"
            wSQL = wSQL & " WHERE Competencia = %" & wAnoAjuste & Format6(wMesAjuste, "0#", 0, 0)
            wSQL = wSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
            wSQL = wSQL & " AND NroFilial = %" & wFil
            wSQL = wSQL & " AND CodEmpresaLotacao =$[" & CR77Lib.P_EmpLotac & "]"
            wSQL = wSQL & " AND CodLotacao =$[" & wLotacao & "]"
            wSQL = wSQL & " AND TipoPessoa =$[" & wTpPessoa & "]"
            wSQL = wSQL & " AND CodEmpresaCargo =$[" & CR77Lib.P_EmpCargo & "]"
            wSQL = wSQL & " AND CodCargo =$[" & wCargo & "]"

            With CR77Lib.oSQL
                If .CR_Traduz(wSQL, False) Then
                    wRegs2 = mCnx.Execute(.CR_SQLGerado, , 0)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With

            If wRegs2.EOF Then

                ' The INSERT has no column list, so the values must follow the table's column
                ' order, ending with quantity, remuneration and charges.
                wSQL = "INSERT INTO CES_QL_PLANEJADO VALUES ("
                wSQL = wSQL & "%" & wAnoAjuste & Format6(wMesAjuste, "0#", 0, 0) & ","
                wSQL = wSQL & "$[" & mCodEmpresa & "],"
                wSQL = wSQL & "%" & wFil & ","
                wSQL = wSQL & "$[" & CR77Lib.P_EmpLotac & "],"
                wSQL = wSQL & "$[" & wLotacao & "],"
                wSQL = wSQL & "$[" & wTpPessoa & "],"
                wSQL = wSQL & "$[" & CR77Lib.P_EmpCargo & "],"
                wSQL = wSQL & "$[" & wCargo & "],"

                ' With a vacancy quantity, the remuneration and charges are multiplied by it. For
                ' example, 3 vacancies at 1000 gives 3000.00.
                If (pVincMovimQuadroVagas = 1 And pQtdeQuadroVagas = 1) And wmovVaga <> 0 Then
                    wSQL = wSQL & "%" & wmovVaga
                    wSQL = wSQL & ",#" & Format6(wValorFinal * wmovVaga, "##0.00", 0, 0)
                    wSQL = wSQL & ",#" & Format6(wResultado * wmovVaga, "##0.00", 0, 0) & ")"
                Else
                    wSQL = wSQL & "%1"
                    wSQL = wSQL & ",#" & wValorFinal
                    wSQL = wSQL & ",#" & wResultado & ")"
                End If
            Else
                wSQL = "UPDATE CES_QL_PLANEJADO"
                ' In vacancy mode an existing row is overwritten with the vacancy figures instead
                ' of being added to.
                If (pVincMovimQuadroVagas = 1 And pQtdeQuadroVagas = 1) And wmovVaga <> 0 Then
                    wSQL = wSQL & " SET Quantidade = %" & wmovVaga
                    wSQL = wSQL & ",Remuneracao = #" & Format6(wValorFinal * wmovVaga, "##0.00", 0, 0)
                    wSQL = wSQL & ",Encargos = #" & Format6(wResultado * wmovVaga, "##0.00", 0, 0)
                Else
                    ' Otherwise each employee adds one head and their amounts. For example, two
                    ' employees at 1000 and 1500 give quantity 2 and remuneration 2500.
                    wSQL = wSQL & " SET Quantidade = Quantidade + %1"
                    wSQL = wSQL & ",Remuneracao = Remuneracao + #" & wValorFinal
                    wSQL = wSQL & ",Encargos = Encargos + #" & wResultado
                End If
                wSQL = wSQL & " WHERE Competencia = %" & wAnoAjuste & Format6(wMesAjuste, "0#", 0, 0)
                wSQL = wSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
                wSQL = wSQL & " AND NroFilial = %" & wFil
                wSQL = wSQL & " AND CodEmpresaLotacao =$[" & CR77Lib.P_EmpLotac & "]"
                wSQL = wSQL & " AND CodLotacao =$[" & wLotacao & "]"
                wSQL = wSQL & " AND TipoPessoa =$[" & wTpPessoa & "]"
                wSQL = wSQL & " AND CodEmpresaCargo =$[" & CR77Lib.P_EmpCargo & "]"
                wSQL = wSQL & " AND CodCargo =$[" & wCargo & "]"

            End If
            ' The lookup recordset is closed before the write, because its only purpose was to
            ' choose between INSERT and UPDATE.
            wRegs2.Close()

            With CR77Lib.oSQL
                If .CR_Traduz(wSQL, False) Then
                    Call mCnx.Execute(.CR_SQLGerado)
                Else
                    wErro = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_GeraQuadroInicial", 0)
                    mRetorno = 2
                    GoTo Out
                End If
            End With

            ' The charge table is read from index 1, so a table whose upper bound is 0 writes no
            ' details.
            If UBound6(D_DES.Tb_Encargo, 1) > 0 Then
                For wIdxEnc = 1 To UBound6(D_DES.Tb_Encargo, 1)

                    'Inicio gravação encargos
                    wvlrLinha = 0
                    ' Each charge line is the salary times its percentage plus its fixed value.
                    ' For example, 1000 × 0.08 + 0 gives 80.00.
                    If D_DES.Tb_Encargo(wIdxEnc).PercEnc <> 0 Then
                        wvlrLinha = wValorFinal * D_DES.Tb_Encargo(wIdxEnc).PercEnc
                    End If

                    If D_DES.Tb_Encargo(wIdxEnc).VlrEnc <> 0 Then
                        wvlrLinha = wvlrLinha + D_DES.Tb_Encargo(wIdxEnc).VlrEnc
                    End If

                    ' The competence is passed as the integer YYYYMM, together with the same key
                    ' as the planned row.
                    D_DES.pGravaEncargosDet(1, False, CInt(wAnoAjuste & Format6(wMesAjuste, "0#", 0, 0)), mCodEmpresa, wFil, CR77Lib.P_EmpLotac, wLotacao, wTpPessoa, CR77Lib.P_EmpCargo, wCargo, Format6(wvlrLinha, "##0.00", 0, 0), D_DES.Tb_Encargo(wIdxEnc).CodEncargo)

                Next
            End If

            ' The month wraps from 12 to 1 and increments the year, so 202312 is followed by
            ' 202401.
            wMesAjuste = wMesAjuste + 1
            If wMesAjuste > 12 Then
                wMesAjuste = 1
                wAnoAjuste = wAnoAjuste + 1
            End If

            DoEvents6()
        Next

        ' The flag is cleared so that later errors get the shorter message.
        wGravando = 0

        ' Reaching this point without a pushed return point raises error 3, which TrataErro then
        ' reports.
        If wtrace.Count = 0 Then
            Err.Raise(3)
        End If

        ' Popping 1 sends control back to Proximo to fetch the next record.
        Select Case wtrace.Pop()
            Case 1
                GoTo Proximo
        End Select

        '---------------------- DES ----------------------
    End Sub

End Class
