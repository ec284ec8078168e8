Imports ADODB

''' <summary>
''' Holds one CES_QL_ENCARGOS row keyed by CodEmpresa, TipoPessoa and CodEncargo. Callers set the
''' key properties, BDClasse and BDConexao. They then call MontaSet and LeProximo to read, or
''' BuscaChave followed by Salva to write, and check Retorno afterwards: 0 done, 1 no row, 2 error.
''' </summary>
Friend Class o77CesQlEncargos
	Implements System.IDisposable

#Region "Código VB6"
	Private Const ctObj As String = "o77CesQlEncargos"
	
	''' <summary>
	''' Both flags are written only by BuscaChave. Salva refuses to run while mBuscaChave is False,
	''' and uses mChaveExiste to choose between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean = False
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Outcome of the last MontaSet, Salva, Exclui, LeProximo or sMoveDados call. BuscaChave never
	''' changes it.
	''' </summary>
	Private mRetorno As Short
	
	''' <summary>
	''' When False, MontaSet also filters on CodEncargo. When True, it returns every encargo for the
	''' company and TipoPessoa, sorted. Assigning BDConexao sets this to True, so TotalSet must be
	''' assigned after the connection to get a single-key read.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' -1 means not set. MontaSet and BuscaChave show an error and stop while it keeps this value.
	''' </summary>
	Private mTipoBanco As Short = - 1
	
	Private mCodEmpresa As String = ""
	Private mTipoPessoa As String = ""
	Private mCodEncargo As String = ""
	Private mPercEncargo As Double
	Private mVlrEncargo1 As Double
	Private mVlrEncargo2 As Double
	Private mVlrEncargo3 As Double
	''' <summary>
	''' Filled only from cadDenominacao in the MontaSet join. There is no setter, and Salva does not
	''' write it.
	''' </summary>
	Private mDenomEncargo As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
			
		End Set
	End Property
	
	Public ReadOnly Property DenomEncargo() As String
		Get
			DenomEncargo = mDenomEncargo
			
		End Get
	End Property
	
	Public Property TipoPessoa() As String
		Get
			TipoPessoa = mTipoPessoa
		End Get
		Set(ByVal Value As String)
			mTipoPessoa = Value
			
		End Set
	End Property
	
	Public Property CodEncargo() As String
		Get
			CodEncargo = mCodEncargo
		End Get
		Set(ByVal Value As String)
			mCodEncargo = Value
			
		End Set
	End Property
	
	Public Property PercEncargo() As Double
		Get
			PercEncargo = mPercEncargo
		End Get
		Set(ByVal Value As Double)
			mPercEncargo = Value
			
		End Set
	End Property
	
	Public Property VlrEncargo1() As Double
		Get
			VlrEncargo1 = mVlrEncargo1
		End Get
		Set(ByVal Value As Double)
			mVlrEncargo1 = Value
			
		End Set
	End Property
	
	Public Property VlrEncargo2() As Double
		Get
			VlrEncargo2 = mVlrEncargo2
		End Get
		Set(ByVal Value As Double)
			mVlrEncargo2 = Value
			
		End Set
	End Property
	
	Public Property VlrEncargo3() As Double
		Get
			VlrEncargo3 = mVlrEncargo3
		End Get
		Set(ByVal Value As Double)
			mVlrEncargo3 = Value
			
		End Set
	End Property
	
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
			
			mCnx = Value
			' Giving a connection also switches MontaSet to the all-rows mode described at
			' mTotalSet.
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
	''' Opens mDset on a join of CES_QL_ENCARGOS and ENCARGOS, matching CodEncargo to
	''' cadCodDetAssunto. It loads the first row into the properties; later rows are reached through
	''' LeProximo.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo ErrorHandler
		
		Dim mQuery As String = ""
		If mCnx Is Nothing Then
			oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = - 1 Then
			oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		' Any recordset from a previous call is closed before the new one replaces it.
		D_FechaRecordset(mDset)
		mDset = Nothing
		mDset = New ADODB.Recordset
		
		mQuery = "SELECT * FROM CES_QL_ENCARGOS, ENCARGOS"
		mQuery = mQuery & " WHERE "
		mQuery = mQuery & " CodEmpresa =$[" & mCodEmpresa & "]"
		mQuery = mQuery & " AND TipoPessoa =$[" & mTipoPessoa & "]"
		mQuery = mQuery & " AND CodEncargo = cadCodDetAssunto"
		' Example: with TotalSet False and CodEncargo "X", the query ends with AND CodEncargo
		' =$[X] and has no ORDER BY. With TotalSet True, that filter is dropped and rows come
		' sorted by TipoPessoa, then CodEncargo.
		If Not mTotalSet Then 
			mQuery = mQuery & " AND CodEncargo =$[" & mCodEncargo & "]"
		Else 
			mQuery = mQuery & " ORDER BY TipoPessoa ASC, CodEncargo ASC"
		End If
		
		With oSQL
			' CR_Traduz turns the $[...] and # marked text into CR_SQLGerado, which is what gets
			' executed. On failure, its message and the generated text are shown together.
			If .CR_Traduz(mQuery, False) Then 
				mDset = mCnx.Execute(.CR_SQLGerado, , 0)
			Else 
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		' An empty result leaves the properties holding the values the caller set, and reports 1.
		If mDset.EOF Then 
			mRetorno = 1
			Exit Sub
		End If
		
		Call sMoveDados()
		Exit Sub
		
		
ErrorHandler: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Runs the exact-key lookup in its own recordset, so the MontaSet cursor in mDset is not
	''' disturbed. On any failure, mBuscaChave stays False, so a following Salva is refused.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo ErrorHandler
		
		Dim mQuery As String = ""
		mBuscaChave = False
		
		BuscaChave = False
		
		If mCnx Is Nothing Then
			oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		If mTipoBanco = - 1 Then
			oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		
		mQuery = "SELECT * FROM CES_QL_ENCARGOS"
		mQuery = mQuery & " WHERE "
		mQuery = mQuery & " CodEmpresa =$[" & mCodEmpresa & "]"
		mQuery = mQuery & " AND TipoPessoa =$[" & mTipoPessoa & "]"
		mQuery = mQuery & " AND CodEncargo =$[" & mCodEncargo & "]"
		
		Dim mDSetBusca As ADODB.Recordset
		With oSQL
			If .CR_Traduz(mQuery, False) Then 
				mDSetBusca = mCnx.Execute(.CR_SQLGerado, , 0)
			Else 
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				GoTo Saida
			End If
		End With
		
		If mDSetBusca.EOF Then 
			mChaveExiste = False
			BuscaChave = False
		Else 
			mChaveExiste = True
			BuscaChave = True
		End If
		
		' Reached only after a successful lookup, whether or not a row was found; this is the
		' condition Salva checks.
		mBuscaChave = True
		
Saida: 
		D_FechaRecordset(mDSetBusca)
		mDSetBusca = Nothing
		Exit Function
		
		
ErrorHandler: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		Resume Saida
	End Function
	
	''' <summary>
	''' pModo 1 requests an insert and any other value an update; the request must agree with the
	''' last BuscaChave result. Example: if the key was found and pModo is 1, it stops with Retorno
	''' 2. If the key was missing and pModo is 0, it also stops with Retorno 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo ErrorHandler
		
		Dim mQuery As String = ""
		Dim mModo As Short
		If Not mBuscaChave Then 
			oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If Not mChaveExiste Then 
			If pModo = 1 Then 
				mModo = 1
			Else 
				oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else 
			If pModo = 1 Then 
				oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
			mModo = 0
		End If
		
' Resume target when the error dialog answers vbRetry. The statement is rebuilt from the current
' property values and executed again in the same mode.
Reprocessa: 
		If mModo = 1 Then 
			
			mQuery = "INSERT INTO CES_QL_ENCARGOS("
			
			mQuery = mQuery & "CodEmpresa,"
			mQuery = mQuery & "TipoPessoa,"
			mQuery = mQuery & "CodEncargo,"
			mQuery = mQuery & "PercEncargo,"
			mQuery = mQuery & "VlrEncargo1,"
			mQuery = mQuery & "VlrEncargo2,"
			mQuery = mQuery & "VlrEncargo3)"
			
			mQuery = mQuery & " VALUES ("
			mQuery = mQuery & "$[" & mCodEmpresa & "],"
			mQuery = mQuery & "$[" & mTipoPessoa & "],"
			mQuery = mQuery & "$[" & mCodEncargo & "],"
			mQuery = mQuery & "#" & mPercEncargo & ","
			mQuery = mQuery & "#" & mVlrEncargo1 & ","
			mQuery = mQuery & "#" & mVlrEncargo2 & ","
			mQuery = mQuery & "#" & mVlrEncargo3 & ")"
		Else 
			' Key columns appear only in the WHERE clause, so an update never changes the key of a
			' row.
			mQuery = "UPDATE CES_QL_ENCARGOS SET "
			mQuery = mQuery & "PercEncargo = #" & mPercEncargo & ","
			mQuery = mQuery & "VlrEncargo1 = #" & mVlrEncargo1 & ","
			mQuery = mQuery & "VlrEncargo2 = #" & mVlrEncargo2 & ","
			mQuery = mQuery & "VlrEncargo3 = #" & mVlrEncargo3
			mQuery = mQuery & " WHERE "
			mQuery = mQuery & " CodEmpresa =$[" & mCodEmpresa & "]"
			mQuery = mQuery & " AND TipoPessoa =$[" & mTipoPessoa & "]"
			mQuery = mQuery & " AND CodEncargo =$[" & mCodEncargo & "]"
		End If
		
		With oSQL
			If .CR_Traduz(mQuery, False) Then 
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else 
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
Saida: 
		
		Exit Sub
		
ErrorHandler: 
		' A Retry answer repeats the whole statement from Reprocessa; any other answer leaves
		' Retorno at 2.
		If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = vbRetry Then 
			Resume Reprocessa
		Else 
			mRetorno = 2
			Resume Saida
		End If
	End Sub
	
	''' <summary>
	''' Copies the current mDset row into the fields. NULL text becomes an empty string, and a NULL
	''' number becomes 0; numeric columns pass through oLib.CR_fFormataValor first. The key fields
	''' are overwritten too, so after MontaSet or LeProximo, Salva and Exclui act on the loaded row.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ErrorHandler
		
		If mDset Is Nothing Then 
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then 
			mRetorno = 1
			Exit Sub
		End If
		
		
		If IsDBNull(mDset.Fields("CodEmpresa").Value) Then 
			mCodEmpresa = ""
		Else 
			mCodEmpresa = mDset.Fields("CodEmpresa").Value
		End If
		If IsDBNull(mDset.Fields("TipoPessoa").Value) Then 
			mTipoPessoa = ""
		Else 
			mTipoPessoa = mDset.Fields("TipoPessoa").Value
		End If
		If IsDBNull(mDset.Fields("CodEncargo").Value) Then 
			mCodEncargo = ""
		Else 
			mCodEncargo = mDset.Fields("CodEncargo").Value
		End If
		If IsDBNull(mDset.Fields("PercEncargo").Value) Then 
			mPercEncargo = 0
		Else 
			mPercEncargo = oLib.CR_fFormataValor(mDset.Fields("PercEncargo").Value)
		End If
		If IsDBNull(mDset.Fields("VlrEncargo1").Value) Then 
			mVlrEncargo1 = 0
		Else 
			mVlrEncargo1 = oLib.CR_fFormataValor(mDset.Fields("VlrEncargo1").Value)
		End If
		If IsDBNull(mDset.Fields("VlrEncargo2").Value) Then 
			mVlrEncargo2 = 0
		Else 
			mVlrEncargo2 = oLib.CR_fFormataValor(mDset.Fields("VlrEncargo2").Value)
		End If
		If IsDBNull(mDset.Fields("VlrEncargo3").Value) Then 
			mVlrEncargo3 = 0
		Else 
			mVlrEncargo3 = oLib.CR_fFormataValor(mDset.Fields("VlrEncargo3").Value)
		End If
		' cadDenominacao comes from ENCARGOS, so this read only works on the joined result that
		' MontaSet opens.
		If IsDBNull(mDset.Fields("cadDenominacao").Value) Then 
			mDenomEncargo = ""
		Else 
			mDenomEncargo = mDset.Fields("cadDenominacao").Value
		End If
		
		mRetorno = 0
		Exit Sub
		
ErrorHandler: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes by the current key without needing BuscaChave first. Retorno is 0 whenever the
	''' statement runs, whether or not a row matched.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo ErrorHandler
		
		Dim mQuery As String = ""
		mQuery = "DELETE FROM CES_QL_ENCARGOS"
		mQuery = mQuery & " WHERE "
		mQuery = mQuery & " CodEmpresa =$[" & mCodEmpresa & "]"
		mQuery = mQuery & " AND TipoPessoa =$[" & mTipoPessoa & "]"
		mQuery = mQuery & " AND CodEncargo =$[" & mCodEncargo & "]"
		
		With oSQL
			If .CR_Traduz(mQuery, False) Then 
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else 
				oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		mRetorno = 0
		Exit Sub
		
ErrorHandler: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Advances the MontaSet cursor and loads the next row, with Retorno 1 marking the end. Under
	''' On Error Resume Next, a MoveNext failure is not reported here, though sMoveDados still
	''' reports its own errors.
	''' </summary>
	Public Sub LeProximo()
		On Error Resume Next
		
		If mDset Is Nothing Then 
			mRetorno = 1
			Exit Sub
		Else 
			mDset.MoveNext()
			If mDset.EOF Then 
				mRetorno = 1
			Else 
				Call sMoveDados()
			End If
		End If
	End Sub
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes the recordset and drops the reference to the connection given through BDConexao; the
	''' connection itself is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		
		D_FechaRecordset(mDset)
		mDset = Nothing
		mCnx = Nothing
		
	End Sub
#End Region

#Region "Construtor e Destrutor da Classe"
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not read, so the same cleanup runs on every call.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region
End Class
