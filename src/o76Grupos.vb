Option Strict Off
Option Explicit On

''' <summary>
''' Activity groups of a company (CES_GRUPO_ATIVIDADE). MontaSet lists every group of CodEmpresa
''' (TotalSet True) or reads the one group CodGrupo (TotalSet False); LeProximo moves on. Retorno
''' is 0 when a row is loaded, 1 when there is none and 2 on error.
''' </summary>
Friend Class o76Grupos
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result set of the last MontaSet, kept open between calls so that LeProximo can walk it;
    ''' Class_Terminate drops it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' True lists every group of the company and False reads only CodGrupo; assigning BD sets it
    ''' back to True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' -1 means unset, and MontaSet refuses to run until TipoBanco is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private mCodEmpresa As String = ""
    ''' <summary>
    ''' Input key for the single-group read and, once a row is loaded, the code of the current row,
    ''' because sMoveDados overwrites it.
    ''' </summary>
    Private mCodGrupo As String = ""
    Private mDenominacao As String = ""

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pVal As ADODB.Connection)
            mvarCn = pVal
            ' Because of this, TotalSet False must be assigned after BD, or MontaSet lists all
            ' groups.
            mvarTotalSet = True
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

    Public Property CodGrupo() As String
        Get
            CodGrupo = mCodGrupo
        End Get
        Set(ByVal Value As String)
            mCodGrupo = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property

    Public Sub MontaSet()
        Dim mSQLStr As String = ""
        Dim i As Short

        ' These checks exit before the old result set is dropped, so a LeProximo after a failed
        ' check still walks the previous set.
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

        ' Dropping the previous set first means that a query which fails leaves mvarDset Nothing,
        ' and a later LeProximo returns 1.
        mvarDset = Nothing
        mSQLStr = "SELECT CodGrupo, Denominacao FROM CES_GRUPO_ATIVIDADE"
        mSQLStr = mSQLStr & " WHERE CodEmpresa = ?"
        If mvarTotalSet Then
            mSQLStr = mSQLStr & " ORDER BY CodGrupo"
            mvarDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa)
        Else
            mSQLStr = mSQLStr & " AND CodGrupo = ?"
            mvarDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa, mCodGrupo)
        End If
        ' An empty set leaves CodGrupo and Denominacao as they were; only Retorno tells the caller
        ' there is no row.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' sMoveDados sets Retorno, so its 0 or 2 becomes the result of MontaSet.
        Call sMoveDados()
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here: once the end has been reached MoveNext fails silently, EOF is
        ' still True and Retorno is 1 again, and the same holds when MontaSet found no row.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
    End Sub

    ''' <summary>
    ''' Copies the current row into CodGrupo and Denominacao; MontaSet and LeProximo both rely on it
    ''' to set Retorno.
    ''' </summary>
    Private Sub sMoveDados()
        Dim i As Short

        On Error GoTo Erro_Rotina
        ' Concatenating with "" turns a Null column into an empty string.
        mCodGrupo = "" & mvarDset.Fields("CodGrupo").Value
        mDenominacao = "" & mvarDset.Fields("Denominacao").Value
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
