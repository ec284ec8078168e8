' Wraps rows of CES_QL_LOTAC_ENCARGO, which link a charge code with its percentage and value to a
' company and lotação, and works through an ADO connection supplied by the caller. The caller sets
' BD and TipoBanco and then the key properties. MontaSet opens a recordset of one company's
' lotações joined to their charges and loads the first row through sMoveDados. LeProximo then
' walks the rest of that recordset. Before writing, BuscaChave must run: it records whether the
' key exists, and Salva uses that flag to insert, update or refuse. Outcomes are reported through
' Retorno rather than exceptions, and errors go to oErr.CR_TrataErros.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class o77CesQLPLotEncargo
	Implements IDisposable

	''' <summary>
	''' Set by BuscaChave to say whether the company/lotação/charge key was found; Salva reads it to
	''' choose between insert and update.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' True only after BuscaChave completes without error. Nothing resets it when the key
	''' properties change later, so Salva acts on the most recent lookup.
	''' </summary>
	Private mvarBuscaChave As Boolean

	'Conexão com o Banco de Dados
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Opened by MontaSet and kept open so LeProximo can advance through it; it is closed by the
	''' next MontaSet and by Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Besides the codes listed at Retorno, Salva also sets 15 and 45.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet adds an ORDER BY clause. Assigning BD also sets it to True.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	''' <summary>
	''' New sets this to -1, meaning not informed; MontaSet and BuscaChave stop early while it keeps
	''' that value.
	''' </summary>
	Private mvarTipoBanco As Short
	Private mvarBDEsquema As String
	Private mvarNroRegs As Integer

'Propriedades do Banco de Dados
	Private mCodEmpresa As String
	Private mCodLotacao As String
	Private mCodEncargo As String
	Private mPercEncargo As Double
	Private mVlrEncargo1 As Double
    Private mVlrEncargo2 As Double
    Private mVlrEncargo3 As Double
    Private mlotDenominacao As String
    ''' <summary>
    ''' Its default of 0 makes MontaSet add the lotHabilitado filter unless Habilitado is set to
    ''' another number.
    ''' </summary>
    Private mHabilitado As Short
    Private mDenomEncargo As String

    Public Property CodEncargo() As String
		Get
			CodEncargo = mCodEncargo
		End Get
		Set(value As String)
			mCodEncargo = value
		End Set
	End Property
	Public Property PercEncargo() As Double
		Get
			PercEncargo = mPercEncargo
		End Get
		Set(value As Double)
			mPercEncargo = value
		End Set
	End Property
    Public Property VlrEncargo1() As Double
        Get
            VlrEncargo1 = mVlrEncargo1
        End Get
        Set(value As Double)
            mVlrEncargo1 = value
        End Set
    End Property
    Public Property VlrEncargo2() As Double
        Get
            VlrEncargo2 = mVlrEncargo2
        End Get
        Set(value As Double)
            mVlrEncargo2 = value
        End Set
    End Property
    Public Property VlrEncargo3() As Double
        Get
            VlrEncargo3 = mVlrEncargo3
        End Get
        Set(value As Double)
            mVlrEncargo3 = value
        End Set
    End Property
    ''' <summary>
    ''' Filled only by sMoveDados, from the lotDenominacao column.
    ''' </summary>
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mlotDenominacao
        End Get
    End Property
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(value As String)
			mCodEmpresa = value
		End Set
	End Property
	Public Property CodLotacao() As String
		Get
			CodLotacao = mCodLotacao
		End Get
		Set(value As String)
			mCodLotacao = value
		End Set
	End Property
	''' <summary>
	''' Stored as a Short but exposed as text; the setter uses CShort, so text that is not numeric
	''' raises a conversion error.
	''' </summary>
	Public Property Habilitado() As String
		Get
			Habilitado = CStr(mHabilitado)
		End Get
		Set(value As String)
			mHabilitado = CShort(value)
		End Set
	End Property

	'Conexão com Banco de Dados
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(Value As ADODB.Connection)
			mvarCn = Value
			' Because assigning the connection turns ordering on, a TotalSet = False meant to drop
			' it must be set after BD.
			mvarTotalSet = True
		End Set
	End Property

	'Indica quantos registros retornaram no Recordset
	'mvarRetorno = 0 : OK
	'mvarRetorno = 1 : Nenhum Registro encontrado no recordSet
	'mvarRetorno = 2 : Erro processando método / propriedade
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	'Variáveis com a mesma função de SET/LET/GET, porém destinadas exclusivamente ao
	'Banco de Dados. Estas proriedades são de SET.
	Public WriteOnly Property TotalSet() As Boolean
		Set(Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	Public WriteOnly Property TipoBanco() As Short
		Set(Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	Public WriteOnly Property OrdemSet() As Short
		Set(Value As Short)
			mvarOrdemSet = Value
            'NÃO FAZ NADA
        End Set
	End Property
	Public WriteOnly Property BDEsquema() As String
		Set(Value As String)
			' Any value passed is replaced by an empty string, so the table name in Exclui always
			' gets no prefix.
			mvarBDEsquema = ""
		End Set
	End Property

	Public Sub MontaSet()

		Dim mvarSQL As String
		mvarSQL = "" 'Instrução SQL

		' Both checks run before On Error is enabled, so these failures show a message and set
		' Retorno to 2 without going through oErr.
		If mvarCn Is Nothing Then
			MsgBox6("oExpLotacSIE:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		If mvarTipoBanco = -1 Then
			MsgBox6("oExpLotacSIE:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo TrataErro

		If Not mvarDset Is Nothing Then
            mvarDset.Close()
			mvarDset = Nothing
		End If

        'Monta a SQL de acordo com os parâmetro já informados
        mvarSQL = "SELECT *"
        ' LOTACAO is left-joined first to the charge rows on lotação and company, then to ENCARGOS
        ' on the charge code. Every lotação of the company therefore appears, and rows with no
        ' charge carry null charge columns, which sMoveDados turns into empty strings and zeros.
        mvarSQL = mvarSQL & " FROM "
        mvarSQL = mvarSQL & "(("
        mvarSQL = mvarSQL & "LOTACAO LEFT JOIN CES_QL_LOTAC_ENCARGO ON "
        mvarSQL = mvarSQL & "LOTACAO.lotCodlotacao = CES_QL_LOTAC_ENCARGO.CODLOTACAO NULL"
        mvarSQL = mvarSQL & " AND "
        mvarSQL = mvarSQL & "LOTACAO.lotCodEmpresa = CES_QL_LOTAC_ENCARGO.CODEMPRESA NULL"
        mvarSQL = mvarSQL & ")"
        mvarSQL = mvarSQL & "LEFT JOIN ENCARGOS ON "
        mvarSQL = mvarSQL & "CES_QL_LOTAC_ENCARGO.CodEncargo = ENCARGOS.cadCodDetAssunto NULL"
        mvarSQL = mvarSQL & ")"

        ' The company code goes inside a $[ ] marker and the flag is written as %0; both are left
        ' for oSQL.CR_Traduz to rewrite before the query runs.
        mvarSQL = mvarSQL & " WHERE LOTACAO.lotCodEmpresa = $[" & mCodEmpresa & "]"

        If mHabilitado = 0 Then
            mvarSQL = mvarSQL & " AND "
            mvarSQL = mvarSQL & "LOTACAO.lotHabilitado = %0 "
        End If

        If mvarTotalSet Then
            ' Sorts by lotação and then by charge code, so the charges of one lotação come out
            ' together.
            mvarSQL = mvarSQL & " ORDER BY LOTACAO.lotCodLotacao, CodEncargo ASC"
        End If

        'Traduz SQL com parâmetros
        If oSQL.CR_Traduz(mvarSQL, False) Then
            ' Runs the text returned by oSQL.CR_SQLGerado. If the translation fails, the error is
            ' reported and Retorno becomes 1, the same code as "no rows".
            mvarDset = mvarCn.Execute(oSQL.CR_SQLGerado, , 0)
        Else
            Call oErr.CR_TrataErros(Err.Number, oSQL.CR_MsgErro, 0, "Método: MontaSet")
            mvarRetorno = 1
            Exit Sub
        End If

        ' EOF here means the company has no lotação that passes the filter.
        If mvarDset.EOF Then
            'Retorna ao cliente codigo não encontrado
            mvarRetorno = 1
            Exit Sub
        End If

        'Move os dados do Recordset para as Propriedades
        Call sMoveDados()

        Exit Sub

TrataErro:
        ' Any runtime error after On Error lands here and sets Retorno to 2; the recordset is not
        ' touched.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns True when a row exists with the current three key values. When TipoBanco is -1 it
    ''' exits at once, returning False and leaving both flags unchanged. On an error it returns
    ''' False and clears mvarBuscaChave, so Salva will refuse to run.
    ''' </summary>
    Public Function BuscaChave() As Boolean

		Dim mvarSQL As String
		Dim mRD As ADODB.Recordset

		mvarSQL = "" 'Instrução SQL

		If mvarTipoBanco = -1 Then
			MsgBox6("oExpLotacSIE:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If

	    On Error GoTo TrataErro

		mvarSQL = "SELECT * FROM CES_QL_LOTAC_ENCARGO"

		mvarSQL = mvarSQL & " WHERE "
		' Single quotes are doubled, so a code such as A'B is sent as 'A''B'.
		mvarSQL = mvarSQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
		mvarSQL = mvarSQL & " AND CodLotacao ='" & Replace(mCodLotacao, "'", "''") & "'"
		mvarSQL = mvarSQL & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

		mRD = mvarCn.Execute(mvarSQL, , 0)

		If mRD.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If
		mvarBuscaChave = True

TrataSaida: 'Saída da Função
		'Limpeza do Método
		If Not mRD Is Nothing Then
			mRD.Close()
		End If
		mRD = Nothing
		Exit Function

TrataErro: 'Não encontrado
		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		'Roda sair para executar a limpeza do objeto
		Resume TrataSaida
	End Function

	''' <summary>
	''' Decision table: key absent with pModo 1 inserts; key absent with any other mode sets Retorno
	''' 45; key present with pModo 1 sets 15; key present with any other mode updates. For example,
	''' pModo 2 on a missing key returns 45 and runs no SQL.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'pModo = 1 : Inclusão
		'pModo = 2 : Alteração

		Dim lPodeIncluir As Short
		Dim mvarSQL As String

		mvarSQL = "" 'Instruçao SQL

		'Confere se BuscaChave foi executada
		If mvarBuscaChave = False Then 'Não
			MsgBox6("oExpLotacSIE:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		On Error GoTo TrataErro

		'Confere se já existe uma chave com as mesmas informações
		If mvarChaveExiste = False Then 'Não
			If pModo = 1 Then 'Inclusão
				lPodeIncluir = 1
			Else 'Alteração
				mvarRetorno = 45
				Exit Sub
			End If
		Else 'Sim
			If pModo = 1 Then
				'Não pode incluir
				mvarRetorno = 15
				Exit Sub
			Else 'Alteração
				lPodeIncluir = 0
			End If
		End If

' Target of the retry in TrataErro: the statement is rebuilt from the current field values and
' executed again.
MontaComando:
		If lPodeIncluir = 1 Then
			'Inclusão de registro
			mvarSQL = "INSERT INTO CES_QL_LOTAC_ENCARGO("
			mvarSQL = mvarSQL & "CodEmpresa,"
			mvarSQL = mvarSQL & "CodLotacao,"
			mvarSQL = mvarSQL & "CodEncargo, PercEncargo,VlrEncargo1)"
			mvarSQL = mvarSQL & " VALUES ("
			mvarSQL = mvarSQL & "'" & Replace(mCodEmpresa, "'", "''") & "',"
			mvarSQL = mvarSQL & "'" & Replace(mCodLotacao, "'", "''") & "',"
			mvarSQL = mvarSQL & "'" & Replace(mCodEncargo, "'", "''") & "',"
			' Numbers are turned into text with CStr and passed through oLib.CR_DesformatVlr
			' before concatenation. Only PercEncargo and VlrEncargo1 are written; VlrEncargo2 and
			' VlrEncargo3 never reach the table.
			mvarSQL = mvarSQL & oLib.CR_DesformatVlr(CStr(mPercEncargo)) & ","
			mvarSQL = mvarSQL & oLib.CR_DesformatVlr(CStr(mVlrEncargo1)) & ")"
		Else

			'Alteração do Registro
			'MONTAGEM DO UPDATE
			mvarSQL = "UPDATE CES_QL_LOTAC_ENCARGO SET "
			' The update changes only the two values; the three key columns select the row.
			mvarSQL = mvarSQL & "PercEncargo=" & oLib.CR_DesformatVlr(CStr(mPercEncargo)) & ","
			mvarSQL = mvarSQL & "VlrEncargo1=" & oLib.CR_DesformatVlr(CStr(mVlrEncargo1))

			mvarSQL = mvarSQL & " WHERE "
			mvarSQL = mvarSQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
			mvarSQL = mvarSQL & " AND CodLotacao ='" & Replace(mCodLotacao, "'", "''") & "'"
			mvarSQL = mvarSQL & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

		End If

		mvarCn.Execute(mvarSQL, , -1)

		mvarRetorno = 0

		'Saída da Função
TrataSaida:
		Exit Sub

TrataErro:
		' When the handler answers vbRetry, the command is rebuilt and run again; any other answer
		' sets Retorno to 2.
		Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
			Case vbRetry
				Resume MontaComando
		End Select

		mvarRetorno = 2

		Resume TrataSaida

	End Sub

	''' <summary>
	''' Copies the current row into the fields, turning database nulls into empty strings or 0, and
	''' sets Retorno to 0. MontaSet and LeProximo both call it.
	''' </summary>
	Private Sub sMoveDados()

		On Error GoTo TrataErro

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If

		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		'Move os dados do Recrdset para as variables das propriedades
		If IsDBNull(mvarDset.Fields("lotCodEmpresa").Value) Then 'Null no banco de dados
			mCodEmpresa = ""
		Else
			' Company and lotação come from the LOTACAO columns, so they are filled even when no
			' charge row joined.
			mCodEmpresa = CStr(mvarDset.Fields("lotCodEmpresa").Value)
		End If

		If IsDBNull(mvarDset.Fields("lotCodlotacao").Value) Then 'Null no banco de dados
			mCodLotacao = ""
		Else
			mCodLotacao = CStr(mvarDset.Fields("lotCodlotacao").Value)
        End If

        If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then 'Null no banco de dados
            mlotDenominacao = ""
        Else
            mlotDenominacao = CStr(mvarDset.Fields("lotDenominacao").Value)
        End If

        If IsDBNull(mvarDset.Fields("CodEncargo").Value) Then 'Null no banco de dados
			mCodEncargo = ""
		Else
            mCodEncargo = CStr(mvarDset.Fields("CodEncargo").Value)
        End If

        If IsDBNull(mvarDset.Fields("PercEncargo").Value) Then 'Null no banco de dados
            mPercEncargo = 0
        Else
            ' Numeric columns go through oLib.CR_fFormataValor before being stored in the Double
            ' fields.
            mPercEncargo = oLib.CR_fFormataValor(mvarDset.Fields("PercEncargo").Value)
        End If

        If IsDBNull(mvarDset.Fields("VlrEncargo1").Value) Then 'Null no banco de dados
            mVlrEncargo1 = 0
        Else
            mVlrEncargo1 = oLib.CR_fFormataValor(mvarDset.Fields("VlrEncargo1").Value)
        End If

        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then 'Null no banco de dados
            mDenomEncargo = ""
        Else
            mDenomEncargo = CStr(mvarDset.Fields("cadDenominacao").Value)
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Select Case oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
            ' An answer of 5 resumes at the statement after the failing one, so the remaining
            ' fields still load and Retorno ends at 0.
            Case 5
                Resume Next
        End Select
        mvarRetorno = 2
    End Sub
    Public ReadOnly Property DenomEncargo() As String
        Get
            DenomEncargo = mDenomEncargo
        End Get
    End Property

    ''' <summary>
    ''' Deletes by the three key values without requiring BuscaChave. Retorno is 0 whether or not a
    ''' row matched, because the affected-row count is never checked.
    ''' </summary>
    Public Sub Exclui()

		Dim mvarSQL As String

		mvarSQL = "" 'Instrução SQL

		On Error GoTo TrataErro

		mvarSQL = "DELETE FROM " & mvarBDEsquema & "CES_QL_LOTAC_ENCARGO"
		mvarSQL = mvarSQL & " WHERE "
		mvarSQL = mvarSQL & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
		mvarSQL = mvarSQL & " AND CodLotacao ='" & Replace(mCodLotacao, "'", "''") & "'"
		mvarSQL = mvarSQL & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

		mvarCn.Execute(mvarSQL, , -1)

		mvarRetorno = 0

		'Saída da Função
TrataSaida:
		Exit Sub

TrataErro:

		Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		GoTo TrataSaida
	End Sub

    Public Sub LeProximo()

        ' Errors from MoveNext are ignored here. Callers loop while Retorno stays 0 and stop when
        ' it becomes 1.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()

            If mvarDset.EOF = True Then 'Não existe mais nenhuma Chave5 para as informações passada
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Only the recordset is closed; the connection belongs to the caller through BD and is
        ' left open.
        On Error Resume Next
		If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub
    Public Sub New()
        MyBase.New()
		mvarChaveExiste = False
		mvarBuscaChave = False
        mvarCn = Nothing
		mvarDset = Nothing
		' -1 is the "not informed" value that MontaSet and BuscaChave check for.
		mvarTipoBanco = -1
        mvarBDEsquema = ""
        mCodEmpresa = ""
        mCodLotacao = ""
		mCodEncargo = ""
		mlotDenominacao = ""
		mDenomEncargo = ""
        Class_Initialize_VB6()
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing argument is not consulted; both call paths run the same cleanup.
        Class_Terminate_VB6()
    End Sub
End Class
