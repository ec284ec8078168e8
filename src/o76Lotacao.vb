Option Strict Off
Option Explicit On

''' <summary>
''' The lotações of a company as a collection for the org chart (LOTACAO, parent in
''' lotCodLotacaoPai). BuscaOrganograma loads the enabled lotações so that every parent comes before
''' its children and positions on the first one; LeProximo moves on. A top-level lotação (no parent,
''' or a parent that is not in the set) has NodoPai = its own CodLotacao. Retorno is 0 when a
''' lotação is current, 1 at the end and 2 on error.
''' </summary>
Friend Class o76Lotacao
    Implements IDisposable

    Private Class TLotacao
        Public CodLotacao As String
        Public Denominacao As String
        Public NodoPai As String
    End Class

    Private mvarCn As ADODB.Connection
    Private mvarRetorno As Short
    ''' <summary>
    ''' -1 means unset, and BuscaOrganograma refuses to run until BDClasse is assigned.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mColecao As New List(Of TLotacao)
    Private mPos As Integer

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pVal As ADODB.Connection)
            mvarCn = pVal
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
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

    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    Public ReadOnly Property CodLotacao() As String
        Get
            If mPos < mColecao.Count Then CodLotacao = mColecao(mPos).CodLotacao Else CodLotacao = ""
        End Get
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            If mPos < mColecao.Count Then Denominacao = mColecao(mPos).Denominacao Else Denominacao = ""
        End Get
    End Property

    Public ReadOnly Property NodoPai() As String
        Get
            If mPos < mColecao.Count Then NodoPai = mColecao(mPos).NodoPai Else NodoPai = ""
        End Get
    End Property

    ''' <summary>
    ''' Loads the org chart of CodEmpresa. The lotação table keeps no history nor branch, so every
    ''' enabled lotação is listed whatever the competence and branch given.
    ''' </summary>
    Public Sub BuscaOrganograma(ByVal pCompetencia As Integer, ByVal pNroFilial As Short)
        Dim mSQLStr As String = ""
        Dim mDset As ADODB.Recordset
        Dim lTodas As New List(Of TLotacao)
        Dim lCodigos As New Dictionary(Of String, TLotacao)
        Dim lFilhos As New Dictionary(Of String, List(Of TLotacao))
        Dim lPai As String
        Dim oLot As TLotacao
        Dim i As Short

        mColecao.Clear()
        mPos = 0
        mNroFilial = pNroFilial
        If mvarCn Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaOrganograma", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaOrganograma", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        mSQLStr = "SELECT lotCodLotacao, lotDenominacao, lotCodLotacaoPai FROM LOTACAO"
        mSQLStr = mSQLStr & " WHERE lotCodEmpresa = ?"
        mSQLStr = mSQLStr & " AND (lotHabilitado = 0 OR lotHabilitado IS NULL)"
        mSQLStr = mSQLStr & " ORDER BY lotCodLotacao"
        mDset = D_fExecutaCmd(mvarCn, mSQLStr, mCodEmpresa)
        Do While Not mDset.EOF
            oLot = New TLotacao
            oLot.CodLotacao = "" & mDset.Fields("lotCodLotacao").Value
            oLot.Denominacao = "" & mDset.Fields("lotDenominacao").Value
            oLot.NodoPai = Trim("" & mDset.Fields("lotCodLotacaoPai").Value)
            lTodas.Add(oLot)
            lCodigos(oLot.CodLotacao) = oLot
            mDset.MoveNext()
        Loop
        mDset = Nothing

        ' A lotação without a known parent is top level: its parent is itself.
        For Each oLot In lTodas
            If oLot.NodoPai = "" OrElse Not lCodigos.ContainsKey(oLot.NodoPai) Then oLot.NodoPai = oLot.CodLotacao
            If oLot.NodoPai <> oLot.CodLotacao Then
                If Not lFilhos.ContainsKey(oLot.NodoPai) Then lFilhos(oLot.NodoPai) = New List(Of TLotacao)
                lFilhos(oLot.NodoPai).Add(oLot)
            End If
        Next

        ' Each top-level lotação is followed by its descendants, parents first.
        For Each oLot In lTodas
            If oLot.NodoPai = oLot.CodLotacao Then sIncluiRamo(oLot, lFilhos)
        Next

        mPos = 0
        If mColecao.Count = 0 Then mvarRetorno = 1 Else mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaOrganograma", 0)
        mColecao.Clear()
        mvarRetorno = 2
    End Sub

    Private Sub sIncluiRamo(ByVal pLot As TLotacao, ByVal pFilhos As Dictionary(Of String, List(Of TLotacao)))
        mColecao.Add(pLot)
        If pFilhos.ContainsKey(pLot.CodLotacao) Then
            For Each oFilho As TLotacao In pFilhos(pLot.CodLotacao)
                ' A lotação already placed closes a cycle in the parent chain and is not repeated.
                If Not mColecao.Contains(oFilho) Then sIncluiRamo(oFilho, pFilhos)
            Next
        End If
    End Sub

    ''' <summary>Moves to the next lotação of the set pSet.</summary>
    Public Sub LeProximo(ByVal pSet As crEnumLotSelectSet)
        If mPos < mColecao.Count Then mPos = mPos + 1
        If mPos >= mColecao.Count Then mvarRetorno = 1 Else mvarRetorno = 0
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    Private Sub Class_Terminate_VB6()
        mColecao.Clear()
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
    ''' Only the collection is released; the connection assigned through BD stays open for its owner.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
