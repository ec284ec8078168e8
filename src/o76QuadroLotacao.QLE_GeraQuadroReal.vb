' Rebuilds the CES_QL_EXISTENTE headcount table and its per-encargo detail table for one
' competence month and company, using the payroll header rows of consolidating payroll types. A
' first pass over the headers only counts rows to size the progress steps. Both target tables are
' then cleared for that month and company, and the same query is run again. For each row the
' method works out remuneration and encargos, may write per-encargo detail through
' pGravaEncargosDet, and calls fQLEContaMovimentacao. It then inserts or accumulates the matching
' CES_QL_EXISTENTE row. The outcome goes to mRetorno (0 on success, 2 on error or cancel), and a
' stack of integers serves as the return address for the GravaQuadro block.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6ArrayMethods
Imports VBLibrary.VB6SpecialMethods

Partial Friend Class o76QuadroLotacao
	
	Public Sub QLE_GeraQuadroReal()
		Dim vSQL As String
		Dim vRs, vRsConta As ADODB.Recordset
		Dim vMesC, vAnoC As String
		Dim vEnc, vVlr As Double
		Dim vCt As Integer
		Dim vCancelar As Boolean
		Dim vPercProg As Single
		Dim vEncGratuidade As Double
		Dim vNroFilialEnc As Short
		Dim vCodLotacaoEnc As String = ""
		Dim vTipoPessoaEnc As String = ""

		Dim vI As Integer
		Dim vRemPadraoFF As Double
		
		Dim vPilhaGotos As New Stack(Of Integer) 'GoTos do VB6 substituidos
		
		On Error GoTo TrataErro
		
		vSQL = "SELECT DISTINCT fihCodPessoa,fihCodLotacao,fihCodCargo, fihNroFilial,fihTipoPessoa, fihSalario,fihTipoSalario "
		
		' mCompetencia is read as text with the year in the first four characters and the month in
		' the last two, so 202403 gives vAnoC "2024" and vMesC "03".
		vMesC = Right(CStr(mCompetencia), 2)
		vAnoC = Left(CStr(mCompetencia), 4)
		'Guarda o primeiro e o último dia da competência
		
		mCompetInicial = "01/" & vMesC & "/" & vAnoC
	    ' The day comes from CR_fUltimoDiaMes through CInt, so it has no leading zero; a result of
	    ' 31 gives "31/03/2024".
	    mCompetFinal = CStr(CInt(oLib.CR_fUltimoDiaMes(Val(vMesC), Val(vAnoC)))) & "/" & vMesC & "/" & vAnoC
	
		vSQL = vSQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC, TIPOFOLHA"
		
		vSQL = vSQL & " WHERE fihCodPessoa=pfuCodPessoa"
		vSQL = vSQL & " AND fihCodPessoa=pffCodPessoa"
		' A person qualifies if the contract began by the month's last day and either has no
		' termination date or ends on or after its first day.
		vSQL = vSQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
		vSQL = vSQL & " AND (pffDtRescisao is Null OR pffDtRescisao >= @" & mCompetInicial & ")"
	    vSQL = vSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
	    vSQL = vSQL & " AND fihDataCompet=%" & mCompetencia
	    vSQL = vSQL & " AND fihTipoFolhaSecund=tflCodFolha"
		vSQL = vSQL & " AND tflFolhaConsolidadora = %1"
	    vSQL = vSQL & " AND fihCaracFolha=%0"
		vSQL = vSQL & " ORDER BY fihNroFilial, fihCodLotacao, fihTipoPessoa,fihCodCargo"
		
		' Every statement here goes through oSQL.CR_Traduz, and only its CR_SQLGerado text is
		' executed; on a translation failure, error 1019 is shown together with the generated SQL.
		If oSQL.CR_Traduz(vSQL, False) Then
			vRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
			mRetorno = 2
			GoTo TerminoFunc
		End If
		
		' This pass only counts rows for progress; the query is executed again below rather than
		' rewinding this recordset.
		vCt = 0
		
		If Not vRs.EOF Then
			Do While Not vRs.EOF
				vCt = vCt + 1
				vRs.MoveNext()
			Loop 
		End If
		vRs.Close()
		
		' With no rows the method stops before either DELETE runs, so the month's existing table
		' stays as it was.
		If vCt = 0 Then
			Call oErr.CR_ExibeErros(716, "", vbCritical, "Método: QLE_GeraQuadroReal", 1)
			mRetorno = 2
			GoTo TerminoFunc
		End If
		
		' This is the progress share of one row; 400 rows give 0.25 per row. vCt cannot be zero
		' here.
		vPercProg = 100 / vCt
		
		' The tables must be emptied first because the row loop adds into existing rows with
		' UPDATE; old rows for the month would otherwise be added to.
		vSQL = "DELETE FROM CES_QL_EXISTENTE"
	    vSQL = vSQL & " WHERE Competencia=%" & mCompetencia
	    vSQL = vSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		If oSQL.CR_Traduz(vSQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
			mRetorno = 2
			GoTo TerminoFunc
		End If
		
		vSQL = "DELETE FROM CES_QL_EXISTENTE_DET_ENC"
	    vSQL = vSQL & " WHERE Competencia=%" & mCompetencia
	    vSQL = vSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		If oSQL.CR_Traduz(vSQL, False) Then
			mCnx.Execute(oSQL.CR_SQLGerado)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
			mRetorno = 2
			GoTo TerminoFunc
		End If
		
		vSQL = "SELECT DISTINCT fihCodPessoa,fihCodLotacao,fihCodCargo, fihNroFilial,fihTipoPessoa,"
	    vSQL = vSQL & "fihSalario,fihTipoSalario"
		vSQL = vSQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC, TIPOFOLHA"
		
		vSQL = vSQL & " WHERE fihCodPessoa=pfuCodPessoa"
		vSQL = vSQL & " AND fihCodPessoa=pffCodPessoa"
		vSQL = vSQL & " AND pfuDtInicioContrato <= @" & mCompetFinal
		vSQL = vSQL & " AND (pffDtRescisao is Null OR pffDtRescisao >= @" & mCompetInicial & ")"
	    vSQL = vSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
	    vSQL = vSQL & " AND fihDataCompet=%" & mCompetencia
	    vSQL = vSQL & " AND fihTipoFolhaSecund=tflCodFolha"
		vSQL = vSQL & " AND tflFolhaConsolidadora = %1"
	    vSQL = vSQL & " AND fihCaracFolha=%0"
		vSQL = vSQL & " ORDER BY fihNroFilial, fihCodLotacao, fihTipoPessoa,fihCodCargo"
		
		If oSQL.CR_Traduz(vSQL, False) Then
			vRs = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
		Else
			Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
			mRetorno = 2
			GoTo TerminoFunc
		End If
		
		' vCt now numbers the current row for progress. Clearing the three cache keys makes the
		' first row always look up the encargo composition.
		vCt = 1
		vTipoPessoaEnc = ""
		vCodLotacaoEnc = ""
		vNroFilialEnc = 0
		
		Do While Not vRs.EOF
			
			' Remuneration is either the person's summed remuneration rubrics or the header
			' salary. A fihTipoSalario of "1" multiplies the salary by mQHAjuste, so 20 with a
			' factor of 220 gives 4400.
			If mRemunBaseSalario = False Then
				vRemPadraoFF = fQLESomaRubricasFF(vRs.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr0Remuneracao) ' cr0Remuneração é fixo mesmo
			Else
				vVlr = oLib.CR_fFormataValor(vRs.Fields("fihSalario").Value)
				If vRs.Fields("fihTipoSalario").Value = "1" Then
					vRemPadraoFF = vVlr * mQHAjuste
				Else
					vRemPadraoFF = vVlr
				End If
			End If
			
			If mEncBasePadrao = True Then
				If mInformado = crEnumQLEncInf.crEncInfPercLotacao Then
					'Define o Percentual da lotação somente se os valores de
					'lotação mudaram.  Para reaproveitar a variável mPercEncargos
					'durante loops.
					If (vRs.Fields("fihTipoPessoa").Value <> vTipoPessoaEnc) Or (vRs.Fields("fihCodLotacao").Value <> vCodLotacaoEnc) Or (vRs.Fields("fihNroFilial").Value <> vNroFilialEnc) Then
						' The rows are ordered by filial, lotação and tipo, so the lookup runs
						' once per group and later rows reuse mPercEncargos and vEncGratuidade. If
						' mInformado is some other value, mPercEncargos keeps whatever value it
						' already had.
						mPercEncargos = fQLEBuscaComposicaoEncargos(mCodEmpresa, vRs.Fields("fihTipoPessoa").Value, vRs.Fields("fihCodLotacao").Value, CShort(vRs.Fields("fihNroFilial").Value), vEncGratuidade)
						vTipoPessoaEnc = vRs.Fields("fihTipoPessoa").Value
						vCodLotacaoEnc = vRs.Fields("fihCodLotacao").Value
						vNroFilialEnc = vRs.Fields("fihNroFilial").Value
					End If
				End If
				
				' Percentage first, then the fixed gratuidade amount, each rounded to two
				' decimals. For example, 3000 × 0.2 gives 600.00, and a gratuidade of 15 makes it
				' 615.00.
				vEnc = Format6(vRemPadraoFF * mPercEncargos, "#,##0.00")
				vEnc = Format6(vEnc + vEncGratuidade, "#,##0.00")
				
			ElseIf (mInformado = crEnumQLEncInf.crEncInfPercLotacao) And (mCodSubGrupoEnc = 0) Then 'Roda apenas quando existe Encargos Detalhados por empresa
				' In this branch only the Tb_Encargo entries with a nonzero VlrEnc are written as
				' detail rows. The table is read from index 1, and an upper bound of 0 means there
				' is nothing to write.
				vEnc = fQLESomaRubricasFFEncDet(vRs.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr1Encargos)
				
				'Insere as Rubricas de Encargos Com Informações Detalhados no BD.
				
				'Grava Encargos Detalhados
				If UBound6(Tb_Encargo, 1) > 0 Then
					For vI = 1 To UBound6(Tb_Encargo, 1)
						vVlr = Tb_Encargo(vI).VlrEnc
						If vVlr <> 0 Then
							pGravaEncargosDet(3, False, mCompetencia, mCodEmpresa, CShort(ByVal6(vRs.Fields("fihNroFilial").Value)), P_EmpLotac, CStr(ByVal6(vRs.Fields("fihCodLotacao").Value)), CStr(ByVal6(vRs.Fields("fihTipoPessoa").Value)), P_EmpCargo, CStr(ByVal6(vRs.Fields("fihCodCargo").Value)), Format6(vVlr, "##0.00"), Tb_Encargo(vI).CodEncargo)
						End If
					Next 
				End If
				
            Else
                ' An aggregate type of percentage multiplies the rubric sum (500 × 1.1 = 550); any
                ' other type adds a fixed amount (500 + 50 = 550).
                vEnc = fQLESomaRubricasFF(vRs.Fields("fihCodPessoa").Value, crEnumQLGrupo.cr1Encargos)
                If mEncAgregTipo = crEnumQLTpVlrEncAgreg.crEncAgregPercentual Then
                    vEnc = vEnc * mEncAgregados
                Else 'crPenAgregValor
                    vEnc = vEnc + mEncAgregados
                End If
            End If

            'Insere as Encargos Com Informações Detalhados no BD.

            'Regra: Grava os encargos somados só se não estiver informado detalhado
            If mEncBasePadrao And mInformado = crEnumQLEncInf.crEncInfPercLotacao Then

                'Grava Encargos Detalhados
                If UBound6(Tb_Encargo, 1) > 0 Then
                    ' Each entry's value is remuneration × PercEnc plus VlrEnc, e.g. 3000 × 0.08 +
                    ' 10 = 250. Unlike the detailed branch, entries whose value is zero are
                    ' written too.
                    For vI = 1 To UBound6(Tb_Encargo, 1)
                        vVlr = 0
                        If Tb_Encargo(vI).PercEnc <> 0 Then
                            vVlr = vRemPadraoFF * Tb_Encargo(vI).PercEnc
                        End If
                        If Tb_Encargo(vI).VlrEnc <> 0 Then
                            vVlr = vVlr + Tb_Encargo(vI).VlrEnc
                        End If

                        pGravaEncargosDet(3, False, mCompetencia, mCodEmpresa, CShort(ByVal6(vRs.Fields("fihNroFilial").Value)), P_EmpLotac, CStr(ByVal6(vRs.Fields("fihCodLotacao").Value)), CStr(ByVal6(vRs.Fields("fihTipoPessoa").Value)), P_EmpCargo, CStr(ByVal6(vRs.Fields("fihCodCargo").Value)), Format6(vVlr, "##0.00"), Tb_Encargo(vI).CodEncargo)
                    Next
                End If

            End If

            ' GravaQuadro writes mAdmissoes, mDesligamentos and mAfastamentos exactly as they
            ' stand after this call.
            Call fQLEContaMovimentacao(CShort(vRs.Fields("fihNroFilial").Value), CStr(vRs.Fields("fihCodLotacao").Value), CStr(vRs.Fields("fihTipoPessoa").Value), CStr(vRs.Fields("fihCodCargo").Value))
            ' Pushing 1 records that GravaQuadro must return to ProximaPessoa, in the way a GoSub
            ' return works.
            vPilhaGotos.Push(1)
            GoTo GravaQuadro

        ProximaPessoa:
            vRs.MoveNext()
            DoEvents6()
            ' The percentage is truncated to Short, e.g. 0.25 × 4 gives 1. A cancel leaves the
            ' rows already written in the database.
            RaiseEvent Progresso(CShort(vPercProg * vCt), vCancelar)
            If vCancelar = True Then
                mRetorno = 2
                GoTo TerminoFunc
            End If
            vCt = vCt + 1

        Loop 
		
		mRetorno = 0
		
' This is the single exit for success, failure and cancel; both recordsets are released here.
TerminoFunc: 
		D_FechaRecordset(vRs)
		D_FechaRecordset(vRsConta)
		vRs = Nothing
		vRsConta = Nothing
		Exit Sub
		
' Any runtime error, including error 3 raised from an empty return stack, shows a message, sets
' mRetorno to 2 and leaves through TerminoFunc.
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: QLE_GeraQuadroReal", 0)
		mRetorno = 2
		Resume TerminoFunc
		Resume
		
GravaQuadro: 
        ' A table row is keyed by competence, company, filial, lotação with its company, tipo, and
        ' cargo with its company. Several header rows can map to the same key.
        vSQL = "SELECT * FROM CES_QL_EXISTENTE"
        vSQL = vSQL & " WHERE Competencia = %" & CStr(mCompetencia)
        vSQL = vSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        vSQL = vSQL & " AND NroFilial = %" & vRs.Fields("fihNroFilial").Value
        vSQL = vSQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
        vSQL = vSQL & " AND CodLotacao =$[" & vRs.Fields("fihCodLotacao").Value & "]"
        vSQL = vSQL & " AND TipoPessoa =$[" & vRs.Fields("fihTipoPessoa").Value & "]"
        vSQL = vSQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
        vSQL = vSQL & " AND CodCargo =$[" & vRs.Fields("fihCodCargo").Value & "]"

        If oSQL.CR_Traduz(vSQL, False) Then
            vRsConta = mCnx.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
            mRetorno = 2
            GoTo TerminoFunc
        End If

        ' A new key is inserted with Quantidade 1 and this row's remuneration and encargos.
        If vRsConta.EOF Then 'Se não encontrou registros com tais condições(lotação, filial, cargo, etc.) então insere no BD.

            vSQL = "INSERT INTO CES_QL_EXISTENTE VALUES ("
            vSQL = vSQL & "%" & CStr(mCompetencia) & ","
            vSQL = vSQL & "$[" & mCodEmpresa & "],"
            vSQL = vSQL & "%" & vRs.Fields("fihNroFilial").Value & ","
            vSQL = vSQL & "$[" & P_EmpLotac & "],"
            vSQL = vSQL & "$[" & vRs.Fields("fihCodLotacao").Value & "],"
            vSQL = vSQL & "$[" & vRs.Fields("fihTipoPessoa").Value & "],"
            vSQL = vSQL & "$[" & P_EmpCargo & "],"
            vSQL = vSQL & "$[" & vRs.Fields("fihCodCargo").Value & "],"
            vSQL = vSQL & "%1"
            vSQL = vSQL & ",#" & CStr(vRemPadraoFF)
            vSQL = vSQL & ",#" & CStr(vEnc)
            vSQL = vSQL & ",%" & mAdmissoes
            vSQL = vSQL & ",%" & mDesligamentos
            vSQL = vSQL & ",%" & mAfastamentos & ")"

        Else

            ' An existing key gains one in Quantidade and sums remuneration and encargos.
            ' Admissões, desligamentos and afastamentos are replaced, not summed, so the last
            ' row's values remain.
            vSQL = "UPDATE CES_QL_EXISTENTE"
            vSQL = vSQL & " SET Quantidade=Quantidade + %1"
            vSQL = vSQL & ",Remuneracao=Remuneracao + #" & CStr(vRemPadraoFF)
            vSQL = vSQL & ",Encargos=Encargos + #" & CStr(vEnc)
            vSQL = vSQL & ",Admissoes=%" & mAdmissoes
            vSQL = vSQL & ",Desligamentos=%" & mDesligamentos
            vSQL = vSQL & ",Afastamentos=%" & mAfastamentos

            vSQL = vSQL & " WHERE Competencia = %" & mCompetencia
            vSQL = vSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
            vSQL = vSQL & " AND NroFilial = %" & vRs.Fields("fihNroFilial").Value
            vSQL = vSQL & " AND CodEmpresaLotacao =$[" & P_EmpLotac & "]"
            vSQL = vSQL & " AND CodLotacao =$[" & vRs.Fields("fihCodLotacao").Value & "]"
            vSQL = vSQL & " AND TipoPessoa =$[" & vRs.Fields("fihTipoPessoa").Value & "]"
            vSQL = vSQL & " AND CodEmpresaCargo =$[" & P_EmpCargo & "]"
            vSQL = vSQL & " AND CodCargo =$[" & vRs.Fields("fihCodCargo").Value & "]"

        End If
        vRsConta.Close()

        If oSQL.CR_Traduz(vSQL, False) Then
            mCnx.Execute(oSQL.CR_SQLGerado)
        Else
            Call oErr.CR_ExibeErros(1019, oSQL.CR_MsgErro & vbCrLf & oSQL.CR_SQLGerado, vbCritical, "Método: QLE_GeraQuadroReal", 0)
            mRetorno = 2
            GoTo TerminoFunc
        End If

        ' GravaQuadro is only entered after a push, so an empty stack means it was reached some
        ' other way. Error 3 sends control to TrataErro.
        If vPilhaGotos.Count = 0 Then Err.Raise(3)
        Select Case vPilhaGotos.Pop()
            Case 1
                GoTo ProximaPessoa
        End Select
    End Sub

End Class
