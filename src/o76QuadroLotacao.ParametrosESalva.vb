' Stores and reads one company's staffing-plan parameters, saves planned headcount rows, works out
' a reference salary for a job code, and fills list boxes with the periods already planned or
' recorded. Every query is built as text in which values carry prefixes such as $[ ], %, # and @,
' and CR77Lib.oSQL.CR_Traduz turns that text into the SQL that is run, CR_SQLGerado. Each query
' runs on mCnx. Failures are shown through CR_ExibeErros, and most methods set mRetorno to 2 on
' failure and 0 on success. QLP_Salva depends on state left by QLP_BuscaChave (mBuscaChave,
' mChaveExiste), so the key members must be set and searched before saving. QLP_BuscaValorCargo
' reads mValorMedio and mQHAjuste, which PAR_BuscaParametros loads, together with mCompetencia.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Friend Class o76QuadroLotacao
	Implements System.IDisposable
	'->VARIAVEIS LOCAIS DA CLASSE

	'--- cria objetos locais ---
	
	'--- ponteiro para o banco de dados ativo
	'--- controle de retorno diversos das funções
	'--- tipo de acesso à base
	
	'--- variaveis da tabela ---

	'--- outras variaveis da classe ---

#Region "Funções e Procedimentos do Plano de Lotação"
	
	''' <summary>
	''' Writes the four parameter members for mCodEmpresa. It first reads the existing row, then
	''' inserts when none is found and updates otherwise, so each company keeps a single parameter
	''' row.
	''' </summary>
	Public Sub PAR_SalvaParametros()
		'--- salva os dados de parametros do processo
		
		On Error GoTo ErrorHandler		
		
		Dim rs As ADODB.Recordset
		Dim mSql As String
		
		'--- carrega o SQL com o codigo de empresa
		mSql = "SELECT * FROM CES_QL_PARAMETRO"
		mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa & "]"		
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				' Only EOF is checked on this recordset, so the query serves purely as an
				' existence test before choosing between INSERT and UPDATE.
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: PAR_SalvaParametros", 0)
				mRetorno = 2
				GoTo Finaliza
			End If
		End With
		
		If rs.EOF Then
            ' The INSERT names no columns, so these five values must follow the table's column
            ' order: company code, OrigemOrcamento, PercEncargos, CalculoValor and
            ' CargaHorariaAjuste, the same fields the UPDATE sets by name.
            mSql = "INSERT INTO CES_QL_PARAMETRO VALUES("
            mSql = mSql & "$[" & mCodEmpresa
            mSql = mSql & "],%" & CStr(mInformado)
            mSql = mSql & ",#" & CStr(mPercEncargos)
            mSql = mSql & ",%" & CStr(mValorMedio)
            mSql = mSql & ",#" & CStr(mQHAjuste) & ")"
        Else
            mSql = "UPDATE CES_QL_PARAMETRO "
            mSql = mSql & " SET OrigemOrcamento= %" & CStr(mInformado)
            mSql = mSql & ",PercEncargos= #" & CStr(mPercEncargos)
            mSql = mSql & ",CalculoValor = %" & CStr(mValorMedio)
            mSql = mSql & ",CargaHorariaAjuste=#" & CStr(mQHAjuste)
            mSql = mSql & " WHERE CodEmpresa = $[" & mCodEmpresa & "]"
        End If
		
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: PAR_SalvaParametros", 0)
				mRetorno = 2
				GoTo Finaliza
			End If
		End With
		
		' Reached only after both the lookup and the write have run; every failure path leaves
		' mRetorno at 2 instead.
		mRetorno = 0
		
Finaliza:
		' The error handler resumes here too, so the recordset reference is released on every exit
		' path.
		rs = Nothing
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: PAR_SalvaParametros", 0)
		mRetorno = 2
		Resume Finaliza
		
	End Sub
	''' <summary>
	''' Copies the company's parameter row into mInformado, mPercEncargos, mValorMedio and
	''' mQHAjuste. When no row exists the members keep their earlier values and mRetorno is still
	''' set to 0.
	''' </summary>
	Public Sub PAR_BuscaParametros()
		'--- carrega dados de parametros
		
		On Error GoTo ErrorHandler		
		
		Dim rs As ADODB.Recordset		
		Dim mSql As String
		
		'--- carrega o SQL com o codigo de empresa
		mSql = "SELECT * FROM CES_QL_PARAMETRO"
		mSql = mSql & " WHERE CodEmpresa=$[" & mCodEmpresa & "]"		
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: PAR_BuscaParametros", 0)
				mRetorno = 2
				GoTo Finaliza
			End If
		End With
		
		If Not (rs.EOF) Then
			' Prefixing "0" makes a Null field become "0" and turns a value of 2 into "02", so
			' CShort yields 0 or 2. The same trick is used for CalculoValor below.
			mInformado = CShort(0 & rs.Fields("OrigemOrcamento").Value)
			mPercEncargos = CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("PercEncargos").Value))
			mValorMedio = CShort(0 & rs.Fields("CalculoValor").Value)
			mQHAjuste = CDbl(CR77Lib.oLib.CR_fFormataValor(rs.Fields("CargaHorariaAjuste").Value))
		End If		
		
		mRetorno = 0
		
Finaliza:
		rs = Nothing
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: PAR_BuscaParametros", 0)
		mRetorno = 2
		Resume Finaliza
		
	End Sub
	
	''' <summary>
	''' Returns a salary figure for pCodcargo by one of two routes. When mValorMedio is not 1, it
	''' first tries the admission-level value from the active salary table. If that route is skipped
	''' or finds no row, it averages the pay of the job's employees who were active in the month
	''' given by mCompetencia. Any error returns 0.
	''' </summary>
	Public Function QLP_BuscaValorCargo(ByVal pCodcargo As String) As Double
		'--- verifica no cadastro de tabelas qual o valor de admissão de um cargo
		
		On Error GoTo ErrorHandler
		
		Dim mSql As String
		Dim rsL As ADODB.Recordset
		Dim lQtdFunc As Integer
		Dim lTotal As Double
		Dim mMes As String
		Dim mAno As String
		
		mSql = ""
		mMes = ""
		mAno = ""
		
		QLP_BuscaValorCargo = 0
		
		' A zero hour factor is replaced by 220 in the member itself, so the value persists for
		' later calls and would be written by PAR_SalvaParametros.
		If mQHAjuste = 0 Then
			mQHAjuste = 220
		End If
		
		If mValorMedio <> 1 Then
			mSql = "SELECT TN.ValorNivel,TH.BaseValor"
			mSql = mSql & " FROM CES_CLASSE_CARGO CC, CES_TABSAL_HEADER TH,"
			mSql = mSql & " CES_TABSAL_VIGENCIA TV, CES_TABSAL_NIVEL TN"
			mSql = mSql & " WHERE CC.CodEmpresa=TH.CodEmpresa"
			mSql = mSql & " AND CC.CodEmpresa=TV.CodEmpresa"
			mSql = mSql & " AND CC.CodEmpresa=TN.CodEmpresa"
			mSql = mSql & " AND CC.CodGrupo=TH.CodGrupo"
			mSql = mSql & " AND CC.CodGrupo=TV.CodGrupo"
			mSql = mSql & " AND CC.CodGrupo=TN.CodGrupo"
			mSql = mSql & " AND TH.CodTabela=TV.CodTabela"
			mSql = mSql & " AND TV.CodTabela=TN.CodTabela"
			mSql = mSql & " AND CC.CodClasse=TN.CodClasse"
			mSql = mSql & " AND TV.DataVigencia=TN.DataVigencia"
			' Restricts the join to the active validity record and to the admission level. Only
			' the first matching row is read below.
			mSql = mSql & " AND TV.Ativa=%1 AND TN.Admissional=%1"
			mSql = mSql & " AND CC.CodCargo=$[" & pCodcargo & "]"
			
			With CR77Lib.oSQL
				If .CR_Traduz(mSql, False) Then
					rsL = mCnx.Execute(.CR_SQLGerado, , 0)
				Else
					Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QL_BuscaValorCargo", 0)
					GoTo Finaliza
				End If
			End With
			
			If Not (rsL.EOF) Then
				' When BaseValor is 1 the level value is multiplied by the hour factor, for
				' example 10.5 × 220 = 2310. Any other BaseValor returns ValorNivel unchanged.
				If rsL.Fields("BaseValor").Value = 1 Then
					QLP_BuscaValorCargo = rsL.Fields("ValorNivel").Value * mQHAjuste
				Else
					QLP_BuscaValorCargo = rsL.Fields("ValorNivel").Value
				End If
				GoTo Finaliza
			End If
		End If
		
		'--- media de tempo de empresa
		
		'--- carrega a competencia em string e as datas limites de busca (inicial e final)
		mMes = Right(CStr(mCompetencia), 2)
		' mCompetencia is read as text whose first four characters are the year and last two the
		' month.
		mAno = Left(CStr(mCompetencia), 4)
		
		' mCompetInicial and mCompetFinal are class members, so the first and last day of the
		' month built here remain set after the call. CR_fUltimoDiaMes supplies the last day.
		mCompetInicial = VBLibrary.VB6Methods.Format6("01" & "/" & mMes & "/" & mAno, "dd/mm/yyyy", 0, 0)
		mCompetFinal = VBLibrary.VB6Methods.Format6(CStr(CR77Lib.oLib.CR_fUltimoDiaMes(CShort(Val(mMes)), CShort(Val(mAno)))) & "/" & mMes & "/" & mAno, "dd/mm/yyyy", 0, 0)
		
		'--- primeiro busca o número de funcionários ativos no cargo
		lQtdFunc = 0
		lTotal = 0
		
		' Counts employees whose contract started by the month's last day and who had no
		' termination, or were terminated on or after its first day, meaning they were employed at
		' some point in the month. This count covers every salary type.
		mSql = "SELECT COUNT(pffCodCargo) AS F"
		mSql = mSql & " FROM MATRICULA_EXTERNA, PESSOA_FIS_FUNC, PESSOA_FUNC"
		mSql = mSql & " WHERE mteCodPessoa=pffCodPessoa"
		mSql = mSql & " AND pffCodPessoa=pfuCodPessoa"
		mSql = mSql & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
		mSql = mSql & " AND pffCodCargo=$[" & pCodcargo & "]"
		mSql = mSql & " AND pfuDtInicioContrato <= @" & mCompetFinal
		mSql = mSql & " AND (pffDtRescisao is Null OR pffDtRescisao >=@" & mCompetInicial & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rsL = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QL_BuscaValorCargo", 0)
				GoTo Finaliza
			End If
		End With
		
		If Not (rsL.EOF) Then
			lQtdFunc = CInt(0 & rsL.Fields("F").Value)
		End If
		
		'--- mensalistas
		mSql = "SELECT SUM(pffValorSalario) AS M"
		mSql = mSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC"
		mSql = mSql & " WHERE mteCodPessoa=pffCodPessoa"
		mSql = mSql & " AND pffCodPessoa=pfuCodPessoa"
		mSql = mSql & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
		mSql = mSql & " AND pffCodCargo=$[" & pCodcargo & "]"
		' Salary type 1 rows are summed separately because their total is multiplied by mQHAjuste.
		' The next query adds every other type unscaled.
		mSql = mSql & " AND pfuTipoSalario=$[1]"
		mSql = mSql & " AND pfuDtInicioContrato <= @" & mCompetFinal
		mSql = mSql & " AND (pffDtRescisao is Null OR pffDtRescisao >=@" & mCompetInicial & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rsL = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QL_BuscaValorCargo", 0)
				GoTo Finaliza
			End If
		End With
		
		If Not (rsL.EOF) Then
			' "0" & Null gives "0", so a SUM over no rows counts as zero. For example, a sum of
			' 1500 becomes "01500", and 1500 × 220 = 330000.
			lTotal = (0 & rsL.Fields("m").Value) * mQHAjuste
		End If
		
		'--- horistas ou diaristas
		mSql = "SELECT SUM(pffValorSalario) AS M"
		mSql = mSql & " FROM MATRICULA_EXTERNA,PESSOA_FIS_FUNC,PESSOA_FUNC"
		mSql = mSql & " WHERE mteCodPessoa=pffCodPessoa"
		mSql = mSql & " AND pffCodPessoa=pfuCodPessoa"
		mSql = mSql & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
		mSql = mSql & " AND pffCodCargo=$[" & pCodcargo & "]"
		mSql = mSql & " AND pfuTipoSalario<>$[1]"
		mSql = mSql & " AND pfuDtInicioContrato <= @" & mCompetFinal
		mSql = mSql & " AND (pffDtRescisao is Null OR pffDtRescisao >=@" & mCompetInicial & ")"
		
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rsL = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QL_BuscaValorCargo", 0)
				GoTo Finaliza
			End If
		End With
		
		If Not (rsL.EOF) Then
			' The second sum is added, and the total is divided by the head count and rounded to
			' two decimals through Format6 and CDbl. Example: 330000 + 800 = 330800 across 4
			' employees gives 82700.00. With a count of 0 the total is returned undivided.
			lTotal = lTotal + (0 & rsL.Fields("m").Value)
			If lQtdFunc > 0 Then
				lTotal = CDbl(VBLibrary.VB6Methods.Format6(lTotal / lQtdFunc, "#,##0.00", 0, 0))
			End If
		End If
		
		QLP_BuscaValorCargo = lTotal
		
Finaliza:
		rsL = Nothing
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QL_BuscaValorCargo", 0)
		QLP_BuscaValorCargo = 0
		Resume Finaliza
		
	End Function
	''' <summary>
	''' Looks for a CES_QL_PLANEJADO row matching the eight key members and stores the result in
	''' mChaveExiste. It sets mBuscaChave only when the search actually ran. The return value ends
	''' True whenever the query ran, found or not, so callers must read mChaveExiste to learn
	''' whether the row exists.
	''' </summary>
	Public Function QLP_BuscaChave() As Boolean
		
		On Error GoTo ErrorHandler		
		
		Dim mSql As String
		Dim rs As ADODB.Recordset
		
		mSql = ""
		mBuscaChave = False
		QLP_BuscaChave = False
		
		'--- confere a existencia do objeto de acesso ao banco
		If mCnx Is Nothing Then
			' Returns False with mBuscaChave still False, which makes a later QLP_Salva refuse to
			' save.
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_BuscaChave", 1)
			Exit Function
		End If
		
		'--- verifica se o tipo de acesso foi definido
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: QLP_BuscaChave", 1)
			Exit Function
		End If
		
		
		'--- carrega o SQL com a chave da tabela
		mSql = "SELECT * FROM CES_QL_PLANEJADO"
		mSql = mSql & " WHERE Competencia = %" & CStr(mCompetencia)
		mSql = mSql & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		mSql = mSql & " AND NroFilial = %" & CStr(mNroFilial)
		mSql = mSql & " AND CodEmpresaLotacao =$[" & mCodEmpresaLotacao & "]"
		mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
		mSql = mSql & " AND TipoPessoa =$[" & mTipoPessoa & "]"
		mSql = mSql & " AND CodEmpresaCargo =$[" & mCodEmpresaCargo & "]"
		mSql = mSql & " AND CodCargo =$[" & mCodCargo & "]"
		
		'--- executa o SQL
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLP_BuscaChave", 0)
				' A translation failure also leaves mBuscaChave False, blocking QLP_Salva.
				GoTo Finaliza
			End If
		End With
		
		'--- verifica se achou
		If rs.EOF Then
			mChaveExiste = False
			QLP_BuscaChave = False
		Else
			mChaveExiste = True
			QLP_BuscaChave = True
		End If
		
		mBuscaChave = True
		QLP_BuscaChave = True
		
Finaliza:
		rs = Nothing
		Exit Function
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_BuscaChave", 0)
		mBuscaChave = False
		QLP_BuscaChave = False
		Resume Finaliza
		
	End Function
	''' <summary>
	''' pModo 1 means insert and is allowed only when mChaveExiste is False. Any other pModo means
	''' update and is allowed only when the row exists. Each mismatch is reported (45 or 15) with
	''' mRetorno set to 2. The key members must not change between QLP_BuscaChave and this call,
	''' because both build their WHERE clause from them.
	''' </summary>
	Public Sub QLP_Salva(ByVal pModo As Short)
		
		On Error GoTo ErrorHandler		
		
		Dim mSql As String
		Dim lModo As Short
		
		mSql = ""
		
		'--- onde veio a chave?
		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: QLP_Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'--- trata o modo da execução 
		If mChaveExiste = False Then
			If pModo = 1 Then
				lModo = 1 '--- insert
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: QLP_Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: QLP_Salva", 1)
				mRetorno = 2
				Exit Sub
			Else
				lModo = 0 '--- update
			End If
		End If
		
' Resume target for the error handler, so a retried error rebuilds the whole statement from the
' current member values.
MontaSql:
		'--- carrega o SQL
		If lModo = 1 Then
			mSql = "INSERT INTO CES_QL_PLANEJADO("
			mSql = mSql & "Competencia,"
			mSql = mSql & "CodEmpresa,"
			mSql = mSql & "NroFilial,"
			mSql = mSql & "CodEmpresaLotacao,"
			mSql = mSql & "CodLotacao,"
			mSql = mSql & "TipoPessoa,"
			mSql = mSql & "CodEmpresaCargo,"
			mSql = mSql & "CodCargo,"
			mSql = mSql & "Quantidade,"
			mSql = mSql & "Remuneracao,"
			mSql = mSql & "Encargos)"
			mSql = mSql & " VALUES ("
			mSql = mSql & "%" & CStr(mCompetencia) & ","
			mSql = mSql & "$[" & mCodEmpresa & "],"
			mSql = mSql & "%" & CStr(mNroFilial) & ","
			mSql = mSql & "$[" & mCodEmpresaLotacao & "],"
			mSql = mSql & "$[" & mCodLotacao & "],"
			mSql = mSql & "$[" & mTipoPessoa & "],"
			mSql = mSql & "$[" & mCodEmpresaCargo & "],"
			mSql = mSql & "$[" & mCodCargo & "],"
			mSql = mSql & "%" & CStr(mQuantidade) & ","
			mSql = mSql & "#" & CStr(mRemuneracao) & ","
			mSql = mSql & "#" & CStr(mEncargos) & ")"
		Else
			mSql = "UPDATE CES_QL_PLANEJADO SET"
			mSql = mSql & " Quantidade = %" & CStr(mQuantidade)
			mSql = mSql & ",Remuneracao = #" & CStr(mRemuneracao)
			mSql = mSql & ",Encargos = #" & CStr(mEncargos)
			mSql = mSql & " WHERE Competencia = %" & CStr(mCompetencia)
			mSql = mSql & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			mSql = mSql & " AND NroFilial = %" & CStr(mNroFilial)
			mSql = mSql & " AND CodEmpresaLotacao =$[" & mCodEmpresaLotacao & "]"
			mSql = mSql & " AND CodLotacao =$[" & mCodLotacao & "]"
			mSql = mSql & " AND TipoPessoa =$[" & mTipoPessoa & "]"
			mSql = mSql & " AND CodEmpresaCargo =$[" & mCodEmpresaCargo & "]"
			mSql = mSql & " AND CodCargo =$[" & mCodCargo & "]"
		End If
		
		'--- executa o SQL
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLP_Salva", 0)
				mRetorno = 2
				' Leaves directly because this method holds no recordset to release.
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Finaliza:
		Exit Sub
		
ErrorHandler: 
		' If CR_ExibeErros returns 4, the statement is rebuilt and executed again, and this
		' repeats for as long as 4 keeps being returned. Any other result sets mRetorno to 2.
		If CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_Salva", 0)) = 4 Then
			Resume MontaSql
		End If
		mRetorno = 2
		Resume Finaliza
		
	End Sub
	''' <summary>
	''' Clears pLista and fills it with each planned period of mCodEmpresa, newest first, together
	''' with the summed Quantidade. Joining CES_CARGO keeps only rows whose job code exists under
	''' CodEmpresaCargo. A successful run leaves mRetorno untouched.
	''' </summary>
	Public Sub QLP_BuscaCompetencias(ByRef pLista As VBLibrary.VB6ListBox)
		'--- monta a lista de competências já planejadas para manutenção do quadro de lotação
		
		On Error GoTo ErrorHandler		
		
		Dim rs As ADODB.Recordset
		Dim mSql As String
		
		mSql = ""
		
		'--- limpa a lista
		pLista.Clear()
		
		'--- confere a existencia do objeto de acesso ao banco
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_BuscaCompetencias", 1)
			Exit Sub
		End If
		
		'--- carrega o SQL com a chave da tabela
		mSql = "SELECT P.Competencia, sum(P.Quantidade) As QE "
		mSql = mSql & " FROM CES_QL_PLANEJADO P, CES_CARGO C"
		mSql = mSql & " WHERE P.CodCargo=C.CodCargo"
		mSql = mSql & " AND P.CodEmpresa=$[" & mCodEmpresa & "]"
		mSql = mSql & " AND P.CodEmpresaCargo=C.CodEmpresa"
		mSql = mSql & " GROUP BY P.Competencia"
		mSql = mSql & " ORDER BY P.Competencia DESC"
		
		'--- executa o SQL
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLP_BuscaCompetencias", 0)
				mRetorno = 2
				GoTo Finaliza
			End If
		End With
		
		'--- carrega o recordset na lista
		While Not rs.EOF
			' The format puts the last two digits after a slash and the rest before it, so 123456
			' with a total of 12 is shown as "1234/56 - (12)".
			pLista.AddItem(VBLibrary.VB6Methods.Format6(rs.Fields("Competencia").Value, "####\/0#", 0, 0) & " - (" & rs.Fields("QE").Value & ")", -1)
			rs.MoveNext()
			' Yields to the message loop once per row, so other UI events can run while the list
			' is being filled.
			VBLibrary.VB6Methods.DoEvents6()
		End While
		
Finaliza:
		rs = Nothing
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_BuscaCompetencias", 0)
		Resume Finaliza
		
	End Sub
	''' <summary>
	''' Does the same as QLP_BuscaCompetencias but reads CES_QL_EXISTENTE. Its error messages name
	''' the method as BuscaCompetencias.
	''' </summary>
	Public Sub QLE_BuscaCompetencias(ByRef pLista As VBLibrary.VB6ListBox)
		'--- monta a lista de competências já planejadas para manutenção do quadro de lotação
		
		On Error GoTo ErrorHandler		
		
		Dim rs As ADODB.Recordset
		Dim mSql As String
		
		mSql = ""
		
		'--- limpa a lista
		pLista.Clear()
		
		'--- confere a existencia do objeto de acesso ao banco
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaCompetencias", 1)
			Exit Sub
		End If
		
		'--- carrega o SQL com a chave da tabela
		mSql = "SELECT P.Competencia, sum(P.Quantidade) As QE "
		mSql = mSql & " FROM CES_QL_EXISTENTE P,CES_CARGO C"
		mSql = mSql & " WHERE P.CodCargo=C.CodCargo"
		mSql = mSql & " AND P.CodEmpresa=$[" & mCodEmpresa & "]"
		mSql = mSql & " AND P.CodEmpresaCargo=C.CodEmpresa"
		mSql = mSql & " GROUP BY P.Competencia"
		mSql = mSql & " ORDER BY P.Competencia DESC"
		
		'--- executa o SQL
		With CR77Lib.oSQL
			If .CR_Traduz(mSql, False) Then
				rs = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaCompetencias", 0)
				mRetorno = 2
				GoTo Finaliza
			End If
		End With
		
		'--- carrega o recordset na lista
		While Not rs.EOF
			' Uses the same period format as the planned list, for example "1234/56 - (12)".
			pLista.AddItem(VBLibrary.VB6Methods.Format6(rs.Fields("Competencia").Value, "####\/0#", 0, 0) & " - (" & rs.Fields("QE").Value & ")", -1)
			rs.MoveNext()
			VBLibrary.VB6Methods.DoEvents6()
		End While
		
Finaliza:
		rs = Nothing
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaCompetencias", 0)
		Resume Finaliza
		
	End Sub
#End Region
End Class
