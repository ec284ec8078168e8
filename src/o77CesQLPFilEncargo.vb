' Reads and writes rows of CES_QL_FILIAL_ENCARGO, which ties a FILIAL row of a company to a charge
' code with a percentage and a value, over an ADODB connection. The caller sets BD and TipoBanco
' and fills the key properties (CodEmpresa, NroFilial, CodEncargo). MontaSet opens a join of
' FILIAL, CES_QL_FILIAL_ENCARGO and ENCARGOS for the company and copies the first row into the
' private fields through sMoveDados; LeProximo then advances one row per call. For writes,
' BuscaChave must run first to record whether the key exists, and Salva uses that flag to choose
' INSERT or UPDATE; Exclui deletes by the same key. MontaSet, Salva and Exclui report their
' outcome through Retorno and hand errors to oErr.CR_TrataErros.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods

Friend Class o77CesQLPFilEncargo
	Implements System.IDisposable

	'*** Atributos de Propriedades/Métodos de Classe ***
	'-------------------------------------------------------------

	Private mvarChaveExiste As Boolean = False 'local copy
	''' <summary>
	''' Only a BuscaChave that completes sets this True, and Salva refuses to run until it is;
	''' nothing resets it afterwards, so later Salva calls reuse the last key check stored in
	''' mvarChaveExiste.
	''' </summary>
	Private mvarBuscaChave As Boolean = False 'local copy
	Private mvarCn As ADODB.Connection = Nothing 'local copy
	''' <summary>
	''' Opened by MontaSet and walked by LeProximo; a previous one is closed before each new
	''' MontaSet and again on Dispose.
	''' </summary>
	Private mvarDset As ADODB.Recordset = Nothing 'local copy
	''' <summary>
	''' Values set here: 0 success, 1 no row or query translation failed, 2 error or missing setup,
	''' 15 and 45 from the key checks in Salva.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' Controls the ORDER BY in MontaSet; assigning BD turns it on.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short ' cod da lista, ordem desejada
    ''' <summary>
    ''' While it stays -1, MontaSet and BuscaChave show a message and stop before touching the
    ''' database.
    ''' </summary>
    Private mvarTipoBanco As Short = -1 ' 1=Access, 2=Oracle, 3-SQLServer
	Private mvarBDEsquema As String = ""
	Private mvarNroRegs As Integer


	'==================================================================
	' INICIO DECLARACAO DE VARIAVEIS PARA CADA ATRIBUTO DO Objeto
	'-------------------------------------------------------------
    'ATENCAO:  Os tipos devem bater com as definicoes da tabela
    '          Rotina util: oLog.CR_GeraCodigosVariaveis

    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mCodEncargo As String = ""
    Private mPercEncargo As Double
    Private mVlrEncargo1 As Double
    Private mVlrEncargo2 As Double
    Private mVlrEncargo3 As Double
    Private mlotDenominacao As String = ""
    Private mHabilitado As Short
    Private mDenomEncargo As String = ""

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

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mlotDenominacao
        End Get
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a string but stored as Short through CShort, so "12" becomes 12 and a non-numeric
    ''' value raises a conversion error in the caller.
    ''' </summary>
    Public Property NroFilial() As String
        Get
            NroFilial = CStr(mNroFilial)
        End Get
        Set(ByVal Value As String)
            mNroFilial = CShort(Value)
        End Set
    End Property

    ''' <summary>
    ''' Stored as Short; a value of 0 adds the filHabilitado filter in MontaSet.
    ''' </summary>
    Public Property Habilitado() As String
        Get
            Habilitado = CStr(mHabilitado)
        End Get
        Set(ByVal Value As String)
            mHabilitado = CShort(Value)
        End Set
    End Property

	'==================================================================
	' FINAL DECLARACAO DE VARIAVEIS
	'-------------------------------------------------------------

	'==================================================================
	' METODOS DE CONTROLE DO OBJETO (Set/Get/Sub/Hide)

	Public Property BD() As ADODB.Connection
		Get 
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Any new connection re-enables ordering, so TotalSet must be written as False after
			' BD to get unordered results.
			mvarTotalSet = True
		End Set
	End Property

	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property

	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mvarOrdemSet = Value
		End Set
	End Property

	Public WriteOnly Property BDEsquema() As String
		Set(ByVal Value As String)
            mvarBDEsquema = ""
		End Set
	End Property

	''' <summary>
	''' Needs BD and TipoBanco; on success the first row is already loaded into the properties and
	''' Retorno is 0.
	''' </summary>
	Public Sub MontaSet()
		'Função que atualiza mvarDset com as informações
		'da tabela de banco de dados
		Dim lngResp As Integer
		Dim strsql As String = ""

		' A missing connection or database type sets Retorno 2 without running any query.
		If mvarCn Is Nothing Then
            MsgBox6("oExpLotacSIE:Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
		Else
			If mvarTipoBanco = - 1 Then
                MsgBox6("oExpLotacSIE:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: MontaSet")
				mvarRetorno = 2
			Else
				On Error GoTo TrataErro
				' Closes the recordset of an earlier call so that repeated MontaSet calls do not
				' leave it open.
				If Not mvarDset Is Nothing Then
					mvarDset.Close()
					mvarDset = Nothing
				End If

                ' The text carries markers that oSQL.CR_Traduz rewrites for the configured
                ' database; only its generated SQL is executed.
                strsql = "SELECT *"
                strsql = strsql & " FROM "
                strsql = strsql & "(("
                strsql = strsql & "FILIAL LEFT JOIN CES_QL_FILIAL_ENCARGO ON "
                strsql = strsql & "FILIAL.filNroFilial = CES_QL_FILIAL_ENCARGO.NroFilial NULL"
                strsql = strsql & " AND "
                strsql = strsql & "FILIAL.filCodEmpresa = CES_QL_FILIAL_ENCARGO.CodEmpresa NULL"
                strsql = strsql & ")"
                strsql = strsql & "LEFT JOIN ENCARGOS ON "
                strsql = strsql & "CES_QL_FILIAL_ENCARGO.CodEncargo = ENCARGOS.cadCodDetAssunto NULL"
                strsql = strsql & ")"
                strsql = strsql & " WHERE FILIAL.filCodEmpresa = $[" & mCodEmpresa & "]"
                ' With mHabilitado 0 only rows whose filHabilitado matches the translated value or
                ' is null are kept; any other value returns every FILIAL row of the company.
                If mHabilitado = 0 Then
                    strsql = strsql & " AND "
                    strsql = strsql & " (filHabilitado = %0 OR filHabilitado Is Null)"
                End If

                If mvarTotalSet Then
                    strsql = strsql & " ORDER BY FILIAL.filNroFilial, CodEncargo ASC"
                End If

                ' If translation fails the message comes from oSQL.CR_MsgErro and Retorno becomes
                ' 1, not 2.
                If oSQL.CR_Traduz(strsql, False) Then
                    mvarDset = mvarCn.Execute(oSQL.CR_SQLGerado)
                Else
                    oErr.CR_TrataErros(Err.Number, oSQL.CR_MsgErro, 0, "Método: MontaSet")
                    mvarRetorno = 1
                    Exit Sub
                End If

				' An empty result sets Retorno 1 and leaves the properties holding whatever values
				' they had before.
				If mvarDset.EOF Then
					mvarRetorno = 1
					Exit Sub
				Else
					sMoveDados()
				End If

			End If 
		End If

		Exit Sub
TrataErro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub

    ''' <summary>
    ''' Checks the full key (company, NroFilial, charge code) and stores the answer for Salva; it
    ''' needs a connection in BD, since a missing one makes Execute fail and ends in the handler.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        'Função que verifica a existência da linha de poder no BD.
        Dim lngResp As Integer
        Dim strsql As String = ""
        Dim rs As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            MsgBox6("oExpLotacSIE:Tipo do Banco de Dados não informado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro
        strsql = "SELECT * FROM CES_QL_FILIAL_ENCARGO"
        strsql = strsql & " WHERE "
        ' Single quotes are doubled so the value stays one SQL literal, e.g. A'B is sent as
        ' 'A''B'.
        strsql = strsql & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
        strsql = strsql & " AND NroFilial =" & mNroFilial
        strsql = strsql & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

        rs = mvarCn.Execute(strsql)

        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

TrataErro_Resume:

        ' Reached from both the normal path and the handler; the Nothing check covers the case
        ' where Execute failed before rs was assigned.
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing

        Exit Function

TrataErro:

        ' After a failure the key state is marked unknown, so Salva stays blocked until BuscaChave
        ' succeeds.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume TrataErro_Resume

    End Function

	''' <summary>
	''' Relies on the flag set by the last BuscaChave, so the key properties should not change
	''' between the two calls.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		'Função que salva ou grava as informações no Banco de Dados
		Dim strsql As String = ""
		Dim lngModo As Integer

		If Not mvarBuscaChave Then
            MsgBox6("oExpLotacSIE:Método BuscaChave não executado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
		End If

		'Verificação da pModo
		On Error GoTo Salva_TrataErro

		' pModo 1 means insert and needs an absent key; any other pModo means update and needs an
		' existing key. E.g. pModo 1 with an existing key gives Retorno 15, and pModo 2 with no
		' key gives 45, with no SQL run in either case.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				lngModo = 1
			Else
				mvarRetorno = 45
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				mvarRetorno = 15
				Exit Sub
			Else
				lngModo = 0
			End If
		End If

		If lngModo = 1 Then
			'Inclusão
			strsql = "INSERT INTO CES_QL_FILIAL_ENCARGO("
			strsql = strsql & "CodEmpresa," 'Text
			strsql = strsql & "NroFilial," 'Long Integer
			strsql = strsql & "CodEncargo, PercEncargo,VlrEncargo1)"
			strsql = strsql & " VALUES ("

			strsql = strsql & "'" & Replace(mCodEmpresa, "'", "''") & "',"
			strsql = strsql & mNroFilial & ","
			strsql = strsql & "'" & Replace(mCodEncargo, "'", "''") & "',"
            ' Only PercEncargo and VlrEncargo1 are written, each converted for SQL by
            ' oLib.CR_DesformatVlr.
            strsql = strsql & oLib.CR_DesformatVlr(mPercEncargo) & ","
            strsql = strsql & oLib.CR_DesformatVlr(mVlrEncargo1) & ")"

		Else
			'Alteração
			strsql = "UPDATE CES_QL_FILIAL_ENCARGO SET "
            strsql = strsql & "PercEncargo=" & oLib.CR_DesformatVlr(mPercEncargo) & ","
            strsql = strsql & "VlrEncargo1=" & oLib.CR_DesformatVlr(mVlrEncargo1)

			strsql = strsql & " WHERE "
			strsql = strsql & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
            strsql = strsql & " AND NroFilial =" & mNroFilial
            strsql = strsql & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

		End If

		mvarCn.Execute(strsql)

		mvarRetorno = 0

Salva_Fim: 

		Exit Sub

Salva_TrataErro: 

		' A handler result of 4 retries the failing statement; any other result ends with Retorno
		' 2.
		If oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva") = 4 Then
			Resume 
		End If

		mvarRetorno = 2

		Resume Salva_Fim

	End Sub

	'==================================================================
	'   METODOS PRIVADOS PARA MANIPULACAO DAS VARIAVEIS DO OBJETO
	'   SUB sMoveDados E FUNCAO fIniciaToken DEVEM SER AJUSTADAS
	'   PARA CADA NOVO OBJETO
	'-------------------------------------------------------------

	Private Sub sMoveDados()
		'Movimenta dados da tabela do BD para as variáveis
		Dim intContador As Integer

		' Copies the current row into the private fields, turning nulls into empty strings or
		' zeros; returns Retorno 1 with nothing copied when there is no recordset or it is at EOF.
		On Error GoTo MoveDados_TrataErro

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		Else
			If mvarDset.EOF Then
				mvarRetorno = 1
				Exit Sub
			End If
		End If

        If IsDBNull(mvarDset.Fields("filCodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mvarDset.Fields("filCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("filNroFilial").Value) Then
            mNroFilial = ""
        Else
            mNroFilial = mvarDset.Fields("filNroFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("filNomeFilial").Value) Then
            mlotDenominacao = ""
        Else
            mlotDenominacao = mvarDset.Fields("filNomeFilial").Value
        End If

        If IsDBNull(mvarDset.Fields("CodEncargo").Value) Then
            mCodEncargo = ""
        Else
            mCodEncargo = mvarDset.Fields("CodEncargo").Value
        End If

        If IsDBNull(mvarDset.Fields("PercEncargo").Value) Then
            mPercEncargo = 0
        Else
            ' Numeric columns pass through oLib.CR_fFormataValor before being stored as Double.
            mPercEncargo = oLib.CR_fFormataValor(mvarDset.Fields("PercEncargo").Value)
        End If

        If IsDBNull(mvarDset.Fields("VlrEncargo1").Value) Then
            mVlrEncargo1 = 0
        Else
            mVlrEncargo1 = oLib.CR_fFormataValor(mvarDset.Fields("VlrEncargo1").Value)
        End If

        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mDenomEncargo = ""
        Else
            mDenomEncargo = mvarDset.Fields("cadDenominacao").Value
        End If

		mvarRetorno = 0

		Exit Sub

MoveDados_TrataErro: 

		intContador = oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

		' A handler result of 5 resumes at the statement after the failing one, skipping that
		' field and going on with the rest; any other result stops here with Retorno 2 and leaves
		' the remaining fields unread.
		If intContador = 5 Then
			Resume Next
		End If

		mvarRetorno = 2

	End Sub

    Public ReadOnly Property DenomEncargo() As String
        Get
            DenomEncargo = mDenomEncargo
        End Get
    End Property

	''' <summary>
	''' Does not need BuscaChave; it deletes by the current key, and an absent key still ends with
	''' Retorno 0 because the DELETE then matches no row.
	''' </summary>
	Public Sub Exclui()
		Dim strsql As String = ""

		On Error GoTo Exclui_TrataErro

        ' mvarBDEsquema is placed directly before the table name.
        strsql = "DELETE FROM " & mvarBDEsquema & "CES_QL_FILIAL_ENCARGO"
        strsql = strsql & " WHERE "
        strsql = strsql & " CodEmpresa ='" & Replace(mCodEmpresa, "'", "''") & "'"
        strsql = strsql & " AND NroFilial =" & mNroFilial
        strsql = strsql & " AND CodEncargo = '" & Replace(mCodEncargo, "'", "''") & "'"

        mvarCn.Execute(strsql)

        mvarRetorno = 0

Exclui_Fim:

        Exit Sub

Exclui_TrataErro:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Resume Exclui_Fim

    End Sub

	''' <summary>
	''' Runs under On Error Resume Next, so a failing MoveNext or copy is not reported; reaching the
	''' end of the rows gives Retorno 1, which callers can use as a loop stop.
	''' </summary>
	Public Sub LeProximo()
		'Função que executa o MoveNext do recordset mvarDset
		'e movimenta as variáveis com a nova tabela
		On Error Resume Next

		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()

			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				sMoveDados()
			End If
		End If

	End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Errors while closing are ignored so disposal always completes and drops the recordset
    ''' reference.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'Destroy objects
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the open recordset; the connection in BD is left as it is.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked, so both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
