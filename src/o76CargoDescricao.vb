' Reads, inserts, updates and deletes one row of CES_CARGO_DESCRICAO, keyed by CodEmpresa and
' CodCargo, together with a long detailed text that is stored as 250-character segments in
' CES_CARGO_DESCR_DET. The caller first sets BD and TipoBanco and fills the key properties. To
' load, it calls MontaSet, which runs sMoveDados to fill the fields and fBuscaClausula to rebuild
' the detail text. To save, it calls BuscaChave before Salva, because Salva picks between insert
' and update from the existence flag that BuscaChave caches. Most outcomes are reported through
' Retorno rather than exceptions, and the optional columns DescrSumaria4 to DescrSumaria6 and
' Papel are probed at run time with fExisteColuna, so one code path serves tables with or without
' them.
Option Explicit On
Class o76CargoDescricao
    Implements IDisposable
    '
    ' Propriedades Públicas
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Becomes True only when BuscaChave finishes its query; while it is False, Salva reports error
    ''' 1024 and sets Retorno to 2, and a failed BuscaChave clears it again.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo; sMoveDados reads the current row
    ''' from it and Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome codes seen here: 0 success, 1 no row or end of the recordset, 2 error, 15 insert
    ''' requested for an existing key, 45 update requested for a missing key.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' The constructor sets -1 as an "unset" marker that makes MontaSet and BuscaChave stop; any
    ''' other value is passed to CR_FormatDataEdit when a date literal is built.
    ''' </summary>
    Private mvarTipoBanco As Short

    Dim mCodEmpresa As String
    Dim mCodCargo As String
    ''' <summary>
    ''' Kept as text: on insert a blank value becomes SQL NULL, and on update any value that IsDate6
    ''' rejects becomes NULL.
    ''' </summary>
    Dim mDataDescricao As String
    Dim mDescrSumaria As String
    ''' <summary>
    ''' Not a column of CES_CARGO_DESCRICAO; it is split into and rebuilt from the segment rows of
    ''' CES_CARGO_DESCR_DET.
    ''' </summary>
    Dim mDescrDetalhada As String
    Dim mPontuacao As Short
    ''' <summary>
    ''' Escaped with fSqlTexto, while the description fields go through oLib.CR_fCheckTexto.
    ''' </summary>
    Dim mGrupoFatores As String
    Dim mDescrSumaria1 As String
    Dim mDescrSumaria2 As String
    Dim mDescrSumaria3 As String
    Dim mDescrSumaria4 As String
    Dim mDescrSumaria5 As String
    Dim mDescrSumaria6 As String
    Dim mDescrRequis1 As String
    Dim mDescrRequis2 As String
    Dim mDescrRequis3 As String
    Dim mDescrRequis4 As String
    ''' <summary>
    ''' Read and written only when fExisteColuna finds a Papel column.
    ''' </summary>
    Dim mPapel As String
    '
    '
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal pCodEmpresa As String)
            mCodEmpresa = pCodEmpresa
        End Set
    End Property
    '
    Public Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
        Set(ByVal pCodCargo As String)
            mCodCargo = pCodCargo
        End Set
    End Property
    '
    Public Property DataDescricao() As String
        Get
            DataDescricao = mDataDescricao
        End Get
        Set(ByVal pDataDescricao As String)
            mDataDescricao = pDataDescricao
        End Set
    End Property
    '
    Public Property DescrSumaria() As String
        Get
            DescrSumaria = mDescrSumaria
        End Get
        Set(ByVal pDescrSumaria As String)
            mDescrSumaria = pDescrSumaria
        End Set
    End Property
    '
    Public Property DescrSumaria1() As String
        Get
            DescrSumaria1 = mDescrSumaria1
        End Get
        Set(ByVal pDescrSumaria1 As String)
            mDescrSumaria1 = pDescrSumaria1
        End Set
    End Property
    Public Property DescrSumaria2() As String
        Get
            DescrSumaria2 = mDescrSumaria2
        End Get
        Set(ByVal pDescrSumaria2 As String)
            mDescrSumaria2 = pDescrSumaria2
        End Set
    End Property

    Public Property DescrSumaria3() As String
        Get
            DescrSumaria3 = mDescrSumaria3
        End Get
        Set(ByVal pDescrSumaria3 As String)
            mDescrSumaria3 = pDescrSumaria3
        End Set
    End Property
    Public Property DescrRequis1() As String
        Get
            DescrRequis1 = mDescrRequis1
        End Get
        Set(ByVal pDescrRequis1 As String)
            mDescrRequis1 = pDescrRequis1
        End Set
    End Property

    Public Property DescrRequis2() As String
        Get
            DescrRequis2 = mDescrRequis2
        End Get
        Set(ByVal pDescrRequis2 As String)
            mDescrRequis2 = pDescrRequis2
        End Set
    End Property

    Public Property DescrRequis3() As String
        Get
            DescrRequis3 = mDescrRequis3
        End Get
        Set(ByVal pDescrRequis3 As String)
            mDescrRequis3 = pDescrRequis3
        End Set
    End Property
    Public Property DescrRequis4() As String
        Get
            DescrRequis4 = mDescrRequis4
        End Get
        Set(ByVal pDescrRequis4 As String)
            mDescrRequis4 = pDescrRequis4
        End Set
    End Property

    Public Property DescrDetalhada() As String
        Get
            DescrDetalhada = mDescrDetalhada
        End Get
        Set(ByVal pDescrDetalhada As String)
            mDescrDetalhada = pDescrDetalhada
        End Set
    End Property

    Public Property Pontuacao() As Short
        Get
            Pontuacao = mPontuacao
        End Get
        Set(ByVal pPontuacao As Short)
            mPontuacao = pPontuacao
        End Set
    End Property

    Public Property GrupoFatores() As String
        Get
            GrupoFatores = mGrupoFatores
        End Get
        Set(ByVal pGrupoFatores As String)
            mGrupoFatores = pGrupoFatores
        End Set
    End Property

    ''' <summary>
    ''' Setting the connection also sets mvarTotalSet to True, the same flag that the TotalSet
    ''' property writes.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            '
            ' Devolve a instância de conexão do BD.
            BD = mvarCn
        End Get
        Set(ByVal pValor As ADODB.Connection)
            '
            ' Atribui a instância de conexão.
            mvarCn = pValor
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            '
            ' Devolve Código de Retorno após a execução de métodos.
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before MontaSet or BuscaChave, which stop while it still holds the constructor's
    ''' -1.
    ''' </summary>
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal pTipoBanco As Short)
            mvarTipoBanco = pTipoBanco
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    Public Property DescrSumaria4() As String
        Get
            DescrSumaria4 = mDescrSumaria4
        End Get
        Set(ByVal pDescrSumaria4 As String)
            mDescrSumaria4 = pDescrSumaria4
        End Set
    End Property

    Public Property DescrSumaria5() As String
        Get
            DescrSumaria5 = mDescrSumaria5
        End Get
        Set(ByVal pDescrSumaria5 As String)
            mDescrSumaria5 = pDescrSumaria5
        End Set
    End Property

    Public Property DescrSumaria6() As String
        Get
            DescrSumaria6 = mDescrSumaria6
        End Get
        Set(ByVal pDescrSumaria6 As String)
            mDescrSumaria6 = pDescrSumaria6
        End Set
    End Property

    Public Property Papel() As String
        Get
            Papel = mPapel
        End Get
        Set(ByVal pPapel As String)
            mPapel = pPapel
        End Set
    End Property

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal; for example
    ''' d'agua becomes d''agua.
    ''' </summary>
    Private Function fSqlTexto(ByVal pValor As String) As String
        fSqlTexto = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Loads the row for the current key: it checks the connection and the database type, runs the
    ''' SELECT, then lets sMoveDados copy the columns and the detail text into the fields.
    ''' </summary>
    Public Sub MontaSet()
        Dim sSql As String
        Dim ErrosRetorno As Short


        On Error GoTo Err_Conn

        sSql = ""

        'verifica se BD foi criada
        If mvarCn Is Nothing Then
            ' No connection gives error 1002 and Retorno 2, and the query is never sent.
            ErrosRetorno = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        '
        ' Verifica Tipo Banco
        If mvarTipoBanco = -1 Then
            ErrosRetorno = oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        ' The previous recordset is closed before it is replaced, so calling MontaSet again does
        ' not leave the earlier one open.
        D_FechaRecordset(mvarDset)
        mvarDset = Nothing
        mvarDset = New ADODB.Recordset

        ' SELECT * is used because sMoveDados reads every column by name, including the optional
        ' ones.
        sSql = "SELECT * FROM CES_CARGO_DESCRICAO"
        sSql = sSql + " WHERE "
        sSql = sSql + " CodEmpresa =" + "'" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql + " AND CodCargo =" + "'" & fSqlTexto(mCodCargo) & "'"

        mvarDset = mvarCn.Execute(sSql, , 0)

        ' With no matching row, Retorno is 1 and the properties keep whatever values they had
        ' before.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' sMoveDados sets Retorno to 0 or 2 for this call.
        sMoveDados()

        Exit Sub
Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Changes only Pontuacao on the existing row; a key that matches no row still ends with
    ''' Retorno 0, since the affected row count is not checked.
    ''' </summary>
    Public Sub AlteraPontos(ByVal pNroPontos As Short)
        Dim sSql As String
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        '
        ' Monta SQL de Acesso
        sSql = "UPDATE CES_CARGO_DESCRICAO "
        ' pNroPontos is a Short, so it is concatenated unquoted as a number.
        sSql = sSql & " SET Pontuacao=" & pNroPontos
        sSql = sSql & " WHERE CodEmpresa='" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql & " AND CodCargo='" & fSqlTexto(mCodCargo) & "'"
        mvarCn.Execute(sSql)

        mvarRetorno = 0
        Exit Sub
Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: AlteraPontos", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Uses UPDATE, so it only changes GrupoFatores on a row that already exists and never creates
    ''' one.
    ''' </summary>
    Public Sub InsereGrupoFatores()
        Dim sSql As String
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        '
        ' Monta SQL de Acesso
        sSql = "UPDATE CES_CARGO_DESCRICAO "
        sSql = sSql & " SET GrupoFatores='" & fSqlTexto(mGrupoFatores) & "'"
        sSql = sSql & " WHERE CodEmpresa='" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql & " AND CodCargo='" & fSqlTexto(mCodCargo) & "'"
        mvarCn.Execute(sSql)

        mvarRetorno = 0
        Exit Sub
Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: AlteraPontos", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Rebuilds the detail text by joining the TextoSegmento values in NroSegmento order; it
    ''' returns False only when an error is raised.
    ''' </summary>
    Private Function fBuscaClausula(ByRef pTexto As String) As Boolean
        Dim sSql As String
        Dim tDset As ADODB.Recordset
        Dim vTexto As New VBLibrary.VB6FixedString(250)
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        fBuscaClausula = False

        sSql = "SELECT * FROM CES_CARGO_DESCR_DET"
        sSql = sSql + " WHERE CodEmpresa =" + "'" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql + " AND CodCargo =" + "'" & fSqlTexto(mCodCargo) & "'"
        ' The ascending order on NroSegmento is what puts the segments that fSalvaClausula numbers
        ' 1, 2, 3 back in their original order.
        sSql = sSql + " ORDER BY NroSegmento ASC "


        tDset = mvarCn.Execute(sSql, , 0)
        ' Cleared first, so a key with no segment rows yields an empty text and still returns
        ' True.
        pTexto = ""
        Do While Not tDset.EOF
            ' Concatenating with "" turns a DBNull segment into an empty string before it is
            ' assigned to the 250-wide VB6FixedString.
            vTexto.Value = "" & tDset.Fields("TextoSegmento").Value
            pTexto = pTexto & vTexto.Value
            tDset.MoveNext()
        Loop

        ' The success path falls through into Err_levantou, so the recordset is closed on both the
        ' normal path and the error path.
        fBuscaClausula = True
Err_levantou:
        D_FechaRecordset(tDset)
        tDset = Nothing
        Exit Function

Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaDescricao", 0)
        fBuscaClausula = False
        ' Resume clears the error state and jumps to the cleanup, which closes the recordset
        ' before returning False.
        Resume Err_levantou

    End Function
    ''' <summary>
    ''' Replaces the stored detail text: it deletes all segments for the key, then inserts one row
    ''' per 250 characters, numbered from 1.
    ''' </summary>
    Private Function fSalvaClausula(ByVal pTexto As String) As Boolean
        Dim Cont As Integer
        Dim sSql As String
        Dim LenTexto As Integer
        Dim NroSegmentos As Integer
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        LenTexto = VBLibrary.VB6Methods.Len6(pTexto)

        fSalvaClausula = False

        '
        ' Apaga Clausula de Descricao
        sSql = "DELETE FROM CES_CARGO_DESCR_DET"
        sSql = sSql + " WHERE CodEmpresa =" + "'" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql + " AND CodCargo =" + "'" & fSqlTexto(mCodCargo) & "'"

        mvarCn.Execute(sSql)

        ' Empty text leaves the key with no segment rows and counts as success.
        If LenTexto = 0 Then
            fSalvaClausula = True
            Exit Function
        End If

        ' Ceiling division: for 600 characters, 600 \ 250 = 2 and 600 Mod 250 = 100, so a third
        ' segment is added.
        NroSegmentos = LenTexto \ 250
        If LenTexto Mod 250 > 0 Then NroSegmentos = NroSegmentos + 1

        ' For 600 characters, Cont runs 0 to 2 and Mid starts at positions 1, 251 and 501, taking
        ' 250, 250 and 100 characters as NroSegmento 1, 2 and 3.
        For Cont = 0 To NroSegmentos - 1
            sSql = "INSERT INTO CES_CARGO_DESCR_DET("
            sSql = sSql & "CodEmpresa,"
            sSql = sSql & "CodCargo,"
            sSql = sSql & "NroSegmento,"
            sSql = sSql & "TextoSegmento)"
            sSql = sSql & " VALUES ("
            sSql = sSql & "'" & fSqlTexto(mCodEmpresa) & "',"
            sSql = sSql & "'" & fSqlTexto(mCodCargo) & "',"
            sSql = sSql & CStr(Cont + 1) & ","
            sSql = sSql & "'" & oLib.CR_fCheckTexto(Mid(pTexto, Cont * 250 + 1, 250)) & "')"

            ' Each segment is its own statement; if one fails, the segments already inserted stay
            ' in the table and the function returns False.
            mvarCn.Execute(sSql)
        Next Cont

        fSalvaClausula = True
Err_levantou:
        Exit Function
Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva - fSalvaClausula", 0)
        fSalvaClausula = False
        Resume Err_levantou

    End Function

    ''' <summary>
    ''' Probes for a column by selecting it; any error, such as a missing column, a missing table or
    ''' a connection failure, is read as "column absent".
    ''' </summary>
    Private Function fExisteColuna(ByVal pTabela As String, ByVal pColuna As String) As Boolean
        Dim sSql As String
        Dim tRs As ADODB.Recordset

        On Error GoTo Err_Conn
        sSql = "SELECT " & pColuna & " FROM " & pTabela
        ' Each probe is a full query against the table, and Salva and sMoveDados call this
        ' function several times per operation.
        tRs = mvarCn.Execute(sSql, , 0)
        tRs.Close()
        tRs = Nothing

        fExisteColuna = True
        Exit Function
Err_Sai:
        Exit Function
Err_Conn:
        fExisteColuna = False
        Resume Err_Sai
    End Function

    ''' <summary>
    ''' Records whether a row exists for the current key, both in the return value and in the two
    ''' flags that Salva depends on.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim sSql As String
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        sSql = ""

        '
        ' Verifica se BD é válida
        If mvarCn Is Nothing Then
            ErrosRetorno = oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            mvarRetorno = 2
            Exit Function
        End If
        '
        ' Verifica Tipo Banco
        If mvarTipoBanco = -1 Then
            ErrosRetorno = oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        '
        ' Verifica se Registro Existe
        sSql = "SELECT * FROM CES_CARGO_DESCRICAO"

        sSql = sSql + " WHERE "
        sSql = sSql + " CodEmpresa =" + "'" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql + " AND CodCargo =" + "'" & fSqlTexto(mCodCargo) & "'"


        ' Only the EOF of the returned recordset is checked; the row itself is not read.
        If mvarCn.Execute(sSql, , 0).EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
Err_Sai:
        Exit Function

Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mvarBuscaChave = False
        BuscaChave = False
        Resume Err_Sai
    End Function

    ''' <summary>
    ''' Decision table: pModo 1 with no row inserts; pModo 1 with a row gives 15; any other pModo
    ''' with a row updates; any other pModo with no row gives 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSql As String
        Dim vResul As Boolean
        Dim vModoSalva As Short
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        sSql = ""

        '
        ' Testa se Foi Executado Busca de Chave
        If Not mvarBuscaChave Then
            ErrosRetorno = oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        '
        ' Testa se Chave Existir
        If Not mvarChaveExiste Then
            If pModo = 1 Then  ' Inclusão
                vModoSalva = 1
            Else
                mvarRetorno = 45  'Registro não existe
                Exit Sub
            End If
        Else
            If pModo = 1 Then  ' Inclusão
                mvarRetorno = 15
                Exit Sub
            Else
                vModoSalva = 0
            End If
        End If
' The error handler jumps back here when CR_ExibeErros returns 4, which probes the columns again,
' rebuilds the statement and executes it again.
BUILD_TABLE:
        ' Only DescrSumaria4 is probed; when it exists, DescrSumaria5 and DescrSumaria6 are
        ' written as well.
        If fExisteColuna("CES_CARGO_DESCRICAO", "DescrSumaria4") Then
            vResul = True
        End If

        '
        ' Monta SQL de Acesso
        If vModoSalva = 1 Then
            sSql = "INSERT INTO CES_CARGO_DESCRICAO("
            sSql = sSql & "CodEmpresa,"
            sSql = sSql & "CodCargo,"
            sSql = sSql & "DataDescricao,"
            sSql = sSql & "DescrSumaria,"
            sSql = sSql & "Pontuacao,"
            sSql = sSql & "GrupoFatores,"
            sSql = sSql & "DescrSumaria1,"
            sSql = sSql & "DescrSumaria2,"
            sSql = sSql & "DescrSumaria3,"
            sSql = sSql & "DescrRequis1,"
            sSql = sSql & "DescrRequis2,"
            sSql = sSql & "DescrRequis3,"
            sSql = sSql & "DescrRequis4"

            If vResul Then
                sSql = sSql & ","
                sSql = sSql & "DescrSumaria4,"
                sSql = sSql & "DescrSumaria5,"
                sSql = sSql & "DescrSumaria6"
            End If

            ' The same probe is repeated when the VALUES list is built, so that the column list
            ' and the values list stay the same length.
            If fExisteColuna("CES_CARGO_DESCRICAO", "Papel") Then
                sSql = sSql & ",Papel"
            End If

            sSql = sSql & ")"
            sSql = sSql & " VALUES "
            sSql = sSql & "("
            sSql = sSql & "'" & fSqlTexto(mCodEmpresa) & "',"
            sSql = sSql & "'" & fSqlTexto(mCodCargo) & "',"

            ' A blank date is written as NULL; any other text is formatted by CR_FormatDataEdit
            ' without the IsDate6 check that the update branch applies.
            If Trim(mDataDescricao) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & oLib.CR_FormatDataEdit(mDataDescricao, mvarTipoBanco, "") & ","
            End If

            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria) & "',"
            sSql = sSql & mPontuacao & ","
            sSql = sSql & "'" & fSqlTexto(mGrupoFatores) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria1) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria2) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria3) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrRequis1) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrRequis2) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrRequis3) & "',"
            sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrRequis4) & "'"
            If vResul Then
                sSql = sSql & ","
                sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria4) & "',"
                sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria5) & "',"
                sSql = sSql & "'" & oLib.CR_fCheckTexto(mDescrSumaria6) & "'"

            End If
            If fExisteColuna("CES_CARGO_DESCRICAO", "Papel") Then
                sSql = sSql & ",'" & fSqlTexto(mPapel) & "'"
            End If

            sSql = sSql & ")"
        Else

            sSql = "UPDATE CES_CARGO_DESCRICAO SET "

            ' The update writes NULL for any text that IsDate6 rejects, for example a blank value
            ' or the text abc.
            If Not VBLibrary.VB6Methods.IsDate6(mDataDescricao) Then
                sSql = sSql & "DataDescricao = NULL,"
            Else
                sSql = sSql & "DataDescricao = " & oLib.CR_FormatDataEdit(mDataDescricao, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "DescrSumaria ='" & oLib.CR_fCheckTexto(mDescrSumaria) & "',"
            sSql = sSql & "Pontuacao = " & CStr(mPontuacao)
            sSql = sSql & ",GrupoFatores='" & fSqlTexto(mGrupoFatores) & "',"
            sSql = sSql & "DescrSumaria1 ='" & oLib.CR_fCheckTexto(mDescrSumaria1) & "',"
            sSql = sSql & "DescrSumaria2 ='" & oLib.CR_fCheckTexto(mDescrSumaria2) & "',"
            sSql = sSql & "DescrSumaria3 ='" & oLib.CR_fCheckTexto(mDescrSumaria3) & "',"
            sSql = sSql & "DescrRequis1 ='" & oLib.CR_fCheckTexto(mDescrRequis1) & "',"
            sSql = sSql & "DescrRequis2 ='" & oLib.CR_fCheckTexto(mDescrRequis2) & "',"
            sSql = sSql & "DescrRequis3 ='" & oLib.CR_fCheckTexto(mDescrRequis3) & "',"
            sSql = sSql & "DescrRequis4 ='" & oLib.CR_fCheckTexto(mDescrRequis4) & "'"
            If vResul Then
                sSql = sSql & ","
                sSql = sSql & "DescrSumaria4 ='" & oLib.CR_fCheckTexto(mDescrSumaria4) & "',"
                sSql = sSql & "DescrSumaria5 ='" & oLib.CR_fCheckTexto(mDescrSumaria5) & "',"
                sSql = sSql & "DescrSumaria6 ='" & oLib.CR_fCheckTexto(mDescrSumaria6) & "'"

            End If
            If fExisteColuna("CES_CARGO_DESCRICAO", "Papel") Then
                sSql = sSql & ",Papel ='" & fSqlTexto(mPapel) & "'"
            End If

            ' Both key parts identify the row, so this updates at most the row that BuscaChave
            ' found.
            sSql = sSql & " WHERE "
            sSql = sSql & "CodEmpresa = '" & fSqlTexto(mCodEmpresa) & "'"
            sSql = sSql & " AND "
            sSql = sSql & "CodCargo = '" & fSqlTexto(mCodCargo) & "'"
        End If

        ' The main row is written before the detail text; if fSalvaClausula then fails, Retorno is
        ' 2 but the main row stays written.
        mvarCn.Execute(sSql)
        If Not fSalvaClausula(mDescrDetalhada) Then
            mvarRetorno = 2
            Exit Sub
        End If
        ' Marks the key as existing, so the next Salva on this object must use an update mode.
        mvarChaveExiste = True
        mvarRetorno = 0
Err_Sai:
        Exit Sub

Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)

        ' A return of 4 from CR_ExibeErros rebuilds and retries the statement; any other value
        ' ends with Retorno 2.
        Select Case ErrosRetorno
            Case 4
                Resume BUILD_TABLE

            Case Else
                mvarRetorno = 2
        End Select
        Resume Err_Sai

    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, mapping DBNull to an empty string, or to
    ''' 0 for Pontuacao, and then reloads the detail text.
    ''' </summary>
    Private Sub sMoveDados()
        Dim ErrosRetorno As Short

        On Error GoTo Err_MoveDados

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = CStr(mvarDset.Fields("CodEmpresa").Value)
        End If

        If IsDBNull(mvarDset.Fields("CodCargo").Value) Then
            mCodCargo = ""
        Else
            mCodCargo = CStr(mvarDset.Fields("CodCargo").Value)
        End If

        If IsDBNull(mvarDset.Fields("DataDescricao").Value) Then
            mDataDescricao = ""
        Else
            mDataDescricao = CStr(mvarDset.Fields("DataDescricao").Value)
        End If

        If IsDBNull(mvarDset.Fields("DescrSumaria").Value) Then
            mDescrSumaria = ""
        Else
            mDescrSumaria = CStr(mvarDset.Fields("DescrSumaria").Value)
        End If

        If IsDBNull(mvarDset.Fields("DescrSumaria1").Value) Then
            mDescrSumaria1 = ""
        Else
            mDescrSumaria1 = CStr(mvarDset.Fields("DescrSumaria1").Value)
        End If
        If IsDBNull(mvarDset.Fields("DescrSumaria2").Value) Then
            mDescrSumaria2 = ""
        Else
            mDescrSumaria2 = CStr(mvarDset.Fields("DescrSumaria2").Value)
        End If
        If IsDBNull(mvarDset.Fields("DescrSumaria3").Value) Then
            mDescrSumaria3 = ""
        Else
            mDescrSumaria3 = CStr(mvarDset.Fields("DescrSumaria3").Value)
        End If


        If IsDBNull(mvarDset.Fields("Pontuacao").Value) Then
            mPontuacao = 0
        Else
            ' Assigned straight from the field value, so the value is converted implicitly to
            ' Short.
            mPontuacao = mvarDset.Fields("Pontuacao").Value
        End If

        ' The "" concatenation maps a DBNull value to an empty string, in place of the IsDBNull
        ' test used for the other fields.
        mGrupoFatores = "" & mvarDset.Fields("GrupoFatores").Value

        If IsDBNull(mvarDset.Fields("DescrRequis1").Value) Then
            mDescrRequis1 = ""
        Else
            mDescrRequis1 = CStr(mvarDset.Fields("DescrRequis1").Value)
        End If
        If IsDBNull(mvarDset.Fields("DescrRequis2").Value) Then
            mDescrRequis2 = ""
        Else
            mDescrRequis2 = CStr(mvarDset.Fields("DescrRequis2").Value)
        End If
        If IsDBNull(mvarDset.Fields("DescrRequis3").Value) Then
            mDescrRequis3 = ""
        Else
            mDescrRequis3 = CStr(mvarDset.Fields("DescrRequis3").Value)
        End If
        If IsDBNull(mvarDset.Fields("DescrRequis4").Value) Then
            mDescrRequis4 = ""
        Else
            mDescrRequis4 = CStr(mvarDset.Fields("DescrRequis4").Value)
        End If

        ' Probed for each row loaded, so LeProximo pays for these extra queries on every step.
        If fExisteColuna("CES_CARGO_DESCRICAO", "DescrSumaria4") Then

            mDescrSumaria4 = "" & mvarDset.Fields("DescrSumaria4").Value

            mDescrSumaria5 = "" & mvarDset.Fields("DescrSumaria5").Value

            mDescrSumaria6 = "" & mvarDset.Fields("DescrSumaria6").Value

        End If

        If fExisteColuna("CES_CARGO_DESCRICAO", "Papel") Then

            If IsDBNull(mvarDset.Fields("Papel").Value) Then
                mPapel = ""
            Else
                mPapel = CStr(mvarDset.Fields("Papel").Value)
            End If

        End If

        '
        ' Move Dados da Descrição - Se existir
        If Not fBuscaClausula(mDescrDetalhada) Then
            mvarRetorno = 2
            Exit Sub
        End If

        mvarRetorno = 0
        Exit Sub

Err_MoveDados:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes only the main row for the key; this method neither touches CES_CARGO_DESCR_DET nor
    ''' resets mvarChaveExiste.
    ''' </summary>
    Public Sub Exclui()
        Dim sSql As String
        Dim ErrosRetorno As Short

        On Error GoTo Err_Conn

        '
        ' Monta SQL de Acesso
        sSql = "DELETE FROM CES_CARGO_DESCRICAO"

        sSql = sSql + " WHERE "
        sSql = sSql + " CodEmpresa =" + "'" & fSqlTexto(mCodEmpresa) & "'"
        sSql = sSql + " AND CodCargo =" + "'" & fSqlTexto(mCodCargo) & "'"

        mvarCn.Execute(sSql)
        mvarRetorno = 0
        Exit Sub
Err_Conn:
        ErrosRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mvarRetorno = 2

    End Sub

    Public Sub LeProximo()
        '==============================================================
        ' Função  : LeProximo
        ' Objetivo: Procedimento responsável por alocar o próximo 
        '           recordset de mvarDset
        '==============================================================


        On Error Resume Next


        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            ' Reaching the end of the recordset sets Retorno to 1, which the caller can use to end
            ' a read loop.
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Empty hook that the constructor calls last.
    ''' </summary>
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset left open by MontaSet and LeProximo; called from Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()


        On Error Resume Next

        D_FechaRecordset(mvarDset)
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' mDataDescricao and mPontuacao are left at their defaults of Nothing and 0, so an insert
    ''' without a date writes NULL, because Trim of Nothing is an empty string.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        mvarChaveExiste = False
        mvarBuscaChave = False

        mvarCn = Nothing
        mvarDset = Nothing
        ' -1 marks the database type as unset until the caller assigns TipoBanco.
        mvarTipoBanco = -1

        mCodEmpresa = ""
        mCodCargo = ""
        mDescrSumaria = ""
        mDescrDetalhada = ""
        mGrupoFatores = ""
        mDescrSumaria1 = ""
        mDescrSumaria2 = ""
        mDescrSumaria3 = ""
        mDescrSumaria4 = ""
        mDescrSumaria5 = ""
        mDescrSumaria6 = ""
        mDescrRequis1 = ""
        mDescrRequis2 = ""
        mDescrRequis3 = ""
        mDescrRequis4 = ""

        mPapel = ""

        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Suppresses finalization, since all cleanup runs through Dispose(True).
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted; every call runs Class_Terminate_VB6 to close the
    ''' recordset.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        Class_Terminate_VB6()

    End Sub
End Class
