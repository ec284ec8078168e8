' Reads and writes rows of the CES_GRUPO_ATIV_COMPET table, whose rows are keyed by company,
' group, factor group and factor. Callers set BDConexao and BDClasse first, then the key
' properties. MontaSet opens a recordset and copies its first row into the properties through
' sMoveDados, and LeProximo steps through the remaining rows. BuscaChave must run before Salva,
' because Salva chooses between insert and update from what the lookup found. Each statement is
' passed to oSQL.CR_Traduz, and its CR_SQLGerado text is what gets executed.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Friend Class o76CargoCompet
	Implements System.IDisposable

	Private Const ctObj As String = "o76CargoCompet"
	''' <summary>
	''' Set by BuscaChave to whether a row with all four key values exists; Salva reads it to choose
	''' insert or update.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave has actually run its query; Salva refuses to run while it is
	''' False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
	Private mDset As ADODB.Recordset = Nothing

	''' <summary>
	''' Outcome of the last call: 0 when a row was loaded or a write succeeded, 1 when there was no
	''' row to load, and 2 on any error.
	''' </summary>
	Private mRetorno As Short
	Private mTotalSet As Boolean
	Private mOrdemSet As Short

	''' <summary>
	''' -1 means BDClasse was never set, and MontaSet and BuscaChave refuse to run in that state.
	''' </summary>
	Private mTipoBanco As Short = -1
	''' <summary>
	''' 0 selects the distinct factor-group listing in both MontaSet and sMoveDados; any other value
	''' works with full rows.
	''' </summary>
	Private mpTip As Short
	''' <summary>
	''' When it is 1, Exclui also filters on CodFator; otherwise it deletes every factor in the
	''' factor group.
	''' </summary>
	Private mpExc As Short

	Private mCodEmpresa As String = ""
	Private mCodGrupo As String = ""
	Private mCodGrupoFator As String = ""
	Private mCodFator As String = ""
	Private mOrdemGrau As Short

	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property

	Public Property CodGrupo() As String
		Get
			CodGrupo = mCodGrupo
		End Get
		Set(ByVal Value As String)
			mCodGrupo = Value
		End Set
	End Property

	Public Property CodGrupoFator() As String
		Get
			CodGrupoFator = mCodGrupoFator
		End Get
		Set(ByVal Value As String)
			mCodGrupoFator = Value
		End Set
	End Property

	Public Property CodFator() As String
		Get
			CodFator = mCodFator
		End Get
		Set(ByVal Value As String)
			mCodFator = Value
		End Set
	End Property

	Public Property OrdemGrau() As Short
		Get
			OrdemGrau = mOrdemGrau
		End Get
		Set(ByVal Value As Short)
			mOrdemGrau = Value
		End Set
	End Property


	''' <summary>
	''' Setting the connection also sets mTotalSet to True.
	''' </summary>
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = New ADODB.Connection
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

	Public WriteOnly Property pTip() As Short
		Set(ByVal Value As Short)
			mpTip = Value
		End Set
	End Property

	Public WriteOnly Property pExc() As Short
		Set(ByVal Value As Short)
			mpExc = Value
		End Set
	End Property

	Public ReadOnly Property Chave() As Boolean
		Get
			Chave = mChaveExiste
		End Get
	End Property

	''' <summary>
	''' Loads the recordset that LeProximo later walks. With an empty CodGrupoFator and mpTip other
	''' than 0, the query returns every factor of the company and group, ordered by CodFator.
	''' </summary>
	Public Sub MontaSet()
		On Error GoTo ConfiguraErro

		Dim mSql As String = ""
		Dim i As Short

		If mCnx Is Nothing Then
			i = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		If mTipoBanco = -1 Then
			i = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If

		' The previous cursor is closed first, so calling MontaSet again restarts iteration on the
		' new result.
		D_FechaRecordset(mDset)
		mDset = Nothing
		mDset = New ADODB.Recordset

		If mpTip = 0 Then
			mSql = "SELECT DISTINCT CodGrupoFator FROM CES_GRUPO_ATIV_COMPET"
			mSql = mSql & " WHERE "
			mSql = mSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSql = mSql & " AND CodGrupo =$[" & mCodGrupo & "]"
		Else
			mSql = "SELECT * FROM CES_GRUPO_ATIV_COMPET"
			mSql = mSql & " WHERE "
			mSql = mSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSql = mSql & " AND CodGrupo =$[" & mCodGrupo & "]"
			If mCodGrupoFator <> "" Then
				mSql = mSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			End If
			mSql = mSql & " Order by CodFator"
		End If

		With oSQL
			If .CR_Traduz(mSql, False) = False Then
				i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
				mRetorno = 2
				Exit Sub
			End If
			mDset = mCnx.Execute(.CR_SQLGerado, Options:=&H0)
		End With

		' On an empty result the properties keep the values the caller set, and only Retorno
		' changes, to 1.
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If

		Call sMoveDados()
		Exit Sub

ConfiguraErro: 
		i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MontaSet", 0)
		mRetorno = 2

	End Sub

	''' <summary>
	''' Uses a local recordset so that an iteration in progress over mDset is not disturbed. Returns
	''' True when the row exists.
	''' </summary>
	Public Function BuscaChave() As Boolean
		On Error GoTo ConfiguraErro

		Dim mSql As String = ""
		Dim i As Short

		mBuscaChave = False
		BuscaChave = False

		If mCnx Is Nothing Then
			i = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If
		If mTipoBanco = -1 Then
			i = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
			Exit Function
		End If

		mSql = "SELECT * FROM CES_GRUPO_ATIV_COMPET"
		mSql = mSql & " WHERE "
		mSql = mSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSql = mSql & " AND CodGrupo =$[" & mCodGrupo & "]"
		mSql = mSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		mSql = mSql & " AND CodFator =$[" & mCodFator & "]"

		Dim mDsetTemp As ADODB.Recordset
		With oSQL
			If .CR_Traduz(mSql, False) = False Then
				i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
				' Skipping to cleanup leaves mBuscaChave False, so a later Salva is refused.
				GoTo EndBuscaChave
			End If
			mDsetTemp = mCnx.Execute(.CR_SQLGerado, Options:=&H0)
		End With

		If mDsetTemp.EOF = True Then
			mChaveExiste = False
			BuscaChave = False
		Else
			mChaveExiste = True
			BuscaChave = True
		End If

		mBuscaChave = True

EndBuscaChave: 
		D_FechaRecordset(mDsetTemp)
		mDsetTemp = Nothing

		Exit Function

ConfiguraErro: 
		i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: BuscaChave", 0)
		mBuscaChave = False
		BuscaChave = False
		' Resuming at EndBuscaChave ensures the temporary recordset is closed even after a runtime
		' error.
		Resume EndBuscaChave

	End Function

	''' <summary>
	''' pModo 1 asks for an insert; any other value asks for an update. A missing key with pModo 1
	''' inserts, and an existing key with, for example, pModo 2 updates. The other two combinations
	''' report errors 45 and 15 and set Retorno to 2.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo ConfiguraErro

		Dim mSql As String = ""
		Dim i As Short

		If mBuscaChave = False Then
			i = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If

		Dim mOper As Short
		If mChaveExiste = False Then
			If pModo = 1 Then
				mOper = 1
			Else
				i = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				i = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				mOper = 0
			End If
		End If

' Target for the retry path in the error handler; mOper has already been decided, so a retry
' rebuilds the same statement.
ContinueSalva: 
		If mOper = 1 Then
			mSql = "INSERT INTO CES_GRUPO_ATIV_COMPET("
			mSql = mSql & "CodEmpresa,"
			mSql = mSql & "CodGrupo,"
			mSql = mSql & "CodGrupoFator,"
			mSql = mSql & "CodFator,"
			mSql = mSql & "OrdemGrau)"
			mSql = mSql & " VALUES ("
			mSql = mSql & "$[" & mCodEmpresa & "],"
			mSql = mSql & "$[" & mCodGrupo & "],"
			mSql = mSql & "$[" & mCodGrupoFator & "],"
			mSql = mSql & "$[" & mCodFator & "],"
			mSql = mSql & "%" & CStr(mOrdemGrau) & ")"
		Else
			' Only OrdemGrau is changed; the four key fields serve as the row filter.
			mSql = "UPDATE CES_GRUPO_ATIV_COMPET SET "
			mSql = mSql & "OrdemGrau = %" & CStr(mOrdemGrau)
			mSql = mSql & " WHERE "
			mSql = mSql & " CodEmpresa =$[" & mCodEmpresa & "]"
			mSql = mSql & " AND CodGrupo =$[" & mCodGrupo & "]"
			mSql = mSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
			mSql = mSql & " AND CodFator =$[" & mCodFator & "]"

		End If

		With oSQL
			If .CR_Traduz(mSql, False) = False Then
				i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
			mCnx.Execute(.CR_SQLGerado)
		End With
		mRetorno = 0

EndSalva: 
		Exit Sub

ConfiguraErro: 
		i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Salva", 0)
		' When the error display returns 4, the statement is rebuilt and executed again. Any other
		' answer ends the call with Retorno 2.
		Select Case i
			Case 4
				Resume ContinueSalva
		End Select
		mRetorno = 2
		Resume EndSalva

	End Sub

	''' <summary>
	''' Copies the current mDset row into the properties, turning NULL into an empty string, or into
	''' 0 for OrdemGrau. mpTip must keep the value it had when MontaSet ran, because the columns
	''' read here depend on it.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo ConfiguraErro

		Dim i As Short

		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		If mDset.EOF = True Then
			mRetorno = 1
			Exit Sub
		End If

		' In the distinct listing only CodGrupoFator is in the result, so every other property
		' keeps its previous value.
		If mpTip = 0 Then
			If IsDBNull(mDset.Fields("CodGrupoFator").Value) = True Then
				mCodGrupoFator = ""
			Else
				mCodGrupoFator = mDset.Fields("CodGrupoFator").Value
			End If
		Else
			If IsDBNull(mDset.Fields("CodEmpresa").Value) = True Then
				mCodEmpresa = ""
			Else
				mCodEmpresa = mDset.Fields("CodEmpresa").Value
			End If
			If IsDBNull(mDset.Fields("CodGrupo").Value) = True Then
				mCodGrupo = ""
			Else
				mCodGrupo = mDset.Fields("CodGrupo").Value
			End If
			If IsDBNull(mDset.Fields("CodGrupoFator").Value) = True Then
				mCodGrupoFator = ""
			Else
				mCodGrupoFator = mDset.Fields("CodGrupoFator").Value
			End If
			If IsDBNull(mDset.Fields("CodFator").Value) = True Then
				mCodFator = ""
			Else
				mCodFator = mDset.Fields("CodFator").Value
			End If
			If IsDBNull(mDset.Fields("OrdemGrau").Value) = True Then
				mOrdemGrau = 0
			Else
				mOrdemGrau = mDset.Fields("OrdemGrau").Value
			End If
		End If

		mRetorno = 0
		Exit Sub

ConfiguraErro: 
		i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MoveDadosCompet", 0)
		mRetorno = 2

	End Sub

	''' <summary>
	''' With mpExc 0 and CodGrupoFator "A", every row of that company, group and factor group is
	''' removed; with mpExc 1 only the row for CodFator is removed.
	''' </summary>
	Public Sub Exclui()
		On Error GoTo ConfiguraErro
		Dim mSql As String = "DELETE FROM CES_GRUPO_ATIV_COMPET"
		Dim i As Short

		mSql = mSql & " WHERE "
		mSql = mSql & " CodEmpresa =$[" & mCodEmpresa & "]"
		mSql = mSql & " AND CodGrupo =$[" & mCodGrupo & "]"
		mSql = mSql & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
		If mpExc = 1 Then
			mSql = mSql & " AND CodFator =$[" & mCodFator & "]"
		End If

		With oSQL
			If .CR_Traduz(mSql, False) = False Then
				i = oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
			mCnx.Execute(.CR_SQLGerado)
		End With
		mRetorno = 0

		Exit Sub

ConfiguraErro: 
		i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Exclui", 0)
		mRetorno = 2

	End Sub

	''' <summary>
	''' Runtime errors here are ignored. After the last row, Retorno becomes 1 and the properties
	''' still hold the last row loaded.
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
		Call sMoveDados()
	End Sub

	Private Sub Class_Initialize_VB6()

	End Sub

	''' <summary>
	''' Only drops this object's references to the recordset and the connection.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		mDset = Nothing
		mCnx = Nothing
	End Sub

	Public Sub New()
		Call Class_Initialize_VB6()
	End Sub

	Public Sub Dispose() Implements System.IDisposable.Dispose
		Call Dispose(True)
		System.GC.SuppressFinalize(Me)
	End Sub

	''' <summary>
	''' Runs the same release whatever the value of disposing.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		Call Class_Terminate_VB6()
	End Sub

End Class
