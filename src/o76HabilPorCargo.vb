Option Strict Off
Option Explicit On

''' <summary>
''' Link between a job and a skill/knowledge code (CES_HABIL_CARGO), keyed by CodEmpresa, CodCargo
''' and CodHabilConhecimento. Retorno is 0 on success, 2 on error, 15 when an insert meets an
''' existing key and 45 when an update finds no key.
''' </summary>
Friend Class o76HabilPorCargo
    Implements IDisposable

    ''' <summary>
    ''' Result of the last BuscaChave, True when a row with the three keys exists; Salva chooses
    ''' between 15, 45 and the real write from it.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' True only after a BuscaChave that ran its query, and Salva refuses to write (Retorno 2)
    ''' while it is False; neither flag is cleared by Salva, Exclui or a change of keys, so a later
    ''' Salva reuses that same lookup.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 means unset, and BuscaChave refuses to run until TipoBanco is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' The three keys fill the WHERE placeholders of every statement in the order CodEmpresa,
    ''' CodCargo, CodHabilConhecimento.
    ''' </summary>
    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    Private mCodHabilConhecimento As String = ""
    ''' <summary>
    ''' Written to the Origem column; a value never assigned is 0.
    ''' </summary>
    Private mOrigem As Short

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pVal As ADODB.Connection)
            mvarCn = pVal
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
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

    Public Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
        Set(ByVal Value As String)
            mCodCargo = Value
        End Set
    End Property

    Public Property CodHabilConhecimento() As String
        Get
            CodHabilConhecimento = mCodHabilConhecimento
        End Get
        Set(ByVal Value As String)
            mCodHabilConhecimento = Value
        End Set
    End Property

    ''' <summary>1 = the link came from a job requirement.</summary>
    Public Property Origem() As Short
        Get
            Origem = mOrigem
        End Get
        Set(ByVal Value As Short)
            mOrigem = Value
        End Set
    End Property

    Public Function BuscaChave() As Boolean
        Dim mSQLStr As String = ""
        Dim mDset As ADODB.Recordset
        Dim i As Short

        ' Disarming first means that any failed or skipped lookup leaves Salva refusing to write.
        mvarBuscaChave = False
        BuscaChave = False
        ' BuscaChave never sets Retorno; on these guard paths it shows an error and returns False,
        ' so callers must read the return value instead.
        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        If mvarTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If
        On Error GoTo Erro_Rotina

        mSQLStr = "SELECT Origem FROM CES_HABIL_CARGO"
        mSQLStr = mSQLStr & " WHERE CodEmpresa = ?"
        mSQLStr = mSQLStr & " AND CodCargo = ?"
        mSQLStr = mSQLStr & " AND CodHabilConhecimento = ?"
        mDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodCargo, mCodHabilConhecimento)
        ' Only the presence of a row matters; the Origem value read is not kept.
        mvarChaveExiste = Not mDset.EOF
        BuscaChave = mvarChaveExiste
        ' Only a lookup that ran arms Salva.
        mvarBuscaChave = True
        D_FechaRecordset(mDset)
        mDset = Nothing
        Exit Function

Erro_Rotina:
        ' A query error also returns False, as a missing key does; clearing mvarBuscaChave makes
        ' the next Salva answer 2 instead of inserting.
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mvarBuscaChave = False
        BuscaChave = False
    End Function

    ''' <summary>
    ''' pModo 1 inserts and any other value updates Origem, as decided by the last BuscaChave.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQLStr As String = ""
        Dim i As Short

        ' Salva checks neither the connection nor TipoBanco itself; it relies on a successful
        ' BuscaChave, which required both.
        If Not mvarBuscaChave Then
            i = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        ' Mode and lookup must agree: pModo 1 with the key found gives 15, and pModo 2 with no key
        ' gives 45, both without touching the database.
        If mvarChaveExiste And pModo = 1 Then
            mvarRetorno = 15
            Exit Sub
        End If
        If Not mvarChaveExiste And pModo <> 1 Then
            mvarRetorno = 45
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        If pModo = 1 Then
            mSQLStr = "INSERT INTO CES_HABIL_CARGO (CodEmpresa, CodCargo, CodHabilConhecimento, Origem)"
            mSQLStr = mSQLStr & " VALUES (?, ?, ?, ?)"
            ' The ? placeholders are positional, so the arguments follow the column list; the
            ' value D_fExecutaCmd returns is not used.
            D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodCargo, mCodHabilConhecimento, mOrigem)
        Else
            mSQLStr = "UPDATE CES_HABIL_CARGO SET Origem = ?"
            mSQLStr = mSQLStr & " WHERE CodEmpresa = ?"
            mSQLStr = mSQLStr & " AND CodCargo = ?"
            mSQLStr = mSQLStr & " AND CodHabilConhecimento = ?"
            ' Origem comes first here because its placeholder precedes the WHERE keys in the
            ' statement text.
            D_fExecutaCmd(mvarCn, mSQLStr, mOrigem, mCodEmpresa, mCodCargo, mCodHabilConhecimento)
        End If
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        Dim mSQLStr As String = ""
        Dim i As Short

        ' Exclui needs no BuscaChave and does not check TipoBanco; flags set by an earlier lookup
        ' stay as they were, so a Salva after Exclui still acts on that lookup.
        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: Exclui", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        mSQLStr = "DELETE FROM CES_HABIL_CARGO"
        mSQLStr = mSQLStr & " WHERE CodEmpresa = ?"
        mSQLStr = mSQLStr & " AND CodCargo = ?"
        mSQLStr = mSQLStr & " AND CodHabilConhecimento = ?"
        ' No row count is read, so deleting a key that does not exist still ends with Retorno 0
        ' unless the call raises an error.
        D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodCargo, mCodHabilConhecimento)
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Nothing is held open; the connection assigned through BD stays open for its owner.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
