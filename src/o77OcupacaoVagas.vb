' Reads and writes rows of CES_QL_VAGA_OCUPACAO, each linking a company, a vacancy number, a
' competence value and a person with an occupation date. Callers set BDConexao and BDClasse and
' fill the key properties. MontaSet then opens a joined recordset, sMoveDados copies its current
' row into the fields, and LeProximo walks the rows. Salva needs BuscaChave first, because it
' chooses between insert and update from the key-exists flag that BuscaChave records. MontaSet,
' Salva, Exclui and LeProximo report through Retorno: 0 for success, 1 for no row or end of data,
' and 2 for an error already shown through CR77Lib.oErr.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods

Friend Class o77OcupacaoVagas
	Implements IDisposable
	
	Private Const ctObj As String = "o77OcupacaoVagas"
	
	''' <summary>
	''' Set by BuscaChave to whether a row with the current four-part key exists; Salva reads it to
	''' decide between INSERT and UPDATE.
	''' </summary>
	Private mChaveExiste As Boolean = False
	''' <summary>
	''' Becomes True only after a BuscaChave query completes. Salva refuses to run with error 1024
	''' while it is False.
	''' </summary>
	Private mBuscaChave As Boolean = False
	Private mCnx As ADODB.Connection = Nothing
    Private mDset As ADODB.Recordset = Nothing
	Private mRetorno As Short
	''' <summary>
	''' When False, MontaSet filters on the full key and returns a single occupation. When True, it
	''' returns every occupation of the vacancy.
	''' </summary>
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	''' <summary>
	''' The value -1 means BDClasse was never set, and MontaSet, BuscaChave and GeraVaga stop with
	''' error 1020 until it is.
	''' </summary>
	Private mTipoBanco As Short = -1
	
	
	Private mCodEmpresa As String = ""
	Private mNroVaga As Integer
	Private mCompetencia As Integer
	Private mCodPessoa As Integer
	''' <summary>
	''' Holds the date read from the row, or "" when the column is NULL. Salva writes NULL back for
	''' both the empty and the non-date case.
	''' </summary>
	Private mDataOcupacao As Object
	
	Private mMatricula As Integer
	Private mNomeColaborador As String = ""
	Private mUltSituacao As String = ""
	Private mDataRescisao As Object
	
	Public Property CodEmpresa() As String
		Get 
			CodEmpresa = mCodEmpresa
		End Get
		
		Set(ByVal Value As String) 
			mCodEmpresa = Value
		End Set
	End Property
	
	Public ReadOnly Property UltSituacao() As String
		Get 
			UltSituacao = mUltSituacao
		End Get
	End Property
	
    Public ReadOnly Property NomeColaborador() As String
        Get
            NomeColaborador = mNomeColaborador
        End Get
    End Property
	
    Public Property NroVaga() As Integer
        Get
            NroVaga = mNroVaga
        End Get
        Set(ByVal value As Integer)
            mNroVaga = value
        End Set
	End Property
	
	Public ReadOnly Property Matricula() As Integer
		Get 
			Matricula = mMatricula
		End Get
	End Property
	
	Public Property Competencia() As Integer
		Get 
			Competencia = mCompetencia
		End Get
		
		Set(ByVal Value As Integer) 
            mCompetencia = Value
		End Set
	End Property
	
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
        Set(ByVal value As Integer)
            mCodPessoa = value
        End Set
	End Property
	
	Public Property DataOcupacao() As Object
		Get 
			DataOcupacao = mDataOcupacao
		End Get
		
		Set(ByVal Value As Object) 
			mDataOcupacao = Value
		End Set
	End Property
	
	Public ReadOnly Property DataRescisao() As Object
		Get 
			DataRescisao = mDataRescisao
		End Get
	End Property
	
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also switches on total mode. A caller who wants a single-key
            ' MontaSet must set TotalSet to False after BDConexao, not before.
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
	
	Public Sub MontaSet()
		On Error GoTo Trata_Erro_MontaSet
		
		Dim sSQL As String 
		
		sSQL = vbNullString
		
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
			mRetorno = 2
			Exit Sub
		End If 
		
		' Closes any recordset from an earlier call before a new one is opened, so repeated
		' MontaSet calls do not keep old cursors.
		D_FechaRecordset(mDset)
		mDset = Nothing
        mDset = New ADODB.Recordset
		
		' The SQL text carries $[, % and @ prefixed markers, which CR77Lib.oSQL.CR_Traduz turns
		' into CR_SQLGerado. Only the translated text is executed.
		sSQL = "SELECT V.*, MATRICULA_EXTERNA.*,PESSOA_FIS_FUNC.pffDtRescisao"
		sSQL = sSQL & " FROM CES_QL_VAGA_OCUPACAO V, MATRICULA_EXTERNA,PESSOA_FIS_FUNC"
		
		sSQL = sSQL & " WHERE V.CodEmpresa =$[" & mCodEmpresa & "]"
		sSQL = sSQL & " AND V.NroVaga = %" & mNroVaga
		' Both conditions join the occupation to MATRICULA_EXTERNA and PESSOA_FIS_FUNC through the
		' person code. An occupation without matching rows in both tables is not returned.
		sSQL = sSQL & " AND V.CodPessoa = mteCodPessoa"
		sSQL = sSQL & " AND V.CodPessoa = pffCodPessoa"
		
		If mTotalSet = False Then
			sSQL = sSQL & " AND V.Competencia = %" & mCompetencia
			sSQL = sSQL & " AND V.CodPessoa = %" & mCodPessoa
		Else
			' This is a nonzero test. Competencia 0 adds no filter, so all competences are
			' returned. Competencia 5 keeps rows with Competencia up to and including 5.
			If mCompetencia Then
				sSQL = sSQL & " AND V.Competencia <= %" & mCompetencia
			End If
		End If
		
		' Rows are grouped by vacancy, with the most recent occupation of each vacancy first.
		sSQL = sSQL & " ORDER BY V.NroVaga ASC, V.DataOcupacao DESC"
		
		'Resolve a SQL
        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

		' An empty result leaves the fields holding their previous values and only sets Retorno to
		' 1.
		If mDset.EOF Then
			mRetorno = 1
		Else
			Call sMoveDados()
		End If
		
		Exit Sub
		
Trata_Erro_MontaSet: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
		mRetorno = 2
	End Sub
	
    ''' <summary>
    ''' Checks whether a row exists with the current CodEmpresa, NroVaga, Competencia and CodPessoa.
    ''' It returns the answer and also stores it for Salva. It does not change Retorno.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo Trata_Erro
        Dim sSQL As String


        sSQL = vbNullString
        ' The flags are cleared first, so a lookup that fails or exits early leaves Salva blocked.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        sSQL = "SELECT * FROM CES_QL_VAGA_OCUPACAO"

        sSQL = sSQL & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND NroVaga = %" & mNroVaga
        sSQL = sSQL & " AND Competencia = %" & mCompetencia
        sSQL = sSQL & " AND CodPessoa = %" & mCodPessoa
        Dim Ds As ADODB.Recordset

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                Ds = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                GoTo Fim
            End If
        End With

        If Ds.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' This line is skipped when translation fails, because that path jumps straight to Fim.
        mBuscaChave = True

Fim:
        D_FechaRecordset(Ds)
        Ds = Nothing

        Exit Function

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Fim

    End Function
    ''' <summary>
    ''' Returns the next free vacancy number for the given company, computed as the highest NroVaga
    ''' in CES_QL_VAGA plus 1. It returns 0 when the query cannot run or raises an error.
    ''' </summary>
    Public Function GeraVaga(ByVal pCodEmpresa As String) As Integer
        On Error GoTo Trata_Erro
        Dim sSQL As String


        sSQL = vbNullString

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: GeraVaga", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: GeraVaga", 1)
            Exit Function
        End If

        sSQL = "SELECT  MAX(NroVaga) AS N"
        sSQL = sSQL & " FROM CES_QL_VAGA"
        sSQL = sSQL & " WHERE CodEmpresa=$[" & pCodEmpresa & "]"

        Dim Ds As ADODB.Recordset

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                Ds = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: GeraVaga", 0)
                GoTo Fim
            End If
        End With

        If Not Ds.EOF Then
            ' Prefixing "0" makes a NULL maximum compare as 0, so a company with no vacancies gets
            ' 1. A maximum of 7 becomes "07", which is not 0, so the result is 8.
            If 0 & Ds.Fields("n").Value = 0 Then
                GeraVaga = 1
            Else
                GeraVaga = Ds.Fields("n").Value + 1
            End If
        Else
            GeraVaga = 1
        End If

Fim:
        D_FechaRecordset(Ds)
        Ds = Nothing

        Exit Function

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: GeraVaga", 0)
        mBuscaChave = False
        GeraVaga = 0
        Resume Fim

    End Function
	
	''' <summary>
	''' Inserts or updates the current key's row, depending on pModo and the flag left by the last
	''' BuscaChave.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		On Error GoTo Cria_Registro
		
		Dim sSQL As String 
		
		sSQL = vbNullString
		
		If mBuscaChave = False Then
			Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		Dim iModo As Short
		' pModo 1 with an absent key inserts, and any other pModo with an existing key updates.
		' Inserting an existing key is refused with error 15, and updating a missing key is
		' refused with error 45. Both set Retorno to 2.
		If mChaveExiste = False Then
			If pModo = 1 Then
				iModo = 1
			Else
				Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
				mRetorno = 2
				Exit Sub
			Else
				iModo = 0
			End If
		End If
' The error handler can resume here to rebuild and resend the statement.
Monta_SQL:
        If iModo = 1 Then
            sSQL = "INSERT INTO CES_QL_VAGA_OCUPACAO("
            sSQL = sSQL & "CodEmpresa,"
            sSQL = sSQL & "NroVaga,"
            sSQL = sSQL & "Competencia,"
            sSQL = sSQL & "CodPessoa,"
            sSQL = sSQL & "DataOcupacao)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "$[" & mCodEmpresa & "],"
            sSQL = sSQL & "%" & mNroVaga & ","
            sSQL = sSQL & "%" & mCompetencia & ","
            sSQL = sSQL & "%" & mCodPessoa & ","
            ' An empty or blank date is inserted as NULL. Any other value goes into the @ marker
            ' unchecked.
            If Trim(mDataOcupacao & "") = "" Then
                sSQL = sSQL & "NULL)"
            Else
                sSQL = sSQL & "@" & mDataOcupacao & ")"
            End If
        Else
            sSQL = "UPDATE CES_QL_VAGA_OCUPACAO SET "
            ' An update stores NULL for any value IsDate6 does not accept. It only changes
            ' DataOcupacao and never the key columns.
            If IsDate6(mDataOcupacao) = False Then
                sSQL = sSQL & "DataOcupacao = NULL"
            Else
                sSQL = sSQL & "DataOcupacao = @" & mDataOcupacao
            End If
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
            sSQL = sSQL & " AND NroVaga = %" & mNroVaga
            sSQL = sSQL & " AND Competencia = %" & mCompetencia
            sSQL = sSQL & " AND CodPessoa = %" & mCodPessoa
        End If


        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

		mRetorno = 0
		
Finaliza: 
		Exit Sub
Cria_Registro: 
		' When CR_ExibeErros returns 4, the statement is built and executed again. Any other
		' result ends with Retorno 2.
		If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
			Resume Monta_SQL
		End If
		mRetorno = 2
		Resume Finaliza
	End Sub
	
	''' <summary>
	''' Copies the current recordset row into the fields, turning NULL numbers into 0 and NULL text
	''' or dates into "".
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo Trata_Erro 
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		End If
		
		If mDset.EOF Then
			mRetorno = 1
			Exit Sub
		End If
        ' The key fields are overwritten too. After a total-mode MontaSet or LeProximo, a
        ' following BuscaChave, Salva or Exclui acts on the row last read.
        If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
        End If
        If IsDBNull(mDset.Fields("NroVaga").Value) Then
            mNroVaga = 0
        Else
            mNroVaga = mDset.Fields("NroVaga").Value
        End If

        If IsDBNull(mDset.Fields("Competencia").Value) Then
            mCompetencia = 0
        Else
            mCompetencia = mDset.Fields("Competencia").Value
        End If

        If IsDBNull(mDset.Fields("CodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = mDset.Fields("CodPessoa").Value
        End If

        If IsDBNull(mDset.Fields("DataOcupacao").Value) Then
            mDataOcupacao = ""
        Else
            mDataOcupacao = mDset.Fields("DataOcupacao").Value
        End If
		
        If IsDBNull(mDset.Fields("mteNroMatrExterno").Value) Then
            mMatricula = 0
        Else
            mMatricula = mDset.Fields("mteNroMatrExterno").Value
        End If

        If IsDBNull(mDset.Fields("mteNomeExtenso").Value) Then
            mNomeColaborador = ""
        Else
            mNomeColaborador = mDset.Fields("mteNomeExtenso").Value
        End If

        If IsDBNull(mDset.Fields("mteUltSituacao").Value) Then
            mUltSituacao = ""
        Else
            mUltSituacao = mDset.Fields("mteUltSituacao").Value
        End If

        If IsDBNull(mDset.Fields("pffDtRescisao").Value) Then
            mDataRescisao = ""
        Else
            mDataRescisao = mDset.Fields("pffDtRescisao").Value
        End If
		
		mRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
		mRetorno = 2
	End Sub
	
    ''' <summary>
    ''' Deletes the row matching the current four-part key. Unlike Salva, it does not need
    ''' BuscaChave first.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro
        Dim sSQL As String


        sSQL = "DELETE FROM CES_QL_VAGA_OCUPACAO"

        sSQL = sSQL & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
        sSQL = sSQL & " AND NroVaga = %" & mNroVaga
        sSQL = sSQL & " AND Competencia = %" & mCompetencia
        sSQL = sSQL & " AND CodPessoa = %" & mCodPessoa

        With CR77Lib.oSQL
            If .CR_Traduz(sSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

        Exit Sub

Trata_Erro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub
	
	
	''' <summary>
	''' Errors here are ignored. Retorno becomes 1 when there is no recordset or the cursor passes
	''' the last row, and otherwise takes its value from sMoveDados.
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
		Else
			Call sMoveDados()
		End If
	End Sub
	
    Private Sub Class_Initialize_VB6()
    End Sub


    ''' <summary>
    ''' Closes the recordset and drops the references; the connection is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        
        D_FechaRecordset(mDset)
        mDset = Nothing

        mCnx = Nothing

    End Sub
	
    Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Only the recordset is released. The connection passed through BDConexao stays open and
    ''' remains the caller's to close.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted, so the same cleanup runs whichever way this is reached.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
