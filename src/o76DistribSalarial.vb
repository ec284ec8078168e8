' Builds a salary distribution for one user and company in table CES_DISTRIB_SALARIAL and reads it
' back. BuscaValores selects the eligible payroll headers for a competence month, then calls
' sExclui to clear the earlier rows. It then stores one value per person through sSalva and raises
' Progresso as it goes. MontaSet reopens the stored rows, either in detail or grouped by value,
' and LeProximo steps through them; both copy the current row into Ordem, VALOR and Frequencia
' through sMoveDados. Every method reports its outcome only through Retorno: 0 means success, 1
' means no row or end of set, and 2 means error or cancel. Queries are written with $[, %, # and @
' markers that oSQL.CR_Traduz turns into the SQL that is executed.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary.VB6Methods
Friend Class o76DistribSalarial
	Implements IDisposable
	
	'variaveis para definir periodo de competencia
	Private mCompetInicial As Object
	Private mCompetFinal As Object
	
	'Propriedades Locais
	Private mCnx As Connection
	Private mDset As Recordset
	''' <summary>
	''' Status read through Retorno: 0 means ok, 1 means no data or end of the set, 2 means error or
	''' cancel.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' Starts at -1 in New, and MontaSet refuses to run until BDClasse changes it.
	''' </summary>
	Private mTipoBanco As Short
	Private mIdentUsuario As String
	Private mCodEmpresa As String
	''' <summary>
	''' BuscaValores resets it to 0, and sSalva adds 1 before each insert, so stored rows are
	''' numbered 1, 2, 3 and so on; detail reads overwrite it with the stored Ordem.
	''' </summary>
	Private mOrdem As Short
	Private mValor As Double
	''' <summary>
	''' Only filled when the set is read in grouped mode, where it holds how many stored rows share
	''' the current Valor.
	''' </summary>
	Private mFrequencia As Integer
	Private mNroFilial As Short
	Private mCodLotacao As String
	Private mCodCargo As String
	''' <summary>
	''' Multiplier applied in BuscaValores to salaries whose fihTipoSalario is "1".
	''' </summary>
	Private mQHAjuste As Double
	''' <summary>
	''' Remembers the mode of the last MontaSet so that LeProximo reads the same columns.
	''' </summary>
	Private mModo As Short
	Private mCodGrupoRem As Short
	Private mCodSubGrupoRem As Short
	Private mCodFolha As String
	''' <summary>
	''' Emitted after the @ marker as the exact vigency start filter in fSomaRubricasFF.
	''' </summary>
	Private mDataInicioVigencia As String
	
	'event de progressbar
	Public Event Progresso(ByVal pFlood As Short, ByRef Cancela As Boolean)
	
	Public WriteOnly Property IdentUsuario() As String
		Set(ByVal Value As String)
			mIdentUsuario = Value
		End Set
	End Property
	
	Public WriteOnly Property CodEmpresa() As String
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property
	
	Public WriteOnly Property NroFilial() As Short
		Set(ByVal Value As Short)
			mNroFilial = Value
		End Set
	End Property
	
	Public WriteOnly Property CodLotacao() As String
		Set(ByVal Value As String)
			mCodLotacao = Value
		End Set
	End Property
	
	Public WriteOnly Property CodCargo() As String
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	Public Property VALOR() As Double
		Get
			VALOR = mValor
		End Get
		Set(ByVal Value As Double)
			mValor = Value
		End Set
	End Property
	
	Public Property Ordem() As Short
		Get
			Ordem = mOrdem
		End Get
		Set(ByVal Value As Short)
			mOrdem = Value
		End Set
	End Property
	
	Public ReadOnly Property Frequencia() As Integer
		Get
			Frequencia = mFrequencia
		End Get
	End Property
	
	Public WriteOnly Property PARQHAjuste() As Double
		Set(ByVal Value As Double)
			mQHAjuste = Value
		End Set
	End Property
	
	Public WriteOnly Property PARCodGrupoRem() As Short
		Set(ByVal Value As Short)
			mCodGrupoRem = Value
		End Set
	End Property
	
	Public WriteOnly Property PARCodSubGrupoRem() As Short
		Set(ByVal Value As Short)
			mCodSubGrupoRem = Value
		End Set
	End Property
	
	Public WriteOnly Property PARCodFolha() As String
		Set(ByVal Value As String)
			mCodFolha = Value
		End Set
	End Property
	
	Public WriteOnly Property PARDataInicioVigencia() As String
		Set(ByVal Value As String)
			mDataInicioVigencia = Value
		End Set
	End Property
	
	Public Property BDConexao() As Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As Connection)
			' Assigning a connection also sets mTotalSet.
			mCnx = Value
			mTotalSet = True
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
	End Property
	
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
	End Property
	
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
	End Property
	
	''' <summary>
	''' Opens mDset over the caller's stored rows and loads the first one. It needs BDConexao and
	''' BDClasse to be set first, or it shows an error and returns 2.
	''' </summary>
	Public Sub MontaSet(ByVal pModo As Short)
		
		On Error GoTo MontaSet_Err
		
		Dim MSQL As String
		
		If mCnx Is Nothing Then
			Dim tmpLng As Short
			tmpLng = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = - 1 Then
			Dim tmpLng As Short
			tmpLng = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Closes any set left from an earlier call or from BuscaValores before it opens a new one.
		D_FechaRecordset(mDset)
		mDset = Nothing
		mDset = New Recordset
		mModo = pModo
		
		' Mode 0 returns each stored row with its Ordem; any other mode returns one row per
		' distinct Valor with its count. For example, stored values 1000, 1000 and 1500 give the
		' rows (2, 1000) and (1, 1500).
		If pModo = 0 Then  'Detalhamento
			
			MSQL = "SELECT Ordem, Valor "
			
			MSQL = MSQL & " FROM CES_DISTRIB_SALARIAL"
			MSQL = MSQL & " WHERE IdentUsuario =$[" & mIdentUsuario & "]"
			MSQL = MSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			MSQL = MSQL & " ORDER BY Valor"
		Else  'Frequencia
			
			MSQL = "SELECT COUNT(Valor) AS F,Valor "
			
			MSQL = MSQL & " FROM CES_DISTRIB_SALARIAL"
			MSQL = MSQL & " WHERE IdentUsuario =$[" & mIdentUsuario & "]"
			MSQL = MSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
			MSQL = MSQL & " GROUP BY Valor"
			MSQL = MSQL & " ORDER BY Valor"
		End If
		
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tmpLng As Short
				tmpLng = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' With no stored rows the result is 1, and Ordem, VALOR and Frequencia keep their previous
		' values.
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		sMoveDados(pModo)
		
		Exit Sub
		
MontaSet_Err: 
		Dim tmpLng2 As Short
		tmpLng2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	''' <summary>
	''' Inserts the current mValor under the next Ordem. It relies on BuscaValores having reset
	''' mOrdem and cleared the user's rows first.
	''' </summary>
	Private Sub sSalva()
		
		On Error GoTo Salva_Err
		
		Dim MSQL As String
		
		MSQL = "INSERT INTO CES_DISTRIB_SALARIAL("
		
		mOrdem = mOrdem + 1
		
		MSQL = MSQL & "IdentUsuario,"
		MSQL = MSQL & "CodEmpresa,"
		MSQL = MSQL & "Ordem,"
		MSQL = MSQL & "Valor)"
		MSQL = MSQL & " VALUES ("
		
		MSQL = MSQL & "$[" & mIdentUsuario & "],"
		MSQL = MSQL & "$[" & mCodEmpresa & "],"
		MSQL = MSQL & "%" & CStr(mOrdem) & ","
		MSQL = MSQL & "#" & CStr(mValor) & ")"
		
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Dim tmpLng As Short
				tmpLng = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
Salva_Exit: 
		Exit Sub
		
Salva_Err: 
		Dim tmpLng2 As Short
		tmpLng2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mRetorno = 2
		Resume Salva_Exit
		
	End Sub
	''' <summary>
	''' pCompet is read as YYYYMM: the last two digits are the month and the first four are the
	''' year. The competence bounds are then the first and last day of that month. The same filter
	''' text feeds a count query and then the row query, so the progress percentage matches the rows
	''' processed.
	''' </summary>
	Public Sub BuscaValores(ByVal pCompet As Integer, ByVal pModo As crEnumDSModoGeracao)
		
		On Error GoTo BuscaValores_Err
		
		Dim MSQL, msqlWhere As String
		Dim RSet As Recordset
		Dim tmpValor As Double
		Dim mContador As Integer
		Dim mPercent As Single
		Dim mCancela As Boolean
		
		msqlWhere = " FROM FICHAFINANC_HEADER, PESSOA_FUNC, PESSOA_FIS_FUNC"
		MSQL = "SELECT COUNT(fihCodPessoa) AS C"
		
		'monta periodo de competencia inicial e final
		Dim mAno As String
		Dim mMes As String
		mMes = VB.Right(CStr(pCompet), 2)
		mAno = VB.Left(CStr(pCompet), 4)
		mCompetInicial = "01/" & mMes & "/" & mAno
		mCompetFinal = CStr(oLib.CR_fUltimoDiaMes(CShort(Val(mMes)), CShort(Val(mAno)))) & "/" & mMes & "/" & mAno
		
		D_FechaRecordset(mDset)
		mDset = Nothing
		
		msqlWhere = msqlWhere & " WHERE fihCodPessoa=pfuCodPessoa"
		msqlWhere = msqlWhere & " AND fihCodPessoa=pffCodPessoa"
		
		' A person is included only if the contract began by the end of the month and there is no
		' termination date, or it falls on or after the first day of the month.
		msqlWhere = msqlWhere & " AND pfuDtInicioContrato <= @" & mCompetFinal
		msqlWhere = msqlWhere & " AND (pffDtRescisao is Null OR pffDtRescisao >=@" & mCompetInicial & ")"
		
		msqlWhere = msqlWhere & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		msqlWhere = msqlWhere & " AND fihDataCompet=%" & CStr(pCompet)
		msqlWhere = msqlWhere & " AND fihTipoFolhaSecund=$[" & mCodFolha & "]"
		msqlWhere = msqlWhere & " AND fihDtInicVigencia BETWEEN @" & mCompetInicial & " AND @" & mCompetFinal
		' A zero branch or an empty lotação or cargo code leaves that filter out, which widens the
		' selection.
		If mNroFilial <> 0 Then
			msqlWhere = msqlWhere & " AND fihNroFilial=%" & CStr(mNroFilial)
		End If
		If mCodLotacao <> "" Then
			msqlWhere = msqlWhere & " AND fihCodLotacao=$[" & mCodLotacao & "]"
		End If
		If mCodCargo <> "" Then
			msqlWhere = msqlWhere & " AND fihCodCargo=$[" & mCodCargo & "]"
		End If
		MSQL = MSQL & msqlWhere
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				RSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tmpLng As Short
				tmpLng = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaValores", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		If Not RSet.EOF Then
			' Concatenating with 0 turns a Null count into 0 before the implicit conversion to
			' Integer.
			mContador = 0 & RSet.Fields("c").Value
		End If
		D_FechaRecordset(RSet)
		
		' When no one qualifies, the result is error 330 and the stored rows stay untouched,
		' because sExclui has not run yet.
		If mContador = 0 Then
			Dim tmpLng2 As Short
			tmpLng2 = oErr.CR_ExibeErros(330, "", 16, "Método: BuscaValores", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		MSQL = "SELECT fihCodPessoa,fihSalario,fihTipoSalario"
		MSQL = MSQL & msqlWhere
		MSQL = MSQL & " ORDER BY fihSalario ASC"
		
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				RSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tmpLng3 As Short
				tmpLng3 = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: BuscaValores", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' Percent per row; with 4 people each row adds 25, so Progresso receives 25, 50, 75 and
		' 100.
		mPercent = (100 / mContador)
		
		' The old rows are deleted only after both queries succeed, so a failed query leaves the
		' earlier distribution in place.
		sExclui()
		
		If mRetorno = 2 Then
			D_FechaRecordset(RSet)
			Exit Sub
		End If
		
		mOrdem = 0
		mContador = 1
		Do While Not RSet.EOF
			
			' Mode 0 stores the salary itself, scaled by the PARQHAjuste factor when
			' fihTipoSalario is "1"; for example, 50 with a factor of 220 is stored as 11000.
			' Other modes store the sum of the person's payroll items.
			If pModo = 0 Then
				tmpValor = oLib.CR_fFormataValor(RSet.Fields("fihSalario").Value)
				
				If RSet.Fields("fihTipoSalario").Value = "1" Then
					mValor = tmpValor * mQHAjuste
				Else
					mValor = tmpValor
				End If
			Else
				' In summed mode each person's value comes from their payroll items. A query
				' failure inside that call sets Retorno to 2 and generation stops.
				mValor = fSomaRubricasFF(RSet.Fields("fihCodPessoa").Value, pCompet)
				If mRetorno = 2 Then
					D_FechaRecordset(RSet)
					Exit Sub
				End If
			End If
			
			sSalva()
			If mRetorno = 2 Then
				D_FechaRecordset(RSet)
				Exit Sub
			End If
			
			
			'localiza o prox registro
			RSet.MoveNext()
			
			'libera o sistema
			VB6.DoEvents6()
			
			' The handler can set Cancela to stop the run; rows already inserted stay in the table
			' and the result is 2.
			RaiseEvent Progresso(CShort(mPercent * mContador), mCancela)
			If mCancela Then
				mRetorno = 2
				D_FechaRecordset(RSet)
				Exit Sub
			End If
			mContador = mContador + 1 'Contador de registros
		Loop 
		mRetorno = 0
		D_FechaRecordset(RSet)
		Exit Sub
		
BuscaValores_Err: 
		Dim tmpLng5 As Short
		tmpLng5 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaValores", 0)
		mRetorno = 2
		D_FechaRecordset(RSet)
		Exit Sub
		Resume
		
	End Sub
	''' <summary>
	''' Sums finValorMonetario over one person's payroll items in the chosen group and subgroup, for
	''' the given folha type, competence and vigency start, with finCaracFolha 0. It returns 0 when
	''' nothing matches or on error, and sets Retorno to 2 only on error. The local mValor hides the
	''' class field, so the field changes only when the caller assigns the result.
	''' </summary>
	Private Function fSomaRubricasFF(ByVal PCodPessoa As Integer, ByVal pCompet As Integer) As Double
		
		On Error GoTo Err_Function
		
		Dim MSQL As String
		Dim SSet As Recordset
		Dim mValor As Double
		
		'First Initializtion of Function Return
		mValor = 0
		
		fSomaRubricasFF = 0
		
		MSQL = "SELECT SUM(finValorMonetario) AS V "
		MSQL = MSQL & " FROM MATRICULA_EXTERNA,FICHAFINANC_HEADER,FICHAFINANC_DETALHE,"
		MSQL = MSQL & " GRUPAMENTO_RUBRICA, EMPRESA_DESCRITOR"
		MSQL = MSQL & " WHERE mteCodEmpresa=dcrCodEmpresa"
		MSQL = MSQL & " AND grrCodEmpresa=dcrCodEmpRubrica"
		MSQL = MSQL & " AND mteCodPessoa=finCodPessoa"
		MSQL = MSQL & " AND finCodPessoa=fihCodPessoa"
		MSQL = MSQL & " AND finCodigoRubrica=grrCodigoRubrica"
		MSQL = MSQL & " AND finTipoFolhaSecund=fihTipoFolhaSecund"
		MSQL = MSQL & " AND finDataCompet=fihDataCompet"
		MSQL = MSQL & " AND finCaracFolha=fihCaracFolha"
		MSQL = MSQL & " AND finDtInicVigencia=fihDtInicVigencia"
		MSQL = MSQL & " AND finTipoFolhaSecund=$[" & mCodFolha & "]"
		MSQL = MSQL & " AND finDataCompet=%" & CStr(pCompet)
		MSQL = MSQL & " AND finDtInicVigencia=@" & mDataInicioVigencia
		MSQL = MSQL & " AND finCaracFolha=%0"
		MSQL = MSQL & " AND grrCodGrupo=%" & CStr(mCodGrupoRem)
		MSQL = MSQL & " AND grrCodSubGrupo=%" & CStr(mCodSubGrupoRem)
		MSQL = MSQL & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
		MSQL = MSQL & " AND mteCodPessoa=%" & CStr(PCodPessoa)
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				SSet = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Dim tmpLng As Short
				tmpLng = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: fSomaRubricasFF", 0)
				mRetorno = 2
				GoTo Exit_Function
			End If
		End With
		
		If Not SSet.EOF Then
			' A Null sum becomes "0", and a number prefixed with "0" still converts to the same
			' Double.
			mValor = 0 & SSet.Fields("v").Value
		End If
		
		fSomaRubricasFF = mValor
		
Exit_Function: 
		' Reached on success, on a translation failure and through Resume after an error, so the
		' recordset is closed on every path.
		D_FechaRecordset(SSet)
		SSet = Nothing
		Exit Function
Err_Function: 
		Dim tmpLng2 As Short
		tmpLng2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: fSomaRubricasFF", 0)
		
		fSomaRubricasFF = 0
		mRetorno = 2
		Resume Exit_Function
	End Function
	''' <summary>
	''' Copies the current mDset row into the fields and returns 1 when there is no set or no row.
	''' </summary>
	Private Sub sMoveDados(ByVal pModo As Short)
		
		On Error GoTo MoveDados_Err
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		If pModo = 0 Then
			' In detail mode Ordem is loaded as well, and Frequencia keeps its last value.
			mOrdem = mDset.Fields("Ordem").Value 'Detalhamento
			mValor = oLib.CR_fFormataValor(mDset.Fields("VALOR").Value)
		Else 'agrupamento
			mValor = oLib.CR_fFormataValor(mDset.Fields("VALOR").Value)
			mFrequencia = mDset.Fields("F").Value
		End If
		mRetorno = 0
		
		Exit Sub
		
MoveDados_Err: 
		Dim tmpLng As Short
		tmpLng = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	''' <summary>
	''' Removes every stored row for this user and company before a new generation.
	''' </summary>
	Private Sub sExclui()
		
		On Error GoTo Exclui_Err
		
		Dim MSQL As String
		
		MSQL = "DELETE FROM CES_DISTRIB_SALARIAL"
		
		MSQL = MSQL & " WHERE IdentUsuario =$[" & mIdentUsuario & "]"
		MSQL = MSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		
		With oSQL
			If .CR_Traduz(MSQL, False) Then
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Dim tmpLng As Short
				tmpLng = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		
		Exit Sub
		
Exclui_Err: 
		Dim tmpLng2 As Short
		tmpLng2 = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	''' <summary>
	''' Advances the set opened by MontaSet. Past the last row the result is 1 and the fields keep
	''' the last row's values. Runtime errors are ignored here, so Retorno may stay at its previous
	''' value.
	''' </summary>
	Public Sub LeProximo()
		
		On Error Resume Next
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		mDset.MoveNext()
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
		
		' Reads in the mode the set was opened with by MontaSet.
		sMoveDados(mModo)
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Called from Dispose so the open set is closed; errors during the close are ignored.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		D_FechaRecordset(mDset)
		mDset = Nothing
		
	End Sub
	
	''' <summary>
	''' Empty text filters mean no lotação or cargo filter in BuscaValores. A BDClasse of -1 blocks
	''' MontaSet until it is set.
	''' </summary>
	Public Sub New()
		
		mCnx = Nothing
		
		mDset = Nothing
		
		mTipoBanco = -1
		
		mIdentUsuario = ""
		
		mCodEmpresa = ""
		
		mCodLotacao = ""
		
		mCodCargo = ""
		
		mCodFolha = ""
		
		mDataInicioVigencia = ""
		
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes the recordset; the connection supplied through BDConexao is not closed here.
	''' </summary>
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class
