' Rebuilds the CES_QL_EXISTENTE staffing table for one company and competence from the payroll
' headers. Each active employee's remuneration and employer charges are accumulated into one row
' per branch, lotação, person type and cargo. Optional per-charge detail rows are written through
' D_DES. After that pass, people who were in this company in the previous competence but are in a
' different company now are added as departures. The "subroutines" at loopCES and loopDados are
' reached with GoTo, and a stack of return codes decides where each one jumps back to. mRetorno
' ends as 0 on success and 2 on any error or cancel.
Imports ADODB
Imports VBLibrary

Partial Class o76QuadroLotacao

	Public Sub QLE_GeraQuadroRealTransf()
		' Return-address stack for the GoTo blocks at the end: 1 resumes the first loop at
		' LoopInputDadosCes, 2 resumes the second at LoopPxFunc2.
		Dim xlLoop As New Stack(Of Integer)
		On Error GoTo vbErrorHandler
		
		Dim SQL As String = ""
		Dim r1 As Recordset
		Dim rCes As Recordset
		
		Dim mMes As String
		Dim mAno As String
		
		Dim RemunTransfEnc As Double
		Dim RemunTransfPatr As Double
		Dim Rem2Regs As Double
		
		Dim Registros As Integer
		Dim ProgressoPorc As Single
		Dim Cancela As Boolean
		
		Dim PercEnc As Double
		
		Dim TipoPessoaAux As String = ""
		Dim CodLotacAux As String = ""
		Dim NroFilialAux As Short
		
		Dim IxEnc As Integer
		Dim VlrEnc As Double
		
		'DATAMAIOR
		'OBTER VALOR DA DATA ('De' E 'Até')
		mMes = Right(mCompetencia, 2)
		' For example, mCompetencia 202401 gives mMes "01" and mAno "2024", so mCompetInicial is
		' "01/01/2024" and mCompetFinal is that month's last day.
		mAno = Left(mCompetencia, 4)
		
		mCompetInicial = VB6Methods.Format6("01/" & VB6Methods.Format6(mMes, "0#", 0, 0) & "/" & mAno, "dd/mm/yyyy", 0, 0)
		mCompetFinal = VB6Methods.Format6((CInt(oLib.CR_fUltimoDiaMes(CShort(Val(mMes)), CShort(Val(mAno))))) & "/" & VB6Methods.Format6(mMes, "0#", 0, 0) & "/" & mAno, "dd/mm/yyyy", 0, 0)
		
		' Steps back one month with year rollover: month "01" of 2024 becomes 0, then "12" of
		' 2023, so mCompetAnt is 202312.
		mMes = CStr(CDbl(mMes) - 1)
		If CDbl(mMes) = 0 Then
			mMes = "12"
			mAno = CStr(CDbl(mAno) - 1)
		End If
		'FIM DATAMAIOR
		
		mCompetAnt = CInt(mAno & VB6Methods.Format6(mMes, "0#", 0, 0))
		'DATAMAIOR
		'OBTER VALOR DA DATA ('De' E 'Até')
		mCompetAntInicial = VB6Methods.Format6("01/" & VB6Methods.Format6(mMes, "0#", 0, 0) & "/" & mAno, "dd/mm/yyyy", 0, 0)
		mCompetAntFinal = VB6Methods.Format6((CInt(oLib.CR_fUltimoDiaMes(CShort(Val(mMes)), CShort(Val(mAno))))) & "/" & VB6Methods.Format6(mMes, "0#", 0, 0) & "/" & mAno, "dd/mm/yyyy", 0, 0)
		'FIM DATAMAIOR
		
		'01) SELECIONAR FUNCIONÁRIOS DA EMPRESA 1
		
		SQL = "SELECT DISTINCT fihCodPessoa,fihCodLotacao,fihCodCargo," & " fihNroFilial,fihTipoPessoa," & " fihSalario,fihTipoSalario "
		SQL = SQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC, TIPOFOLHA"
		SQL = SQL & " WHERE fihCodPessoa=pfuCodPessoa"
		SQL = SQL & " AND fihCodPessoa=pffCodPessoa"
		' The @, %, $[ ] and # markers are not raw SQL; each statement only runs in the form
		' oSQL.CR_Traduz generates from it.
		SQL = SQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
		SQL = SQL & " AND (pffDtRescisao is Null OR pffDtRescisao >= @" & mCompetInicial & ")"
		SQL = SQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		SQL = SQL & " AND fihDataCompet=%" & mCompetencia
		SQL = SQL & " AND fihTipoFolhaSecund=tflCodFolha"
		SQL = SQL & " AND tflFolhaConsolidadora = %1"
		SQL = SQL & " AND fihCaracFolha=%0"
		SQL = SQL & " ORDER BY fihNroFilial, fihCodLotacao, fihTipoPessoa" & ",fihCodCargo"
		
		' This first query is used only to count rows for the progress bar; the same query is run
		' again below for the real pass.
		If oSQL.CR_Traduz(SQL, False) Then
			r1 = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		Registros = 0
		If Not r1.EOF Then
			Do Until r1.EOF
				Registros = Registros + 1
				r1.MoveNext()
			Loop 
		End If
		r1.Close()
		' With no employees for the competence, the method stops before deleting anything, so
		' existing table contents are kept.
		If Registros = 0 Then
			Call oErr.CR_ExibeErros(716, "", 16, "Método: QLE_GeraQuadroRealTransf", 1)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		' Progress step per employee: 200 rows give 0.5, so the 200th row reports 100.
		ProgressoPorc = 100 / Registros
		
		'APAGAR CES_QL_EXISTENTE
		SQL = "DELETE FROM CES_QL_EXISTENTE"
		SQL = SQL & " WHERE Competencia=%" & mCompetencia
		SQL = SQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		If oSQL.CR_Traduz(SQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		'APAGAR CES_QL_EXISTENTE_DET_ENC
		SQL = "DELETE FROM CES_QL_EXISTENTE_DET_ENC"
		SQL = SQL & " WHERE Competencia=%" & mCompetencia
		SQL = SQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		If oSQL.CR_Traduz(SQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		'01) SELECIONAR FUNCIONÁRIOS DA EMPRESA 1
		
		SQL = "SELECT DISTINCT fihCodPessoa,fihCodLotacao,fihCodCargo," & " fihNroFilial,fihTipoPessoa,"
		SQL = SQL & "fihSalario,fihTipoSalario"
		SQL = SQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC, TIPOFOLHA"
		SQL = SQL & " WHERE fihCodPessoa=pfuCodPessoa"
		SQL = SQL & " AND fihCodPessoa=pffCodPessoa"
		SQL = SQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
		SQL = SQL & " AND (pffDtRescisao is Null OR pffDtRescisao >= @" & mCompetInicial & ")"
		SQL = SQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		SQL = SQL & " AND fihDataCompet=%" & mCompetencia
		SQL = SQL & " AND fihTipoFolhaSecund=tflCodFolha"
		SQL = SQL & " AND tflFolhaConsolidadora = %1"
		SQL = SQL & " AND fihCaracFolha=%0"
		SQL = SQL & " ORDER BY fihNroFilial, fihCodLotacao, fihTipoPessoa" & ",fihCodCargo"
		
		If oSQL.CR_Traduz(SQL, False) Then
			r1 = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		' Starts at 1 so the first progress event already shows one step done.
		Registros = 1
		TipoPessoaAux = ""
		CodLotacAux = ""
		NroFilialAux = 0
		Do Until r1.EOF
			
			' Remuneration comes either from summed payroll rubrics or from the header salary.
			' When fihTipoSalario is "1", the salary is multiplied by mQHAjuste, e.g. 20 × 220 =
			' 4400.
			If mRemunBaseSalario = False Then
				'Remuneração dos funcionários
				Rem2Regs = fQLESomaRubricasFF(r1.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr0Remuneracao)
			Else
				'Remuneração dos funcionários
				RemunTransfEnc = CR77Lib.oLib.CR_fFormataValor(r1.Fields("fihSalario").Value)
				
				If r1.Fields("fihTipoSalario").Value = "1" Then
					Rem2Regs = RemunTransfEnc * mQHAjuste
				Else
					Rem2Regs = RemunTransfEnc
				End If
			End If
			
			If mEncBasePadrao Then
				If mInformado = 2 Then 'ENCARGOS (em %)
					' The charge composition is reloaded only when branch, lotação or person type
					' changes. This relies on the ORDER BY keeping those rows together, so
					' reordering the query would cause extra lookups.
					If r1.Fields("fihTipoPessoa").Value <> TipoPessoaAux Or r1.Fields("fihCodLotacao").Value <> CodLotacAux Or r1.Fields("fihNroFilial").Value <> NroFilialAux Then
						mPercEncargos = fQLEBuscaComposicaoEncargos(mCodEmpresa, r1.Fields("fihTipoPessoa").Value, r1.Fields("fihCodLotacao").Value, r1.Fields("fihNroFilial").Value, PercEnc)
						TipoPessoaAux = r1.Fields("fihTipoPessoa").Value
						CodLotacAux = r1.Fields("fihCodLotacao").Value
						NroFilialAux = r1.Fields("fihNroFilial").Value
					End If
				End If
				' The employer charge is Rem2Regs × mPercEncargos plus PercEnc, rounded to two
				' decimals at each step through Format6. For example, 3000 × 0.28 = 840.00, plus
				' 50 gives 890.00.
				RemunTransfPatr = VB6Methods.Format6(Rem2Regs * mPercEncargos, "#,##0.00", 0, 0)
				RemunTransfPatr = VB6Methods.Format6(RemunTransfPatr + PercEnc, "#,##0.00", 0, 0)
			Else
				' This path holds without the standard base, with percentage input and no charge
				' subgroup: charges are summed per rubric, and only non-zero entries of
				' D_DES.Tb_Encargo are written as detail rows.
				If mInformado = 2 And mCodSubGrupoEnc = 0 Then 'ENCARGOS DETALHADOS (em %)
					RemunTransfPatr = fQLESomaRubricasFFEncDet(r1.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr1Encargos)
					
					If (VB6ArrayMethods.UBound6(D_DES.Tb_Encargo, 1) > 0) Then
						For IxEnc = 1 To VB6ArrayMethods.UBound6(D_DES.Tb_Encargo, 1)
							VlrEnc = D_DES.Tb_Encargo(IxEnc).VlrEnc
							
							If VlrEnc <> 0 Then
								Call D_DES.pGravaEncargosDet(3, False, mCompetencia, mCodEmpresa, VB6SpecialMethods.ByVal6(r1.Fields("fihNroFilial").Value), CR77Lib.P_EmpLotac, VB6SpecialMethods.ByVal6(r1.Fields("fihCodLotacao").Value), VB6SpecialMethods.ByVal6(r1.Fields("fihTipoPessoa").Value), CR77Lib.P_EmpCargo, VB6SpecialMethods.ByVal6(r1.Fields("fihCodCargo").Value), VB6Methods.Format6(VlrEnc, "##0.00", 0, 0), D_DES.Tb_Encargo(IxEnc).CodEncargo)
							End If
						Next IxEnc
					End If
				Else
					' The aggregated charges are applied by type: type 1 multiplies (1000 × 1.1 =
					' 1100), and any other type adds (1000 + 50 = 1050).
					RemunTransfPatr = fQLESomaRubricasFF(r1.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr1Encargos)
					If mEncAgregTipo = 1 Then
						RemunTransfPatr = RemunTransfPatr * mEncAgregados
					Else
						RemunTransfPatr = RemunTransfPatr + mEncAgregados
					End If
				End If
			End If
			
			' With the standard base and percentage input, each charge is percentage ×
			' remuneration plus its fixed value, e.g. 3000 × 0.2 + 10 = 610. Unlike the loop
			' above, a detail row is written even when the result is 0.
			If mEncBasePadrao And mInformado = 2 Then 'ENCARGOS DETALHADOS (em %)
				If (VB6ArrayMethods.UBound6(D_DES.Tb_Encargo, 1) > 0) Then
					For IxEnc = 1 To VB6ArrayMethods.UBound6(D_DES.Tb_Encargo, 1)
						VlrEnc = 0
						If D_DES.Tb_Encargo(IxEnc).PercEnc <> 0 Then
							VlrEnc = Rem2Regs * D_DES.Tb_Encargo(IxEnc).PercEnc
						End If
						If D_DES.Tb_Encargo(IxEnc).VlrEnc <> 0 Then
							VlrEnc = VlrEnc + D_DES.Tb_Encargo(IxEnc).VlrEnc
						End If
						Call D_DES.pGravaEncargosDet(3, False, mCompetencia, mCodEmpresa, VB6SpecialMethods.ByVal6(r1.Fields("fihNroFilial").Value), CR77Lib.P_EmpLotac, VB6SpecialMethods.ByVal6(r1.Fields("fihCodLotacao").Value), VB6SpecialMethods.ByVal6(r1.Fields("fihTipoPessoa").Value), CR77Lib.P_EmpCargo, VB6SpecialMethods.ByVal6(r1.Fields("fihCodCargo").Value), VB6Methods.Format6(VlrEnc, "##0.00", 0, 0), D_DES.Tb_Encargo(IxEnc).CodEncargo)
					Next IxEnc
				End If
			End If
			
			'(2) Gravação da tabela de CES
			
			'Transferência/Movimentação
			Call fQLEContaTransfMovimentacao(r1.Fields("fihCodPessoa").Value, r1.Fields("fihNroFilial").Value, r1.Fields("fihCodLotacao").Value, r1.Fields("fihTipoPessoa").Value, r1.Fields("fihCodCargo").Value)
			
			' GoSub-style call: push the return code, then jump to loopCES, which comes back
			' through loopInputCes.
			xlLoop.Push(1)
			GoTo loopCES
LoopInputDadosCes: 
			
			'Próximo registro
			r1.MoveNext()
			
			VB6Methods.DoEvents6()
			' Cancel is checked only in this first loop; the second loop has no progress event or
			' cancel check.
			RaiseEvent Progresso(CShort(Registros * ProgressoPorc), Cancela)
			If Cancela Then
				mRetorno = 2
				GoTo vbFinally
			End If
			Registros = Registros + 1
		Loop 
		r1.Close()
		
		'02) SELECIONAR FUNCIONÁRIOS DA EMPRESA 2
		SQL = "SELECT DISTINCT FF.fihCodPessoa,FF.fihCodLotacao,FF.fihCodCargo," & " FF.fihNroFilial,FF.fihTipoPessoa"
		' The second pass selects previous-competence headers of this company for people whose
		' current-competence header belongs to another company, meaning people who moved out at
		' the month boundary.
		SQL = SQL & " FROM FICHAFINANC_HEADER FF,  TIPOFOLHA TF"
		SQL = SQL & " WHERE FF.fihTipoFolhaSecund=TF.tflCodFolha"
		SQL = SQL & " AND TF.tflFolhaConsolidadora = %1"
		SQL = SQL & " AND FF.fihCaracFolha=%0"
		SQL = SQL & " AND FF.fihCodEmpresa = $[" & mCodEmpresa & "]"
		SQL = SQL & " AND FF.fihDataCompet=%" & mCompetAnt
		SQL = SQL & " AND FF.fihCodPessoa IN "
		SQL = SQL & "(SELECT FFA.fihCodPessoa"
		SQL = SQL & " FROM FICHAFINANC_HEADER FFA,  TIPOFOLHA TFA"
		SQL = SQL & " WHERE FFA.fihTipoFolhaSecund=TFA.tflCodFolha"
		SQL = SQL & " AND TFA.tflFolhaConsolidadora = %1"
		SQL = SQL & " AND FFA.fihCaracFolha=%0"
		SQL = SQL & " AND FFA.fihCodEmpresa <> $[" & mCodEmpresa & "]"
		SQL = SQL & " AND FFA.fihDataCompet=%" & mCompetencia & ")"
		
		If oSQL.CR_Traduz(SQL, False) Then
			r1 = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		'01) SELEÇÃO DE FUNCIONÁRIOS DA EMPRESA 2
		Do While Not r1.EOF
			'(3) GRAVAÇÃO DA TABELA DE CES
			xlLoop.Push(2)
			' Return code 2 sends loopDados back to LoopPxFunc2 to advance r1.
			GoTo loopDados
			
			'(4) PRÓXIMO FUNCIONÁRIO
LoopPxFunc2: 
			r1.MoveNext()
			VB6Methods.DoEvents6()
		Loop 
		
		mRetorno = 0
		
vbFinally: 
		' Shared exit for success, error and cancel, so both recordsets are released on every
		' path.
		D_FechaRecordset(r1)
		D_FechaRecordset(rCes)
		r1 = Nothing
		rCes = Nothing
		Exit Sub
		
vbErrorHandler: 
		' Any runtime error, including the empty-stack Err.Raise(3), is shown to the user and ends
		' the method with mRetorno 2.
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_GeraQuadroRealTransf", 0)
		mRetorno = 2
		Resume vbFinally
		Resume
		
loopCES: 
		' Looks up the row for the employee's key in the current competence to choose between
		' inserting it and updating it.
		SQL = "SELECT * FROM CES_QL_EXISTENTE"
		SQL = SQL & " WHERE Competencia = %" & mCompetencia
		SQL = SQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		SQL = SQL & " AND NroFilial = %" & r1.Fields("fihNroFilial").Value
		SQL = SQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
		SQL = SQL & " AND CodLotacao =$[" & r1.Fields("fihCodLotacao").Value & "]"
		SQL = SQL & " AND TipoPessoa =$[" & r1.Fields("fihTipoPessoa").Value & "]"
		SQL = SQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
		SQL = SQL & " AND CodCargo =$[" & r1.Fields("fihCodCargo").Value & "]"
		If oSQL.CR_Traduz(SQL, False) Then
			rCes = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		If rCes.EOF Then
			'PODE SER UMA TRANSFERÊNCIA QUE OCORREU ESTE MÊS
			SQL = "INSERT INTO CES_QL_EXISTENTE VALUES ("
			SQL = SQL & "%" & mCompetencia & ","
			SQL = SQL & "$[" & mCodEmpresa & "],"
			SQL = SQL & "%" & r1.Fields("fihNroFilial").Value & ","
			SQL = SQL & "$[" & P_EmpLotac & "],"
			SQL = SQL & "$[" & r1.Fields("fihCodLotacao").Value & "],"
			SQL = SQL & "$[" & r1.Fields("fihTipoPessoa").Value & "],"
			SQL = SQL & "$[" & P_EmpCargo & "]," 
			SQL = SQL & "$[" & r1.Fields("fihCodCargo").Value & "],"
			SQL = SQL & "%1" 
			SQL = SQL & "," & "#" & Rem2Regs
			SQL = SQL & "," & "#" & RemunTransfPatr
			SQL = SQL & "," & "%" & mAdmissoes
			SQL = SQL & "," & "%" & mDesligamentos
			SQL = SQL & "," & "%" & mAfastamentos & ")"
		Else
			' An existing row accumulates: one more head, plus this employee's remuneration,
			' charges and movement counts.
			SQL = "UPDATE CES_QL_EXISTENTE"
			SQL = SQL & " SET Quantidade=Quantidade + %1"
			SQL = SQL & ",Remuneracao=" & "Remuneracao + #" & Rem2Regs
			SQL = SQL & ",Encargos=" & "Encargos + #" & RemunTransfPatr
			SQL = SQL & ",Admissoes=" & "Admissoes + %" & mAdmissoes
			SQL = SQL & ",Desligamentos=" & "Desligamentos + %" & mDesligamentos
			SQL = SQL & ",Afastamentos=" & "Afastamentos + %" & mAfastamentos
			SQL = SQL & " WHERE Competencia = %" & mCompetencia
			SQL = SQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			SQL = SQL & " AND NroFilial = %" & r1.Fields("fihNroFilial").Value
			SQL = SQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
			SQL = SQL & " AND CodLotacao =$[" & r1.Fields("fihCodLotacao").Value & "]"
			SQL = SQL & " AND TipoPessoa =$[" & r1.Fields("fihTipoPessoa").Value & "]"
			SQL = SQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
			SQL = SQL & " AND CodCargo =$[" & r1.Fields("fihCodCargo").Value & "]"
		End If
		' The lookup recordset is closed before the write runs on the same connection.
		rCes.Close()
		If oSQL.CR_Traduz(SQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
		GoTo loopInputCes
loopDados: 
		' The row is keyed by the employee's previous-competence branch, lotação and cargo, but it
		' is stored under the current competence.
		SQL = "SELECT * FROM CES_QL_EXISTENTE"
		SQL = SQL & " WHERE Competencia = %" & mCompetencia
		SQL = SQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		SQL = SQL & " AND NroFilial = %" & r1.Fields("fihNroFilial").Value
		SQL = SQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
		SQL = SQL & " AND CodLotacao =$[" & r1.Fields("fihCodLotacao").Value & "]"
		SQL = SQL & " AND TipoPessoa =$[" & r1.Fields("fihTipoPessoa").Value & "]"
		SQL = SQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
		SQL = SQL & " AND CodCargo =$[" & r1.Fields("fihCodCargo").Value & "]"
		If oSQL.CR_Traduz(SQL, False) Then
			rCes = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		If rCes.EOF Then
			'TRANSFERIU NA VIRADA DA COMPETÊNCIA
			'INSERT
			SQL = "INSERT INTO CES_QL_EXISTENTE VALUES ("
			SQL = SQL & "%" & mCompetencia & ","
			SQL = SQL & "$[" & mCodEmpresa & "],"
			SQL = SQL & "%" & r1.Fields("fihNroFilial").Value & ","
			SQL = SQL & "$[" & P_EmpLotac & "],"
			SQL = SQL & "$[" & r1.Fields("fihCodLotacao").Value & "],"
			SQL = SQL & "$[" & r1.Fields("fihTipoPessoa").Value & "],"
			SQL = SQL & "$[" & P_EmpCargo & "]," 
			SQL = SQL & "$[" & r1.Fields("fihCodCargo").Value & "],"
			SQL = SQL & "%0" 
			SQL = SQL & "," & "#0"
			SQL = SQL & "," & "#0"
			SQL = SQL & "," & "%0"
			SQL = SQL & "," & "%1"
			SQL = SQL & "," & "%0)"
		Else
			SQL = "UPDATE CES_QL_EXISTENTE"
			' If the position already exists, only the departure count goes up; headcount and
			' values are left unchanged.
			SQL = SQL & " SET Desligamentos=" & "Desligamentos + %1"
			SQL = SQL & " WHERE Competencia = %" & mCompetencia
			SQL = SQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			SQL = SQL & " AND NroFilial = %" & r1.Fields("fihNroFilial").Value
			SQL = SQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
			SQL = SQL & " AND CodLotacao =$[" & r1.Fields("fihCodLotacao").Value & "]"
			SQL = SQL & " AND TipoPessoa =$[" & r1.Fields("fihTipoPessoa").Value & "]"
			SQL = SQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
			SQL = SQL & " AND CodCargo =$[" & r1.Fields("fihCodCargo").Value & "]"
		End If
		rCes.Close()
		If oSQL.CR_Traduz(SQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado, , -1)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, 16, "Método: QLE_GeraQuadroRealTransf", 0)
			mRetorno = 2
			GoTo vbFinally
		End If
		
loopInputCes: 
		' An empty stack means this block was reached without a pushed return code; raising error
		' 3 sends control to the error handler.
		If xlLoop.Count = 0 Then
			Err.Raise(3)
		End If
		Select Case xlLoop.Pop()
			Case 1
				GoTo LoopInputDadosCes
			Case 2
				GoTo LoopPxFunc2
		End Select
	End Sub
End Class
