' Keeps quadro-lotação data of one company in the database through an ADO Connection. Every SQL
' statement is written with type markers: $[...] around text and % or # before numbers.
' CR77Lib.oSQL.CR_Traduz turns it into the final SQL, which runs on mCnx. The QLC_ methods read,
' upsert and delete the per-exercise row in CES_QL_CONTROLE; they share the same guards (open
' connection, mTipoBanco not -1, non-empty CodEmpresa) and report through mRetorno rather than
' raising. fQLPCopiaQuadroAnterior rebuilds a range of planned competences in CES_QL_PLANEJADO
' from an earlier competence, and fQLEBuscaComposicaoEncargos adds up charge percentages and
' values from company, lotação and branch tables. QLC_SetSituacao and QLC_MontaSet both overwrite
' mDset, so whichever ran last decides what it holds.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary

Partial Friend Class o76QuadroLotacao
	Implements System.IDisposable

	Private mChaveExiste As Boolean
	Private mBuscaChave As Boolean
	'''' BUGSOLVED - H.28
	'''' DEPENDENCIAS DE CES_QUADRO_LOTACAO =TPROTAC.BAS, frmAVCtrl2.frm, cr0744LancamentosMovimentos.cls
	Private mCompetInicial As Object
	Private mCompetFinal As Object
	Private mCompetAntInicial As Object
	Private mCompetAntFinal As Object
	Private mCompetAnt As Object
	Private mCnx As Connection
	''' <summary>
	''' Recordset shared by QLC_SetSituacao and QLC_MontaSet; each call replaces it, so after
	''' QLC_SetSituacao it holds the SELECT of the control row taken before the write, not the
	''' written data.
	''' </summary>
	Private mDset As Recordset
	''' <summary>
	''' Status of the last call: 0 done, 1 when QLC_MontaSet found no row, 2 on a validation,
	''' translation or runtime error. The QLC_ methods are Subs, so callers must read this to know
	''' the outcome.
	''' </summary>
	Private mRetorno As Short 'GENERICO
	''' <summary>
	''' When True, QLC_MontaSet ignores its exercise argument and loads every exercise of the
	''' company, newest first.
	''' </summary>
	Private mTotalSet As Boolean 'GENERICO
	Private mOrdemSet As Short 'GENERICO
	''' <summary>
	''' A value of -1 makes each QLC_ method stop with error 1020 before any query runs.
	''' </summary>
	Private mTipoBanco As Short 'GENERICO
	Private mConsolidado As Boolean
	'PROPRIEDADES
	'VARIAVEIS ARMAZENADORAS DE PROPRIEDADES
	Private mCodEmpresa As String
	Private mNroFilial As Short
	Private mCodEmpresaLotacao As String
	Private mCodLotacao As String
	Private mTipoPessoa As String
	Private mCodEmpresaCargo As String
	Private mCodCargo As String
	Private mCompetencia As Integer
	Private mQuantidade As Short
	Private mRemuneracao As Double
	Private mEncargos As Double
	'QUADRO PLANEJADO
	Private mQLPQuantidade As Short
	Private mQLPRemuneracao As Double
	Private mQLPEncargos As Double
	Private mQLPResponsavel As String
	''' <summary>
	''' Bounds of the competence range that fQLPCopiaQuadroAnterior deletes from CES_QL_PLANEJADO
	''' before copying; they are concatenated into the SQL as they stand.
	''' </summary>
	Private mQLPCompInicio As String
	Private mQLPCompFim As String
	''' <summary>
	''' First month and year written by fQLPCopiaQuadroAnterior; from there the month rolls from 12
	''' to 1 and the year goes up by one.
	''' </summary>
	Private mQLPMesInicio As Short
	Private mQLPAnoInicio As Short
	Private mNomeFilial As String
	Private mNomeLotacao As String
	Private mNomeCargo As String
	Private mNomeTipoPessoa As String
	''' <summary>
	''' In fQLPCopiaQuadroAnterior, 0 writes the copied rows with zero remuneration and charges; any
	''' other value copies both from the source row. Quantity is copied either way.
	''' </summary>
	Private mInformado As Short
	Private mPercEncargos As Double
	Private mValorMedio As Short
	Private mQHAjuste As Double
	'CAMPOS RETIRADOS '''''''''''''
	Private mMesesAvante As Short
	Private mRemunBaseSalario As Boolean
	Private mEncBasePadrao As Boolean
	Private mCodGrupoRem As Short
	Private mCodSubGrupoRem As Short
	Private mCodGrupoEnc As Short
	Private mCodSubGrupoEnc As Short
	Private mEncAgregados As Double
	Private mEncAgregTipo As Short
	Private mCodFolha As String
	Private mDataInicioVigencia As String
	Private mDataFimVigencia As String
	Private mAdmissoes As Short
	Private mDesligamentos As Short
	Private mAfastamentos As Short
	Private mExercicio As Short 'CES_QL_CONTROLE
	Private mSituacao As Short 'CES_QL_CONTROLE
	'
	Public Event Progresso As ProgressoEventHandler
	'
	Dim mCodCustom As String
	''' <summary>
	''' Company key used by the lotação charges query in fQLEBuscaComposicaoEncargos instead of that
	''' function's pCodEmpresa argument, so whatever it holds at call time is what gets matched.
	''' </summary>
	Private mEmpLotac As String

	Public ReadOnly Property QLC_Exercicio() As Short
		Get
			QLC_Exercicio = mExercicio
		End Get
	End Property

	Public ReadOnly Property QLC_Situacao() As Short
		Get
			QLC_Situacao = mSituacao
		End Get
	End Property

	''' <summary>
	''' Every query in this class filters on this value; the QLC_ methods stop with error 557 when
	''' it is empty.
	''' </summary>
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = ((mCodEmpresa))
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = (((Value)))
		End Set
	End Property

	''' <summary>
	''' Upsert of the control row: a SELECT on company and exercise chooses between INSERT and
	''' UPDATE, so writes through here keep one row per company and exercise.
	''' </summary>
	Public Sub QLC_SetSituacao(ByVal pExercicio As Short, ByVal pSituacao As Short)
		On Error GoTo QLC_SetSituacao_err
		Dim mSql As String = ""
		Dim mRet As Short
		If mCnx Is Nothing Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLC_SetSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: QLC_SetSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mCodEmpresa = "" Then
			mRet = CR77Lib.oErr.CR_ExibeErros(557, "", 16, "Método: QLC_SetSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		mSql = "SELECT * FROM CES_QL_CONTROLE "
		mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa
		mSql = mSql & "] AND Exercicio=%" & pExercicio
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLC_SetSituacao", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' The INSERT gives values by position with no column list: CodEmpresa, Exercicio,
		' Situacao, in the table's column order.
		If mDset.EOF Then
			mSql = "INSERT INTO CES_QL_CONTROLE VALUES("
			mSql = mSql & "$[" & mCodEmpresa
			mSql = mSql & "],%" & pExercicio & ",%" & pSituacao & ")"
		Else
			mSql = "UPDATE CES_QL_CONTROLE SET Situacao=%" & pSituacao
			mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa
			mSql = mSql & "] AND Exercicio=%" & pExercicio
		End If
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLC_SetSituacao", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' Only reached when both statements ran; each earlier exit leaves 2.
		mRetorno = 0
QLC_SetSituacao_sai:
		Exit Sub
QLC_SetSituacao_err:
		mRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLC_SetSituacao", 0)
		mRetorno = 2
		Resume QLC_SetSituacao_sai
	End Sub

	Public Sub QLC_ExcluiSituacao(ByVal pExercicio As Short)
		On Error GoTo QLC_ExcluiSituacao_err
		Dim mSql As String = ""
		Dim mRet As Short
		If mCnx Is Nothing Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLC_ExcluiSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: QLC_ExcluiSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mCodEmpresa = "" Then
			mRet = CR77Lib.oErr.CR_ExibeErros(557, "", 16, "Método: QLC_ExcluiSituacao", 1)
			mRetorno = 2
			Exit Sub
		End If
		' Deleting an exercise that has no control row is not treated as an error and still ends
		' with mRetorno 0.
		mSql = "DELETE FROM CES_QL_CONTROLE "
		mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa
		mSql = mSql & "] AND Exercicio=%" & pExercicio
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLC_ExcluiSituacao", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		mRetorno = 0
QLC_ExcluiSituacao_sai:
		Exit Sub
QLC_ExcluiSituacao_err:
		mRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLC_ExcluiSituacao", 0)
		mRetorno = 2
		Resume QLC_ExcluiSituacao_sai
	End Sub

	Public Sub QLC_MontaSet(Optional ByVal pExercicio As Short = 0)
		On Error GoTo QLC_MontaSet_err
		Dim mSql As String = ""
		Dim mRet As Short
		If mCnx Is Nothing Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLC_MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			mRet = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: QLC_MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mCodEmpresa = "" Then
			mRet = CR77Lib.oErr.CR_ExibeErros(557, "", 16, "Método: QLC_MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		mSql = "SELECT * FROM CES_QL_CONTROLE "
		mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa & "]"
		' pExercicio defaults to 0 and is used only when mTotalSet is False; otherwise the ORDER
		' BY puts the latest exercise in the first row.
		If Not mTotalSet Then
			mSql = mSql & " AND Exercicio=%" & pExercicio
		Else
			mSql = mSql & " ORDER BY Exercicio DESC"
		End If
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLC_MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		' An empty result gives mRetorno 1, distinct from the error value 2, and sQLCMoveDados is
		' not called.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		sQLCMoveDados()
QLC_MontaSet_sai:
		Exit Sub
QLC_MontaSet_err:
		mRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLC_MontaSet", 0)
		mRetorno = 2
		Resume QLC_MontaSet_sai
	End Sub

	Private Function fQLPCopiaQuadroAnterior(ByVal pCompet As Integer) As Boolean
		' Returns True only when the source competence had rows and every insert ran; each failure
		' jumps to the exit label with the result still False.
		On Error GoTo fQLPCopiaQuadroAnterior_err
		'Esta rotina opera sobre QuadroLotavao Planejado, por isto
		'passa os dados da CES_QUADRO_LOTACAO como uma competência nova
		'iniciando no mês informado como competência de inicio e termino
		'mMesAvante meses seguintes.
		'CALCULO:
		'CompMonitorada = passadoAte + 1
		'Quando ==> retira(zera valores das competências entre passadoDe e Até
		Dim mSql As String
		' These locals share names with class fields and hide them, so the fields keep their
		' values during the copy.
		Dim mCompetInicial As String
		Dim mDsetPlanejado As Recordset
		Dim mMes, mAno As Short
		Dim mJ As Short
		Dim mRemuneracao, mEncargos As Double
		Dim mMesInicio As Short
		Dim mAnoInicio As Short
		Dim mRet As Short
		'ZERA AS COMPETENCIA OBJETO DESTA TRANSFERENCIA DE DADOS
		mSql = "DELETE FROM CES_QL_PLANEJADO"
		mCompetInicial = CStr(pCompet)
		fQLPCopiaQuadroAnterior = False
		'
		mMes = CShort(Microsoft.VisualBasic.Right(mCompetInicial, 2))
		mAno = CShort(Microsoft.VisualBasic.Left(mCompetInicial, 4))
		'
		mSql = mSql & " WHERE Competencia BETWEEN %" & mQLPCompInicio & " AND %" & mQLPCompFim
		mSql = mSql & " AND CodEmpresa=$[" & Me.mCodEmpresa & "]"
		'
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLPCopiaQuadroAnterior", 0)
				GoTo fQLPCopiaQuadroAnterior_sai
			End If
		End With
		'
		'BUSCA A COMPETENCIA DO QUADRO ANTERIOR PARA TRANSFERIR AS QUANTIDADES
		mSql = "SELECT * FROM CES_QL_PLANEJADO"
		' Rebuilds the competence as year plus two-digit month, e.g. 2024 and 3 give 202403.
		mSql = mSql & " WHERE Competencia=%" & CStr(mAno) & VB6Methods.Format6(mMes, "0#", 0, 0)
		mSql = mSql & " AND CodEmpresa=$[" & Me.mCodEmpresa & "]"
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDsetPlanejado = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLPCopiaQuadroAnterior", 0)
				mRetorno = 2
				GoTo fQLPCopiaQuadroAnterior_sai
			End If
		End With
		'Emite aviso  de "Não existe competencia Anterior; verificar"
		If mDsetPlanejado.EOF Then
			mRet = CR77Lib.oErr.CR_ExibeErros(282, "", 16, "Método: fQLPCopiaQuadroAnterior", 1)
			GoTo fQLPCopiaQuadroAnterior_sai
		End If
		' Each source row restarts at the configured start month and is written once per month for
		' mMesesAvante months; e.g. start 11/2024 with 3 months writes 202411, 202412 and 202501.
		While Not mDsetPlanejado.EOF
			mMesInicio = Me.mQLPMesInicio
			mAnoInicio = Me.mQLPAnoInicio
			For mJ = 1 To Me.mMesesAvante
				' Values are positional in the table's column order: competence, CodEmpresa,
				' NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresacargo, CodCargo,
				' Quantidade, then remuneration and charges.
				mSql = "INSERT INTO CES_QL_PLANEJADO VALUES ("
				mSql = mSql & "%" & CStr(mAnoInicio) & VB6Methods.Format6(mMesInicio, "0#", 0, 0) & ","
				mSql = mSql & "$[" & Me.mCodEmpresa & "],"
				mSql = mSql & "%" & mDsetPlanejado.Fields("NroFilial").Value & ","
				mSql = mSql & "$[" & mDsetPlanejado.Fields("CodEmpresaLotacao").Value & "],"
				mSql = mSql & "$[" & mDsetPlanejado.Fields("CodLotacao").Value & "],"
				mSql = mSql & "$[" & mDsetPlanejado.Fields("TipoPessoa").Value & "],"
				mSql = mSql & "$[" & mDsetPlanejado.Fields("CodEmpresacargo").Value & "],"
				mSql = mSql & "$[" & mDsetPlanejado.Fields("CodCargo").Value & "],"
				mSql = mSql & "%" & mDsetPlanejado.Fields("Quantidade").Value
				'Se flag for SIM
				If mInformado = 0 Then
					'DeixaZerado
					mRemuneracao = 0
					mEncargos = 0
				Else
					'Transfere os valores
					mRemuneracao = mDsetPlanejado.Fields("Remuneracao").Value
					mEncargos = mDsetPlanejado.Fields("Encargos").Value
				End If
				mSql = mSql & ",#" & mRemuneracao
				mSql = mSql & ",#" & mEncargos & ")"
				'EXECUTA O INCLUSÃO OU ALTERAÇÃO
				With CR77Lib.oSQL
					If .CR_Traduz(mSql, False) Then
						mCnx.Execute(.CR_SQLGerado)
					Else
						'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
						mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLPCopiaQuadroAnterior", 0)
						GoTo fQLPCopiaQuadroAnterior_sai
					End If
				End With
				'Incrementa a data de mes/ano
				mMesInicio = mMesInicio + 1
				If mMesInicio > 12 Then
					mMesInicio = 1
					mAnoInicio = mAnoInicio + 1
				End If
				VB6Methods.DoEvents6()
			Next
			mDsetPlanejado.MoveNext()
			VB6Methods.DoEvents6()
		End While
		fQLPCopiaQuadroAnterior = True
fQLPCopiaQuadroAnterior_sai:
		'Libera dataSet
		D_FechaRecordset(mDsetPlanejado)
		mDsetPlanejado = Nothing
		Exit Function
fQLPCopiaQuadroAnterior_err:
		mRet = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: fQLPCopiaQuadroAnterior", 0)
		Resume fQLPCopiaQuadroAnterior_sai
	End Function
	'
	Public Property NroFilial() As Short
		Get
			NroFilial = (mNroFilial)
		End Get
		Set(ByVal Value As Short)
			mNroFilial = (Value)
		End Set
	End Property

	Public Property CodEmpresaLotacao() As String
		Get
			CodEmpresaLotacao = CStr((mCodEmpresaLotacao))
		End Get
		Set(ByVal Value As String)
			mCodEmpresaLotacao = CStr((Value))
		End Set
	End Property

	Public Property CodLotacao() As String
		Get
			CodLotacao = CStr((mCodLotacao))
		End Get
		Set(ByVal Value As String)
			mCodLotacao = CStr((Value))
		End Set
	End Property
	'------------------------------------------
	' LOCAL: QUADRO LOTAÇÂO C,H,P (QLS)
	'                       * ENCARGOS(QLT)
	' DESCRIÇÃO:BUSCA VALORES e PERCENTUAIS de:
	'           CODIGO DE ENCARGOS, NO SEGUINTE AGRUPAMENTO:
	'           - Todos os Encargos do Cadastro da Lotacao
	'           - Todos os Encargos do Cadastro da Empresa
	'           - Todos os Encargos Agregados do Cadastro da Filial
	'=========================================================
	' ESTA ROTINA NÂO DEVE SER ACIONADA NO MODO ON_LINE
	'=========================================================
	'REQUISITOS: QUE OS VALORES E PERCENTUAIS ESTEJAM CORRETAMENTE INFORMADOS.
	'------------------------------------------
	Private Function fQLEBuscaComposicaoEncargos(ByVal pCodEmpresa As String, ByVal pTpPessoa As String, ByVal pCodLotacao As String, ByVal PNroFilial As Short, ByRef pEncargoValor As Double) As Double
		' Returns the sum of PercEncargo over company, lotação and branch charges and passes the
		' sum of VlrEncargo1 back through pEncargoValor; e.g. 20 + 5.5 + 2 percent returns 27.5.
		On Error GoTo fQLEBuscaComposicaoEncargos_err
		Dim mSql As String
		Dim mDsetAux As Recordset
		Dim mPercEncargoEmp As Double
		Dim mPercEncargoLot As Double
		Dim mPercEncargoFil As Double
		Dim mValEncargoEmp As Double
		Dim mValEncargoLot As Double
		Dim mValEncargoFil As Double
		Dim mRet As Short
		'------------------------------------------
		'GRUPOS DE ENCARGOS
		'PERCENTUAIS DA EMPRESA, DE LOTAÇÂO E DE CADA FILIAL
		mSql = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
		pCarregaArrayEncargos(pCodEmpresa, pTpPessoa, pCodLotacao, PNroFilial)
		' Both outputs start at 0, so a translation failure ends with 0 and 0 and mRetorno 2; the
		' error handler also resets them to 0.
		fQLEBuscaComposicaoEncargos = 0
		pEncargoValor = 0
		' Ev.9.01'H.63
		mSql = mSql & " FROM CES_QL_ENCARGOS"
		mSql = mSql & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
		' Company charges are filtered by person type; the branch query below is not.
		mSql = mSql & " AND TipoPessoa =$[" & pTpPessoa & "]"
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLEBuscaComposicaoEncargos", 0)
				mRetorno = 2
				GoTo fQLEBuscaComposicaoEncargos_sai
			End If
		End With
		If Not mDsetAux.EOF Then
			' Prefixing "0" turns a Null SUM from no matching rows into "0", and a value such as
			' 12.5 into "012.5", which converts back to 12.5 under Option Strict Off.
			mPercEncargoEmp = 0 & mDsetAux.Fields("PENC").Value
			mValEncargoEmp = 0 & mDsetAux.Fields("VENC").Value
		End If
		' Each intermediate recordset is closed before the variable is reused; the last one is
		' closed at the exit label.
		mDsetAux.Close()
		' Ev.9.01'H.63
		mSql = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
		mSql = mSql & " FROM CES_QL_LOTAC_ENCARGO"
		' Unlike the other two queries, this one keys on mEmpLotac and the lotação rather than on
		' pCodEmpresa.
		mSql = mSql & " WHERE CodEmpresa =$[" & mEmpLotac & "]"
		mSql = mSql & " AND CodLotacao =$[" & pCodLotacao & "]"
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLEBuscaComposicaoEncargos", 0)
				mRetorno = 2
				GoTo fQLEBuscaComposicaoEncargos_sai
			End If
		End With
		If Not mDsetAux.EOF Then
			mPercEncargoLot = 0 & mDsetAux.Fields("PENC").Value
			mValEncargoLot = 0 & mDsetAux.Fields("VENC").Value
		End If
		mDsetAux.Close()
		'=================================================================================================
		mSql = "SELECT  SUM(PercEncargo) AS PENC, SUM(VlrEncargo1) AS VENC"
		' Ev.9.01'H.63
		mSql = mSql & " FROM CES_QL_FILIAL_ENCARGO"
		mSql = mSql & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
		' Branch charges are keyed by company and branch number only.
		mSql = mSql & " AND NroFilial =%" & PNroFilial
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mDsetAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				'CR_ExibeErros ( Nro, pDescr, pNivel, pProc, pExibe )
				mRet = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fQLEBuscaComposicaoEncargos", 0)
				mRetorno = 2
				GoTo fQLEBuscaComposicaoEncargos_sai
			End If
		End With
		If Not mDsetAux.EOF Then
			mPercEncargoFil = 0 & mDsetAux.Fields("PENC").Value
			mValEncargoFil = 0 & mDsetAux.Fields("VENC").Value
		End If
		'RETORNO DOS VALORES
		'ENCARGOS EM PERCENTUAL
		fQLEBuscaComposicaoEncargos = mPercEncargoEmp + mPercEncargoLot + mPercEncargoFil
		'ENCARGOS EM VALOR
		pEncargoValor = mValEncargoEmp + mValEncargoLot + mValEncargoFil
fQLEBuscaComposicaoEncargos_sai:
		D_FechaRecordset(mDsetAux)
		mDsetAux = Nothing
		Exit Function
fQLEBuscaComposicaoEncargos_err:
		fQLEBuscaComposicaoEncargos = 0
		pEncargoValor = 0
		Resume fQLEBuscaComposicaoEncargos_sai
	End Function
End Class
