Option Strict Off
Option Explicit On

''' <summary>
''' A skill of the catalogue (CES_HABILIDADE), keyed by CodAssunto and CodDetAssunto. Salva looks the
''' key up itself, so it needs no earlier lookup. Retorno is 0 on success, 2 on error, 15 when an
''' insert meets an existing key and 45 when an update finds no key.
''' </summary>
Friend Class o76Habilidade
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 means unset, and Salva refuses to run until TipoBanco is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private mCodAssunto As String = ""
    Private mCodDetAssunto As String = ""
    Private mDenominacao As String = ""
    Private mCodNivel As String = ""
    Private mOrigem As Short
    Private mCodGrupoFator As String = ""
    Private mDenominacaoGrupo As String = ""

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

    ''' <summary>Kind of entry; "HABILID" for skills.</summary>
    Public Property CodAssunto() As String
        Get
            CodAssunto = mCodAssunto
        End Get
        Set(ByVal Value As String)
            mCodAssunto = Value
        End Set
    End Property

    ''' <summary>Code of the entry (the factor code of the skill).</summary>
    Public Property CodDetAssunto() As String
        Get
            CodDetAssunto = mCodDetAssunto
        End Get
        Set(ByVal Value As String)
            mCodDetAssunto = Value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
        Set(ByVal Value As String)
            mDenominacao = Value
        End Set
    End Property

    Public Property CodNivel() As String
        Get
            CodNivel = mCodNivel
        End Get
        Set(ByVal Value As String)
            mCodNivel = Value
        End Set
    End Property

    Public Property Origem() As Short
        Get
            Origem = mOrigem
        End Get
        Set(ByVal Value As Short)
            mOrigem = Value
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

    Public Property DenominacaoGrupo() As String
        Get
            DenominacaoGrupo = mDenominacaoGrupo
        End Get
        Set(ByVal Value As String)
            mDenominacaoGrupo = Value
        End Set
    End Property

    ''' <summary>
    ''' pModo 1 inserts a new entry; any other value updates the existing one.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQLStr As String = ""
        Dim mDset As ADODB.Recordset
        Dim lExiste As Boolean
        Dim i As Short

        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        mSQLStr = "SELECT CodAssunto FROM CES_HABILIDADE"
        mSQLStr = mSQLStr & " WHERE CodAssunto = ?"
        mSQLStr = mSQLStr & " AND CodDetAssunto = ?"
        mDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodAssunto, mCodDetAssunto)
        lExiste = Not mDset.EOF
        mDset = Nothing

        If lExiste And pModo = 1 Then
            mvarRetorno = 15
            Exit Sub
        End If
        If Not lExiste And pModo <> 1 Then
            mvarRetorno = 45
            Exit Sub
        End If

        If pModo = 1 Then
            mSQLStr = "INSERT INTO CES_HABILIDADE (CodAssunto, CodDetAssunto, Denominacao, CodNivel, Origem, CodGrupoFator, DenominacaoGrupo)"
            mSQLStr = mSQLStr & " VALUES (?, ?, ?, ?, ?, ?, ?)"
            D_fExecutaCmd(mvarCn, mSQLStr, mCodAssunto, mCodDetAssunto, mDenominacao, mCodNivel, mOrigem, mCodGrupoFator, mDenominacaoGrupo)
        Else
            mSQLStr = "UPDATE CES_HABILIDADE SET Denominacao = ?, CodNivel = ?, Origem = ?, CodGrupoFator = ?, DenominacaoGrupo = ?"
            mSQLStr = mSQLStr & " WHERE CodAssunto = ?"
            mSQLStr = mSQLStr & " AND CodDetAssunto = ?"
            D_fExecutaCmd(mvarCn, mSQLStr, mDenominacao, mCodNivel, mOrigem, mCodGrupoFator, mDenominacaoGrupo, mCodAssunto, mCodDetAssunto)
        End If
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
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
