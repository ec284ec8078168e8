Option Strict Off
Option Explicit On

''' <summary>
''' Requirements of a job (CES_CARGO_REQUISITO): factor, grade, weight, points, required flag and
''' accepted gap, keyed by CodEmpresa, CodCargo, CodGrupoFator, CodFator and NroGrau.
''' MontaSet with TotalSet True lists the job's requirements (only of CodGrupoFator when TotalGrp is
''' True); with TotalSet False it reads the one keyed row. Retorno is 0 when a row is loaded or a
''' write succeeded, 1 when there is no row, 2 on error, 15 when an insert meets an existing key and
''' 45 when an update finds no key.
''' </summary>
Friend Class o76CargoRequisitos
    Implements System.IDisposable

    ''' <summary>
    ''' Outcome of the last BuscaChave. Salva reads it to reject an insert over an existing key (15)
    ''' or an update of a missing one (45).
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after a BuscaChave that reached the database without error. Salva refuses with
    ''' message 1024 while it is False, and Salva itself never resets it.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Set opened by MontaSet and walked by LeProximo. BuscaChave uses its own temporary set, so a
    ''' lookup does not disturb this one.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing

    Private mRetorno As Short
    Private mTotalSet As Boolean
    ''' <summary>
    ''' Read only when mTotalSet is True. In single-row mode CodGrupoFator is filtered anyway.
    ''' </summary>
    Private mTotalGrp As Boolean

    ''' <summary>
    ''' -1 means BDClasse was never set. MontaSet and BuscaChave refuse to run in that state.
    ''' </summary>
    Private mTipoBanco As Short = -1

    ''' <summary>
    ''' The five key fields, CodEmpresa through NroGrau, feed MontaSet, BuscaChave, Salva and Exclui
    ''' as query parameters, and sMoveDados overwrites them with each loaded row.
    ''' </summary>
    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    Private mCodGrupoFator As String = ""
    Private mCodFator As String = ""
    Private mNroGrau As Short
    Private mPesoFator As Double
    Private mNroPontosGrau As Double
    Private mExigivel As Short
    Private mGapAceito As Double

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

    Public Property NroGrau() As Short
        Get
            NroGrau = mNroGrau
        End Get
        Set(ByVal Value As Short)
            mNroGrau = Value
        End Set
    End Property

    ''' <summary>Weight of the factor, as a percentage.</summary>
    Public Property PesoFator() As Double
        Get
            PesoFator = mPesoFator
        End Get
        Set(ByVal Value As Double)
            mPesoFator = Value
        End Set
    End Property

    Public Property NroPontosGrau() As Double
        Get
            NroPontosGrau = mNroPontosGrau
        End Get
        Set(ByVal Value As Double)
            mNroPontosGrau = Value
        End Set
    End Property

    ''' <summary>1 = required, 0 = desirable.</summary>
    Public Property Exigivel() As Short
        Get
            Exigivel = mExigivel
        End Get
        Set(ByVal Value As Short)
            mExigivel = Value
        End Set
    End Property

    Public Property GapAceito() As Double
        Get
            GapAceito = mGapAceito
        End Get
        Set(ByVal Value As Double)
            mGapAceito = Value
        End Set
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
            ' Assigning the connection also switches on list mode, so TotalSet False must be set
            ' after BDConexao to get a single-row read.
            mTotalSet = True
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            ' Any value other than -1 lets MontaSet and BuscaChave run. The value itself is not
            ' read elsewhere in this class.
            mTipoBanco = Value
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

    Public WriteOnly Property TotalGrp() As Boolean
        Set(ByVal Value As Boolean)
            mTotalGrp = Value
        End Set
    End Property

    ''' <summary>
    ''' Opens the result set and loads its first row.
    ''' </summary>
    Public Sub MontaSet()
        ' The handler is armed first, but the two guards below report their own message codes and
        ' exit before any query runs.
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

        ' Closes the set of an earlier MontaSet before replacing it. If the new query raises,
        ' mDset stays Nothing and LeProximo then returns 1.
        D_FechaRecordset(mDset)
        mDset = Nothing
        mSql = "SELECT * FROM CES_CARGO_REQUISITO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        ' Three shapes, with parameters bound by position. TotalSet and TotalGrp True send
        ' company, job and group (3 values). TotalSet True alone sends company and job (2).
        ' TotalSet False sends all five key values.
        If mTotalSet Then
            If mTotalGrp Then
                mSql = mSql & " AND CodGrupoFator = ?"
                ' The ordering makes LeProximo visit rows grouped by factor group, then by factor,
                ' with grades rising.
                mSql = mSql & " ORDER BY CodGrupoFator, CodFator, NroGrau"
                mDset = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mCodGrupoFator)
            Else
                mSql = mSql & " ORDER BY CodGrupoFator, CodFator, NroGrau"
                mDset = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo)
            End If
        Else
            mSql = mSql & " AND CodGrupoFator = ?"
            mSql = mSql & " AND CodFator = ?"
            mSql = mSql & " AND NroGrau = ?"
            mDset = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mCodGrupoFator, mCodFator, mNroGrau)
        End If

        ' No matching row gives 1 and leaves every property with its previous value.
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If

        ' The first row is loaded now. Later rows need LeProximo.
        Call sMoveDados()
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' True when the keyed row exists. A lookup that ran arms Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim mDsetTemp As ADODB.Recordset
        Dim i As Short

        ' Cleared first, so a lookup that exits early or raises leaves Salva disarmed.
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

        ' Only existence matters, so one column is enough.
        mSql = "SELECT CodFator FROM CES_CARGO_REQUISITO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        mSql = mSql & " AND CodGrupoFator = ?"
        mSql = mSql & " AND CodFator = ?"
        mSql = mSql & " AND NroGrau = ?"
        mDsetTemp = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mCodGrupoFator, mCodFator, mNroGrau)

        ' Any row at all means the key exists. The rows are not counted.
        mChaveExiste = Not mDsetTemp.EOF
        BuscaChave = mChaveExiste
        mBuscaChave = True
        ' The temporary set is closed here, and the connection stays open.
        D_FechaRecordset(mDsetTemp)
        mDsetTemp = Nothing
        Exit Function

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False

    End Function

    ''' <summary>
    ''' pModo 1 inserts (the key must not exist, else Retorno 15); any other value updates (the key
    ''' must exist, else Retorno 45). The caller shows those two codes.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim i As Short

        ' No connection check is made here. mBuscaChave only becomes True after BuscaChave has
        ' queried through mCnx.
        If mBuscaChave = False Then
            i = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Example: pModo 1 with the key found gives 15, and pModo 2 with the key missing gives 45.
        ' pModo 1 with the key missing and pModo 2 with it found both fall through to the write.
        If mChaveExiste And pModo = 1 Then
            mRetorno = 15
            Exit Sub
        End If
        If Not mChaveExiste And pModo <> 1 Then
            mRetorno = 45
            Exit Sub
        End If

        If pModo = 1 Then
            mSql = "INSERT INTO CES_CARGO_REQUISITO ("
            mSql = mSql & "CodEmpresa, CodCargo, CodGrupoFator, CodFator, NroGrau,"
            mSql = mSql & " PesoFator, NroPontosGrau, Exigivel, GapAceito)"
            mSql = mSql & " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)"
            ' The nine values follow the column list order exactly, since placeholders bind by
            ' position.
            D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mCodGrupoFator, mCodFator, mNroGrau, mPesoFator, mNroPontosGrau, mExigivel, mGapAceito)
        Else
            mSql = "UPDATE CES_CARGO_REQUISITO SET "
            mSql = mSql & "PesoFator = ?, NroPontosGrau = ?, Exigivel = ?, GapAceito = ?"
            mSql = mSql & " WHERE CodEmpresa = ?"
            mSql = mSql & " AND CodCargo = ?"
            mSql = mSql & " AND CodGrupoFator = ?"
            mSql = mSql & " AND CodFator = ?"
            mSql = mSql & " AND NroGrau = ?"
            ' The four SET values come before the five key values, matching the order of the
            ' placeholders.
            D_fExecutaCmd(mCnx, mSql, mPesoFator, mNroPontosGrau, mExigivel, mGapAceito, mCodEmpresa, mCodCargo, mCodGrupoFator, mCodFator, mNroGrau)
        End If
        ' 0 means the command ran without raising. The count of affected rows is not checked.
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Salva", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row named by the five key properties. Unlike MontaSet it needs no BDClasse and
    ''' no prior BuscaChave, and a key with no row still returns 0.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim i As Short

        If mCnx Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: Exclui", 1)
            mRetorno = 2
            Exit Sub
        End If

        mSql = "DELETE FROM CES_CARGO_REQUISITO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        mSql = mSql & " AND CodGrupoFator = ?"
        mSql = mSql & " AND CodFator = ?"
        mSql = mSql & " AND NroGrau = ?"
        D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mCodGrupoFator, mCodFator, mNroGrau)
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    Private Sub sMoveDados()
        On Error GoTo ConfiguraErro

        Dim i As Short

        ' The key fields are reloaded from the row as well. After each list step the key
        ' properties point at the current row, so a following BuscaChave, Salva or Exclui targets
        ' it.
        mCodEmpresa = "" & mDset.Fields("CodEmpresa").Value
        mCodCargo = "" & mDset.Fields("CodCargo").Value
        mCodGrupoFator = "" & mDset.Fields("CodGrupoFator").Value
        mCodFator = "" & mDset.Fields("CodFator").Value
        ' A NULL numeric column becomes 0 instead of raising on the conversion.
        mNroGrau = If(IsDBNull(mDset.Fields("NroGrau").Value), 0, CShort(mDset.Fields("NroGrau").Value))
        mPesoFator = If(IsDBNull(mDset.Fields("PesoFator").Value), 0, CDbl(mDset.Fields("PesoFator").Value))
        mNroPontosGrau = If(IsDBNull(mDset.Fields("NroPontosGrau").Value), 0, CDbl(mDset.Fields("NroPontosGrau").Value))
        mExigivel = If(IsDBNull(mDset.Fields("Exigivel").Value), 0, CShort(mDset.Fields("Exigivel").Value))
        mGapAceito = If(IsDBNull(mDset.Fields("GapAceito").Value), 0, CDbl(mDset.Fields("GapAceito").Value))
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances and loads the next row. mRetorno becomes 1 at the end or when no set is open.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors are ignored here. sMoveDados has its own handler, which sets 2.
        On Error Resume Next
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        ' Moving past the last row gives 1 and keeps the last loaded values.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    Private Sub Class_Terminate_VB6()
        ' Errors are ignored, so teardown proceeds even when mDset was never opened.
        On Error Resume Next
        D_FechaRecordset(mDset)
        mDset = Nothing
        ' After this, MontaSet, BuscaChave and Exclui report message 1002 until BDConexao is set
        ' again, which also turns list mode back on.
        mCnx = Nothing
    End Sub

    Public Sub New()
        Call Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Only drops the references held here. The connection passed through BDConexao is not closed.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Call Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class
