Option Strict Off
Option Explicit On

''' <summary>
''' Class and activity group of a job (CES_CLASSE_CARGO, with the group's name from
''' CES_GRUPO_ATIVIDADE). LocalizaCargo sets Retorno 0 when found, 1 when the job has no class and
''' 2 on error.
''' </summary>
Friend Class o76GrupoClasseCargo
    Implements IDisposable

    ''' <summary>
    ''' Connection supplied by the caller through BD; this class only runs a query on it and never
    ''' opens or closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 means unset, and LocalizaCargo refuses to run until TipoBanco is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Search keys: CodEmpresa and CodCargo fill the two ? placeholders of LocalizaCargo, in that
    ''' order.
    ''' </summary>
    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    ''' <summary>
    ''' Results of LocalizaCargo, read through the read-only properties; they change only when the
    ''' query completes, so after an error some or all of them still hold the previous call's
    ''' values.
    ''' </summary>
    Private mCodClasse As String = ""
    Private mCodGrupo As String = ""
    Private mDenominacao As String = ""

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

    Public ReadOnly Property CodClasse() As String
        Get
            CodClasse = mCodClasse
        End Get
    End Property

    Public ReadOnly Property CodGrupo() As String
        Get
            CodGrupo = mCodGrupo
        End Get
    End Property

    ''' <summary>Name of the group CodGrupo.</summary>
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    Public Sub LocalizaCargo()
        Dim mSQLStr As String = ""
        Dim mDset As ADODB.Recordset
        Dim i As Short

        ' Both checks run before On Error is armed, and each sets Retorno 2 without touching the
        ' result fields.
        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: LocalizaCargo", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: LocalizaCargo", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        ' The LEFT JOIN keeps the class row even when its group has no CES_GRUPO_ATIVIDADE row, in
        ' which case Denominacao comes back Null.
        mSQLStr = "SELECT C.CodGrupo, C.CodClasse, G.Denominacao"
        mSQLStr = mSQLStr & " FROM CES_CLASSE_CARGO C LEFT JOIN CES_GRUPO_ATIVIDADE G"
        mSQLStr = mSQLStr & " ON G.CodEmpresa = C.CodEmpresa AND G.CodGrupo = C.CodGrupo"
        mSQLStr = mSQLStr & " WHERE C.CodEmpresa = ?"
        mSQLStr = mSQLStr & " AND C.CodCargo = ?"
        ' Only the first row is read, so when a job has several classes this ordering picks the
        ' lowest CodGrupo, then the lowest CodClasse: rows (G2, C1) and (G1, C3) yield CodGrupo G1
        ' and CodClasse C3.
        mSQLStr = mSQLStr & " ORDER BY C.CodGrupo, C.CodClasse"
        mDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodCargo)
        ' Clearing the results here stops a job without a class from showing the class found by a
        ' previous call.
        If mDset.EOF Then
            mCodClasse = ""
            mCodGrupo = ""
            mDenominacao = ""
            mvarRetorno = 1
        Else
            ' Concatenating with "" turns a Null field into an empty string, such as Denominacao
            ' when the group is missing.
            mCodGrupo = "" & mDset.Fields("CodGrupo").Value
            mCodClasse = "" & mDset.Fields("CodClasse").Value
            mDenominacao = "" & mDset.Fields("Denominacao").Value
            mvarRetorno = 0
        End If
        ' Only the reference is dropped; the recordset is not closed explicitly here.
        mDset = Nothing
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: LocalizaCargo", 0)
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
