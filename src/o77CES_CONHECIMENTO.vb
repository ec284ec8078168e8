' Reads and writes the knowledge pieces of one job through the connection set in BDConexao,
' sending every statement through D_fExecutaCmd with bound values. MontaSet opens a single
' recordset kept in mDset and copies its current row into TipoConhecimento and TextoSequencia
' through sMoveDados. LeProximo advances that same recordset, so MontaSet must run first. Exclui
' and Inclui run their own statements and leave mDset alone. Inclui appends after the pieces
' already stored, so replacing a kind needs Exclui first. Errors are shown through
' oErr.CR_ExibeErros and give Retorno 2.
Option Strict Off
Option Explicit On

''' <summary>
''' Knowledge texts of a job (CES_CONHECIMENTO), up to three kinds (TipoConhecimento 1..3), each kept
''' as numbered 250-character pieces. MontaSet lists the pieces of (P_EmpCargo, CodCargo) in kind and
''' sequence order, one per LeProximo; Exclui removes one kind, Inclui stores TextoSequencia as that
''' kind. Retorno is 0 when a row is loaded or a write succeeded, 1 when there is no row and 2 on
''' error.
''' </summary>
Friend Class o77CES_CONHECIMENTO
    Implements System.IDisposable

    ''' <summary>
    ''' Piece length used by Inclui when it cuts the text with Mid.
    ''' </summary>
    Private Const ctTamSegmento As Integer = 250

    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Open result of MontaSet. LeProximo moves it and Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    Private mRetorno As Short

    ''' <summary>
    ''' -1 means BDClasse was never set. MontaSet refuses to run in that state.
    ''' </summary>
    Private mTipoBanco As Short = -1

    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    ''' <summary>
    ''' sMoveDados overwrites this with the kind of each row read, so reading a set changes which
    ''' kind a later Exclui or Inclui works on.
    ''' </summary>
    Private mTipoConhecimento As Short
    ''' <summary>
    ''' sMoveDados overwrites this with the current piece, so a text prepared for Inclui is lost if
    ''' MontaSet or LeProximo runs before it.
    ''' </summary>
    Private mTextoSequencia As String = ""

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnx = Value
        End Set
    End Property

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>Company that owns the jobs.</summary>
    Public Property P_EmpCargo() As String
        Get
            P_EmpCargo = mCodEmpresa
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

    Public Property TipoConhecimento() As Short
        Get
            TipoConhecimento = mTipoConhecimento
        End Get
        Set(ByVal Value As Short)
            mTipoConhecimento = Value
        End Set
    End Property

    ''' <summary>After MontaSet/LeProximo one piece of the text; for Inclui the whole text.</summary>
    Public Property TextoSequencia() As String
        Get
            TextoSequencia = mTextoSequencia
        End Get
        Set(ByVal Value As String)
            mTextoSequencia = Value
        End Set
    End Property

    Public Sub MontaSet()
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim i As Short

        If mCnx Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If
        ' Only MontaSet checks BDClasse. Exclui and Inclui need only the connection.
        If mTipoBanco = -1 Then
            i = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The former set is closed first, so calling MontaSet again starts over from the first
        ' piece with fresh data.
        D_FechaRecordset(mDset)
        mDset = Nothing
        mSql = "SELECT TipoConhecimento, TextoSequencia FROM CES_CONHECIMENTO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        mSql = mSql & " ORDER BY TipoConhecimento, NroSequencia"
        mDset = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo)

        ' With no rows, TipoConhecimento and TextoSequencia keep their former values.
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here. MoveNext on a set already at EOF raises an error, but EOF is
        ' then tested and gives Retorno 1.
        On Error Resume Next
        ' Nothing before the first MontaSet.
        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
    End Sub

    ''' <summary>Deletes every piece of the kind TipoConhecimento of the job.</summary>
    Public Sub Exclui()
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim i As Short

        If mCnx Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: Exclui", 1)
            mRetorno = 2
            Exit Sub
        End If

        mSql = "DELETE FROM CES_CONHECIMENTO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        mSql = mSql & " AND TipoConhecimento = ?"
        ' Pieces of the job's other kinds are untouched. Deleting no rows still gives Retorno 0.
        D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mTipoConhecimento)
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Stores TextoSequencia as the kind TipoConhecimento, cut in 250-character pieces numbered from 1
    ''' after the ones already stored. An empty text stores nothing.
    ''' </summary>
    Public Sub Inclui()
        On Error GoTo ConfiguraErro

        Dim mSql As String = ""
        Dim mDsetSeq As ADODB.Recordset
        Dim lSeq As Integer
        Dim lPos As Integer
        Dim i As Short

        If mCnx Is Nothing Then
            i = oErr.CR_ExibeErros(1002, "", 16, "Método: Inclui", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' With no pieces of this kind, MAX gives one row holding NULL, so lSeq stays 0 and
        ' numbering starts at 1. With pieces 1 to 3 stored, it goes on at 4.
        mSql = "SELECT MAX(NroSequencia) AS UltSeq FROM CES_CONHECIMENTO"
        mSql = mSql & " WHERE CodEmpresa = ?"
        mSql = mSql & " AND CodCargo = ?"
        mSql = mSql & " AND TipoConhecimento = ?"
        mDsetSeq = D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mTipoConhecimento)
        If Not mDsetSeq.EOF Then
            If Not IsDBNull(mDsetSeq.Fields("UltSeq").Value) Then lSeq = CInt(mDsetSeq.Fields("UltSeq").Value)
        End If
        D_FechaRecordset(mDsetSeq)
        mDsetSeq = Nothing

        mSql = "INSERT INTO CES_CONHECIMENTO (CodEmpresa, CodCargo, TipoConhecimento, NroSequencia, TextoSequencia)"
        mSql = mSql & " VALUES (?, ?, ?, ?, ?)"
        lPos = 1
        ' For example, with a 600-character text lPos takes 1, 251 and 501. That stores characters
        ' 1 to 250, 251 to 500 and 501 to 600 as three rows, and lPos 751 ends the loop.
        Do While lPos <= Len(mTextoSequencia)
            lSeq = lSeq + 1
            ' Each piece is a separate INSERT. An error partway leaves the earlier pieces stored
            ' and sets Retorno 2.
            D_fExecutaCmd(mCnx, mSql, mCodEmpresa, mCodCargo, mTipoConhecimento, lSeq, Mid(mTextoSequencia, lPos, ctTamSegmento))
            lPos = lPos + ctTamSegmento
        Loop
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: Inclui", 0)
        mRetorno = 2

    End Sub

    Private Sub sMoveDados()
        On Error GoTo ConfiguraErro

        Dim i As Short

        ' A NULL kind is read as 0.
        mTipoConhecimento = If(IsDBNull(mDset.Fields("TipoConhecimento").Value), 0, CShort(mDset.Fields("TipoConhecimento").Value))
        mTextoSequencia = "" & mDset.Fields("TextoSequencia").Value
        mRetorno = 0
        Exit Sub

ConfiguraErro:
        i = oErr.CR_ExibeErros(Err().Number, Err().Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Closes the set of MontaSet. The connection is only released from this object, not
        ' closed.
        D_FechaRecordset(mDset)
        mDset = Nothing
        mCnx = Nothing
    End Sub

    Public Sub New()
        Call Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Call Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' disposing is not tested, so the recordset is released on every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class
