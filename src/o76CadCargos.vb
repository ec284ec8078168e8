Option Strict Off
Option Explicit On

''' <summary>
''' Job register of a company (CES_CARGO). MontaSet reads the job CodCargo (TotalSet False) or lists
''' the company's jobs (TotalSet True); disabled jobs come only with TodosCargos True. Retorno is 0
''' when a row is loaded, 1 when there is none and 2 on error.
''' </summary>
Friend Class o76CadCargos
    Implements IDisposable

    ''' <summary>
    ''' Connection given through BD. MontaSet stops with Retorno 2 when it is Nothing, before any
    ''' query is built.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result set of the last MontaSet. Only its first row is copied into the output fields, and
    ''' nothing in this class moves past that row.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Every exit path of MontaSet assigns it, so it always reflects the latest call.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' Defaults to False, so an untouched instance reads the single job named by CodCargo.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Defaults to False, which adds the Habilitado filter and hides disabled jobs.
    ''' </summary>
    Private mvarTodosCargos As Boolean
    ''' <summary>
    ''' -1 means unset, and MontaSet refuses to run until TipoBanco is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private mCodEmpresa As String = ""
    ''' <summary>
    ''' Input key when TotalSet is False. sMoveDados overwrites it with the loaded row, so in list
    ''' mode it ends up holding the lowest job code of the company.
    ''' </summary>
    Private mCodCargo As String = ""
    ''' <summary>
    ''' Output only. It is not cleared when MontaSet returns 1 or 2, so it keeps the value of an
    ''' earlier successful read.
    ''' </summary>
    Private mDenominacao As String = ""
    Private mCodCBO As String = ""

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

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    Public WriteOnly Property TodosCargos() As Boolean
        Set(ByVal Value As Boolean)
            mvarTodosCargos = Value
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

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    Public ReadOnly Property CodCBO() As String
        Get
            CodCBO = mCodCBO
        End Get
    End Property

    Public Sub MontaSet()
        Dim mSQLStr As String = ""
        Dim i As Short

        ' Both guards run before On Error is armed, so they report fixed message codes instead of
        ' going to Erro_Rotina.
        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        ' Drops the previous set first. If the query then raises, mvarDset stays Nothing.
        mvarDset = Nothing
        mSQLStr = "SELECT CodCargo, Denominacao, CodCBO FROM CES_CARGO"
        mSQLStr = mSQLStr & " WHERE CodEmpresa = ?"
        ' Habilitado 0 or NULL is an enabled job.
        If Not mvarTodosCargos Then
            mSQLStr = mSQLStr & " AND (Habilitado = 0 OR Habilitado IS NULL)"
        End If
        ' Parameters bind by position. List mode sends only CodEmpresa, and single mode appends
        ' CodCargo for the second placeholder.
        If mvarTotalSet Then
            ' Sorting puts the lowest CodCargo first, and that is the row sMoveDados loads.
            mSQLStr = mSQLStr & " ORDER BY CodCargo"
            mvarDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa)
        Else
            mSQLStr = mSQLStr & " AND CodCargo = ?"
            mvarDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodCargo)
        End If
        ' An empty set returns 1 without touching the output fields.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    Private Sub sMoveDados()
        Dim i As Short

        On Error GoTo Erro_Rotina
        ' Prefixing "" turns a NULL column into an empty string instead of raising.
        mCodCargo = "" & mvarDset.Fields("CodCargo").Value
        mDenominacao = "" & mvarDset.Fields("Denominacao").Value
        mCodCBO = "" & mvarDset.Fields("CodCBO").Value
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        mvarDset = Nothing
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
    ''' Only the result set is released; the connection assigned through BD stays open for its owner.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
