' Maps rows of CES_LOTACAO_LOCAL to in-memory properties and writes them back with SQL text run on
' an ADODB connection given through BD; each row is keyed by company code, branch number, lotação
' code and cargo code. MontaSet runs a query joined with LOTACAO and EMPRESA_DESCRITOR, and it and
' LeProximo copy the current row into the fields through sMoveDados, so the result can be walked
' by calling LeProximo while Retorno stays 0. Salva needs BuscaChave to have run first, because it
' picks INSERT or UPDATE from whether that lookup found the key. Retorno carries the outcome of
' most calls. Setting BD switches MontaSet into full-list mode, so TotalSet has to be assigned
' after BD.
Option Explicit On
Imports VBLibrary.VB6Methods

Friend Class o77CesLotacLocal
    Implements IDisposable

    ''' <summary>
    ''' True when the last successful BuscaChave found a row with the current key; Salva uses it to
    ''' choose between insert and update.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True by a BuscaChave whose query ran without error, and False when that query fails;
    ''' Salva refuses to run while it is False. Neither Salva nor the key properties reset it, so a
    ''' lookup for a different key needs a new BuscaChave call before saving.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset built by MontaSet and walked by LeProximo; it is closed before each new MontaSet
    ''' query and on disposal.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome code read through Retorno: 0 after a successful row copy, save or delete, 1 when no
    ''' row is left, 2 on a missing precondition or a trapped error, and in Salva 15 or 45 when
    ''' pModo conflicts with the lookup result. BuscaChave does not change it.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists every row for the company and cargo, ordered by branch and
    ''' lotação; when False it filters on the full four-part key. Assigning BD also sets it True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means the database type was never given; MontaSet and BuscaChave stop with a message
    ''' while it holds that value.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' These four key fields feed every WHERE clause and the INSERT; sMoveDados overwrites them
    ''' from each row read, so after MontaSet or LeProximo they point at the current row.
    ''' </summary>
    Private mcllCodEmpresa As String = ""
    Private mcllNroFilial As Short
    Private mcllCodLotacao As String = ""
    Private mcllCodCargo As String = ""
    ''' <summary>
    ''' Filled only from the joined LOTACAO column lotDenominacao in sMoveDados; Salva never writes
    ''' it.
    ''' </summary>
    Private mlotLDenominacao As String = ""
    Private mHistorico As Collection
    Private mcllDescricaoLocal1 As String = ""
    Private mcllDescricaoLocal2 As String = ""
    Private mcllDescricaoLocal3 As String = ""
    Private mcllDescricaoLocal4 As String = ""
    Private mcllDescricaoLocal5 As String = ""
    Private mcllDescricaoLocal6 As String = ""
    Private mcllDescricaoLocal7 As String = ""
    Private mcllDescricaoLocal8 As String = ""
    Private mcllDescricaoLocal9 As String = ""

    Public ReadOnly Property Historico() As Collection
        Get
            Historico = mHistorico
        End Get
    End Property

    Public Default ReadOnly Property Item(ByVal pIndice As Short) As o77CesLotacLocal
        Get
            Item = mHistorico.Item(pIndice)
        End Get
    End Property

    Public Property DescricaoLocal1() As String
        Get
            DescricaoLocal1 = mcllDescricaoLocal1
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal1 = Value
        End Set
    End Property

    Public Property DescricaoLocal2() As String
        Get
            DescricaoLocal2 = mcllDescricaoLocal2
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal2 = Value
        End Set
    End Property

    Public Property DescricaoLocal3() As String
        Get
            DescricaoLocal3 = mcllDescricaoLocal3
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal3 = Value
        End Set
    End Property

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcllCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcllCodEmpresa = Value
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mcllNroFilial
        End Get
        Set(ByVal Value As Short)
            mcllNroFilial = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mcllCodLotacao
        End Get
        Set(ByVal Value As String)
            mcllCodLotacao = Value
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mcllCodCargo
        End Get
        Set(ByVal Value As String)
            mcllCodCargo = Value
        End Set
    End Property

    Public Property DescricaoLocal4() As String
        Get
            DescricaoLocal4 = mcllDescricaoLocal4
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal4 = Value
        End Set
    End Property

    Public Property DescricaoLocal5() As String
        Get
            DescricaoLocal5 = mcllDescricaoLocal5
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal5 = Value
        End Set
    End Property

    Public Property DescricaoLocal6() As String
        Get
            DescricaoLocal6 = mcllDescricaoLocal6
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal6 = Value
        End Set
    End Property

    Public Property DescricaoLocal7() As String
        Get
            DescricaoLocal7 = mcllDescricaoLocal7
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal7 = Value
        End Set
    End Property

    Public Property DescricaoLocal8() As String
        Get
            DescricaoLocal8 = mcllDescricaoLocal8
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal8 = Value
        End Set
    End Property

    Public Property DescricaoLocal9() As String
        Get
            DescricaoLocal9 = mcllDescricaoLocal9
        End Get
        Set(ByVal Value As String)
            mcllDescricaoLocal9 = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pVal As ADODB.Connection)
            mvarCn = pVal
            ' Because this line runs on every connection assignment, a caller who wants a
            ' single-key MontaSet must set TotalSet to False after setting BD, not before.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property LDenominacao() As String
        Get
            LDenominacao = mlotLDenominacao
        End Get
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

    ''' <summary>
    ''' Rebuilds mvarDset and loads its first row into the properties. For example, with CodEmpresa
    ''' A'B, CodCargo 7, NroFilial 3, CodLotacao X and TotalSet False, the filter ends with
    ''' cllCodEmpresa ='A''B' ... AND cllCodCargo ='7' AND cllNroFilial = 3 AND cllCodLotacao ='X'.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmpLotac As String)
        Dim mSQLStr As String = ""

        ' Both checks come before On Error, so a missing connection or type gives Retorno 2 with a
        ' message instead of going through the error routine.
        If mvarCn Is Nothing Then
            Call MsgBox6("oSauLotacLocal:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            Call MsgBox6("oSauLotacLocal:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Erro_Rotina

        ' Closing the earlier recordset first lets MontaSet be called again on the same object.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The implicit join keeps only local entries whose lotação exists in LOTACAO with
        ' lotHabilitado = 0 under the company in dcrCodEmpLotac, so entries without such a lotação
        ' are not returned.
        mSQLStr = "SELECT * FROM CES_LOTACAO_LOCAL,LOTACAO,EMPRESA_DESCRITOR"
        mSQLStr = mSQLStr & " WHERE "
        ' Single quotes are doubled so text stays inside the SQL literal, e.g. A'B becomes 'A''B'.
        mSQLStr = mSQLStr & " cllCodEmpresa ='" & Replace(mcllCodEmpresa, "'", "''") & "'"
        mSQLStr = mSQLStr & " AND dcrCodEmpresa = cllCodEmpresa"
        mSQLStr = mSQLStr & " AND cllCodLotacao = lotCodLotacao AND lotHabilitado=0"
        mSQLStr = mSQLStr & " AND lotCodEmpresa = dcrCodEmpLotac"
        mSQLStr = mSQLStr & " AND cllCodCargo ='" & Replace(mcllCodCargo, "'", "''") & "'"
        If Not mvarTotalSet Then
            mSQLStr = mSQLStr & " AND cllNroFilial = " & CStr(mcllNroFilial)
            mSQLStr = mSQLStr & " AND cllCodLotacao ='" & Replace(mcllCodLotacao, "'", "''") & "'"
        Else
            ' The ORDER BY is added only in full-list mode, so LeProximo walks branches and
            ' lotações in ascending order.
            mSQLStr = mSQLStr & " ORDER BY cllNroFilial, cllCodLotacao ASC"
        End If
        mvarDset = mvarCn.Execute(mSQLStr, , 0)
        ' With no rows the properties keep their previous values and Retorno is 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub

Erro_Rotina:
        ' There is no Resume here; the handler sets Retorno to 2 and the sub ends.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the current four-part key exists in CES_LOTACAO_LOCAL alone,
    ''' without the LOTACAO join, so it can find rows that MontaSet would not return. It records the
    ''' answer for Salva and uses its own recordset, leaving mvarDset and the current row untouched.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim mSQLStr As String = ""
        Dim mDset As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            Call MsgBox6("oSauLotacLocal:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' This early exit returns False and leaves mvarBuscaChave and mvarChaveExiste as they
            ' were.
            Exit Function
        End If
        On Error GoTo Erro_Rotina

        mSQLStr = "SELECT * FROM CES_LOTACAO_LOCAL"
        mSQLStr = mSQLStr & " WHERE "
        mSQLStr = mSQLStr & " cllCodEmpresa ='" & Replace(mcllCodEmpresa, "'", "''") & "'"
        mSQLStr = mSQLStr & " AND cllNroFilial = " & CStr(mcllNroFilial)
        mSQLStr = mSQLStr & " AND cllCodLotacao ='" & Replace(mcllCodLotacao, "'", "''") & "'"
        mSQLStr = mSQLStr & " AND cllCodCargo ='" & Replace(mcllCodCargo, "'", "''") & "'"

        mDset = mvarCn.Execute(mSQLStr, , 0)
        If mDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Reached only when the query ran without error, which is what Salva relies on.
        mvarBuscaChave = True

Fim:
        ' Both the normal path and Resume Fim from the error routine pass here, so the local
        ' recordset is closed either way.
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing

        Exit Function

Erro_Rotina:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
        ' A failed lookup clears the flag so Salva refuses instead of acting on an unknown result.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim
    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update, and the choice must match the
    ''' last BuscaChave. Worked cases: key absent and pModo 1 inserts; key absent and pModo 0 gives
    ''' Retorno 45; key present and pModo 1 gives 15; key present and pModo 2 updates.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQLStr As String = ""
        Dim vModo As Short

        If Not mvarBuscaChave Then
            Call MsgBox6("oSauLotacLocal:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Rotina

        ' Early exits with 45 or 15 run no SQL and do not clear the lookup flags.
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                vModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                vModo = 0
            End If
        End If

        If vModo = 1 Then
            mSQLStr = "INSERT INTO CES_LOTACAO_LOCAL("
            mSQLStr = mSQLStr & "cllCodEmpresa,"
            mSQLStr = mSQLStr & "cllNroFilial,"
            mSQLStr = mSQLStr & "cllCodLotacao,"
            mSQLStr = mSQLStr & "cllCodCargo,"
            mSQLStr = mSQLStr & "cllDescricaoLocal1,"
            mSQLStr = mSQLStr & "cllDescricaoLocal2,"
            mSQLStr = mSQLStr & "cllDescricaoLocal3,"
            mSQLStr = mSQLStr & "cllDescricaoLocal4,"
            mSQLStr = mSQLStr & "cllDescricaoLocal5,"
            mSQLStr = mSQLStr & "cllDescricaoLocal6,"
            mSQLStr = mSQLStr & "cllDescricaoLocal7,"
            mSQLStr = mSQLStr & "cllDescricaoLocal8,"
            mSQLStr = mSQLStr & "cllDescricaoLocal9)"
            mSQLStr = mSQLStr & " VALUES ("
            mSQLStr = mSQLStr & "'" & Replace(mcllCodEmpresa, "'", "''") & "',"
            mSQLStr = mSQLStr & CStr(mcllNroFilial) & ","
            ' Apart from CodEmpresa, which uses the same quote doubling as the WHERE clauses, the
            ' text values pass through oLib.CR_fCheckTexto before being quoted.
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllCodLotacao) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllCodCargo) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal1) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal2) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal3) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal4) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal5) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal6) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal7) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal8) & "',"
            mSQLStr = mSQLStr & "'" & oLib.CR_fCheckTexto(mcllDescricaoLocal9) & "')"
        Else
            ' The UPDATE rewrites all nine descriptions and never the key columns; the key only
            ' selects the row, so changing a key property here targets a different row.
            mSQLStr = "UPDATE CES_LOTACAO_LOCAL SET "
            mSQLStr = mSQLStr & "cllDescricaoLocal1 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal1) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal2 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal2) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal3 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal3) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal4 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal4) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal5 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal5) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal6 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal6) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal7 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal7) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal8 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal8) & "',"
            mSQLStr = mSQLStr & "cllDescricaoLocal9 ='" & oLib.CR_fCheckTexto(mcllDescricaoLocal9) & "'"
            mSQLStr = mSQLStr & " WHERE "
            mSQLStr = mSQLStr & " cllCodEmpresa ='" & Replace(mcllCodEmpresa, "'", "''") & "'"
            mSQLStr = mSQLStr & " AND cllNroFilial = " & CStr(mcllNroFilial)
            mSQLStr = mSQLStr & " AND cllCodLotacao ='" & Replace(mcllCodLotacao, "'", "''") & "'"
            mSQLStr = mSQLStr & " AND cllCodCargo ='" & Replace(mcllCodCargo, "'", "''") & "'"
        End If
        ' Retorno becomes 0 whenever Execute raises no error; the number of rows affected is not
        ' read.
        mvarCn.Execute(mSQLStr, , -1)
        mvarRetorno = 0

Fim:
        Exit Sub

Erro_Rotina:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        Resume Fim
    End Sub


    ''' <summary>
    ''' Copies the current mvarDset row into the fields, turning a database Null into an empty
    ''' string, or 0 for the branch number. Fields are assigned one at a time, so an error partway,
    ''' such as a branch value too large for a Short, leaves earlier fields from the new row and
    ''' later ones from the old, with Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Erro_Rotina
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("cllCodEmpresa").Value) Then
            mcllCodEmpresa = ""
        Else
            mcllCodEmpresa = CStr(mvarDset.Fields("cllCodEmpresa").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllNroFilial").Value) Then
            mcllNroFilial = 0
        Else
            mcllNroFilial = CShort(mvarDset.Fields("cllNroFilial").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllCodLotacao").Value) Then
            mcllCodLotacao = ""
        Else
            mcllCodLotacao = CStr(mvarDset.Fields("cllCodLotacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllCodCargo").Value) Then
            mcllCodCargo = ""
        Else
            mcllCodCargo = CStr(mvarDset.Fields("cllCodCargo").Value)
        End If
        If IsDBNull(mvarDset.Fields("lotDenominacao").Value) Then
            mlotLDenominacao = ""
        Else
            mlotLDenominacao = CStr(mvarDset.Fields("lotDenominacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal1").Value) Then
            mcllDescricaoLocal1 = ""
        Else
            mcllDescricaoLocal1 = CStr(mvarDset.Fields("cllDescricaoLocal1").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal2").Value) Then
            mcllDescricaoLocal2 = ""
        Else
            mcllDescricaoLocal2 = CStr(mvarDset.Fields("cllDescricaoLocal2").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal3").Value) Then
            mcllDescricaoLocal3 = ""
        Else
            mcllDescricaoLocal3 = CStr(mvarDset.Fields("cllDescricaoLocal3").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal4").Value) Then
            mcllDescricaoLocal4 = ""
        Else
            mcllDescricaoLocal4 = CStr(mvarDset.Fields("cllDescricaoLocal4").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal5").Value) Then
            mcllDescricaoLocal5 = ""
        Else
            mcllDescricaoLocal5 = CStr(mvarDset.Fields("cllDescricaoLocal5").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal6").Value) Then
            mcllDescricaoLocal6 = ""
        Else
            mcllDescricaoLocal6 = CStr(mvarDset.Fields("cllDescricaoLocal6").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal7").Value) Then
            mcllDescricaoLocal7 = ""
        Else
            mcllDescricaoLocal7 = CStr(mvarDset.Fields("cllDescricaoLocal7").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal8").Value) Then
            mcllDescricaoLocal8 = ""
        Else
            mcllDescricaoLocal8 = CStr(mvarDset.Fields("cllDescricaoLocal8").Value)
        End If
        If IsDBNull(mvarDset.Fields("cllDescricaoLocal9").Value) Then
            mcllDescricaoLocal9 = ""
        Else
            mcllDescricaoLocal9 = CStr(mvarDset.Fields("cllDescricaoLocal9").Value)
        End If
        ' Retorno 0 here is the signal LeProximo and MontaSet callers see for a loaded row.
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the current key. It needs neither BuscaChave nor TipoBanco, and a key with no
    ''' matching row still gives Retorno 0 because the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim mSQLStr As String = ""

        On Error GoTo Erro_Rotina

        mSQLStr = "DELETE FROM CES_LOTACAO_LOCAL"
        mSQLStr = mSQLStr & " WHERE "
        mSQLStr = mSQLStr & " cllCodEmpresa ='" & Replace(mcllCodEmpresa, "'", "''") & "'"
        mSQLStr = mSQLStr & " AND cllNroFilial = " & CStr(mcllNroFilial)
        mSQLStr = mSQLStr & " AND cllCodLotacao ='" & Replace(mcllCodLotacao, "'", "''") & "'"
        mSQLStr = mSQLStr & " AND cllCodCargo ='" & Replace(mcllCodCargo, "'", "''") & "'"

        mvarCn.Execute(mSQLStr, , -1)
        mvarRetorno = 0
        Exit Sub

Erro_Rotina:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances to the next row and copies it in; Retorno becomes 1 once past the last row or when
    ''' no MontaSet has built a recordset. With On Error Resume Next, a failing MoveNext does not
    ''' raise to the caller.
    ''' </summary>
    Public Sub LeProximo()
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
        ' sMoveDados sets Retorno to 0 on success, which keeps a loop over LeProximo going.
        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Errors are ignored so that closing an already closed recordset does not stop cleanup. The
    ''' connection given through BD is left open here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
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
    ''' Disposal ends in Class_Terminate_VB6, which releases only mvarDset.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not tested; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
