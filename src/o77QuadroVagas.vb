Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods

''' <summary>
''' Data-access object for one vacancy row of CES_QL_VAGA, joined for reading with FILIAL, LOTACAO,
''' CES_CARGO and TIPO_PESSOA. Callers set the key or filter properties, plus BDConexao and
''' BDClasse, and then call one of the MontaSet methods, BuscaChave with Salva, or one of the Exclui
''' methods. They read Retorno afterwards: 0 means success or a row was loaded, 1 means no row or
''' the end of the set, and 2 means an error that has already been reported through oErr.
''' </summary>
Friend Class o77QuadroVagas
	Implements System.IDisposable

    'Base de Dados
    Private Const ctObj As String = "o77QuadroVagas"
    ''' <summary>
    ''' Set by BuscaChave to record whether CodEmpresa plus NroVaga already exists. Salva uses it to
    ''' choose between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after BuscaChave has finished its query without error. Salva refuses to run while
    ''' it is False. Nothing here resets it after a save, so a later Salva on the same object reuses
    ''' the earlier check.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    ''' <summary>
    ''' The connection is owned by the caller and supplied through BDConexao. Every query and
    ''' command in this class runs on it.
    ''' </summary>
    Private mCnx As Connection = Nothing
    ''' <summary>
    ''' Holds the recordset opened by the MontaSet methods. It stays open so that LeProximo and
    ''' LeProximoPessoal can step through it, and it is closed when another MontaSet call starts or
    ''' when the object is disposed.
    ''' </summary>
    Private mDset As Recordset = Nothing
    ''' <summary>
    ''' Status of the last operation: 0 means success, 1 means no row or end of data, and 2 means an
    ''' error.
    ''' </summary>
    Private mRetorno As Short
    ''' <summary>
    ''' In MontaSet, False restricts the query to the single vacancy NroVaga. True applies the
    ''' optional filters and ordering instead. Assigning BDConexao sets it to True, so TotalSet =
    ''' False must be assigned after the connection.
    ''' </summary>
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means the database class was never supplied through BDClasse. The MontaSet methods and
    ''' BuscaChave stop with error 1020 while it is still -1.
    ''' </summary>
    Private mTipoBanco As Short = -1

    ''' <summary>
    ''' Period used by MontaSet to keep only vacancies created at or before it and not yet disabled
    ''' by it. A value of 0 turns this filter off.
    ''' </summary>
    Private mvarCompetencia As Integer
    Private mvarDtIniVig As Date
    Private mvarDtFimVig As Date
    ''' <summary>
    ''' Comma-separated list of person types that MontaSetPessoal and CalcNroRegs place verbatim
    ''' inside IN LIST (...). The caller must therefore pass it already formatted; empty or blank
    ''' text skips the filter.
    ''' </summary>
    Private mvarListaTpPessoas As String = ""

    'Dados da tabela
    Private mCodEmpresa As String = ""
    Private mNroFilial As Short
    Private mCodEmpLotacao As String = ""
    Private mCodLotacao As String = ""
    Private mTipoPessoa As String = ""
    Private mCodEmpCargo As String = ""
    Private mCodCargo As String = ""
    Private mNroVaga As Integer
    Private mCompetenciaCriacao As Integer
    ''' <summary>
    ''' Dates are kept as text. Salva writes NULL when a date is blank on insert, or not a valid
    ''' date on update, and sMoveDados loads NULL dates as an empty string.
    ''' </summary>
    Private mDataCriacao As String
    Private mCodRequisicao As Integer
    Private mDescricao1Vaga As String = ""
    Private mDescricao2Vaga As String = ""
    Private mDescricao3Vaga As String = ""
    Private mDescricao4Vaga As String = ""
    Private mObservacao1 As String = ""
    Private mObservacao2 As String = ""
    Private mObservacao3 As String = ""
    Private mObservacao4 As String = ""
    Private mDesabilitada As Short
    Private mCompetDesabilitacao As Integer
    Private mDataDesabilitacao As String
    ''' <summary>
    ''' When the column is NULL, sMoveDados loads crVagaNaoAvaliada.
    ''' </summary>
    Private mSituacao As crEnumSituacaoVaga
    Private mDataAprovacao As String = ""
    Private mCodAprovador As Integer
    ''' <summary>
    ''' When the column is NULL, sMoveDados loads crVagaLivre.
    ''' </summary>
    Private mOcupada As crEnumOcupacaoVaga

    'Dados da view
    Private mCodPessoa As Integer
    Private mDenomCargo As String = ""
    Private mDenomLotacao As String = ""
    Private mDenomFilial As String = ""
    Private mDenomTipoPessoa As String = ""
    Private mCodRequisitante As Integer

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mCodEmpresa
        End Get
        Set(ByVal pValor As String)
            mCodEmpresa = pValor
        End Set
    End Property

    Public WriteOnly Property Competencia() As Integer
        Set(ByVal pValor As Integer)
            mvarCompetencia = pValor
        End Set
    End Property
    Public WriteOnly Property DtIniVig() As String
        Set(ByVal pValor As String)
            mvarDtIniVig = pValor
        End Set
    End Property
    ''' <summary>
    ''' Stored as a Date, so the text is converted on assignment and turned back into text when
    ''' MontaSetPessoal and CalcNroRegs append it after the @ date marker.
    ''' </summary>
    Public WriteOnly Property DtFimVig() As String
        Set(ByVal pValor As String)
            mvarDtFimVig = pValor
        End Set
    End Property
    Public WriteOnly Property ListaTpPessoas() As String
        Set(ByVal pValor As String)
            mvarListaTpPessoas = pValor
        End Set
    End Property
    Public Property NroFilial() As Short
        Get
            NroFilial = mNroFilial
        End Get
        Set(ByVal pValor As Short)
            mNroFilial = pValor
        End Set
    End Property

    Public Property CodEmpLotacao() As String
        Get
            CodEmpLotacao = mCodEmpLotacao
        End Get
        Set(ByVal pValor As String)
            mCodEmpLotacao = pValor
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mCodLotacao
        End Get
        Set(ByVal pValor As String)
            mCodLotacao = pValor
        End Set
    End Property

    Public Property TipoPessoa() As String
        Get
            TipoPessoa = mTipoPessoa
        End Get
        Set(ByVal pValor As String)
            mTipoPessoa = pValor
        End Set
    End Property

    Public Property CodEmpCargo() As String
        Get
            CodEmpCargo = mCodEmpCargo
        End Get
        Set(ByVal pValor As String)
            mCodEmpCargo = pValor
        End Set
    End Property

    Public Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
        Set(ByVal value As String)
            mCodCargo = value
        End Set
    End Property

    Public ReadOnly Property DenomCargo() As String
        Get
            DenomCargo = mDenomCargo
        End Get
    End Property

    Public ReadOnly Property DenomLotacao() As String
        Get
            DenomLotacao = mDenomLotacao
        End Get
    End Property

    Public ReadOnly Property DenomTipoPessoa() As String
        Get
            DenomTipoPessoa = mDenomTipoPessoa
        End Get
    End Property

    Public ReadOnly Property DenomFilial() As String
        Get
            DenomFilial = mDenomFilial
        End Get
    End Property

    Public Property NroVaga() As Integer
        Get
            NroVaga = mNroVaga
        End Get
        Set(ByVal value As Integer)
            mNroVaga = value
        End Set
    End Property

    Public Property CompetenciaCriacao() As Integer
        Get
            CompetenciaCriacao = mCompetenciaCriacao
        End Get
        Set(ByVal value As Integer)
            mCompetenciaCriacao = value
        End Set
    End Property

    Public Property DataCriacao() As String
        Get
            DataCriacao = mDataCriacao
        End Get
        Set(ByVal value As String)
            mDataCriacao = value
        End Set
    End Property

    Public ReadOnly Property CodPessoa() As Integer
        Get
            CodPessoa = mCodPessoa
        End Get
    End Property

    Public Property Descricao1Vaga() As String
        Get
            Descricao1Vaga = mDescricao1Vaga
        End Get
        Set(ByVal value As String)
            mDescricao1Vaga = value
        End Set
    End Property

    Public Property Descricao2Vaga() As String
        Get
            Descricao2Vaga = mDescricao2Vaga
        End Get
        Set(ByVal value As String)
            mDescricao2Vaga = value
        End Set
    End Property

    Public Property Descricao3Vaga() As String
        Get
            Descricao3Vaga = mDescricao3Vaga
        End Get
        Set(ByVal value As String)
            mDescricao3Vaga = value
        End Set
    End Property

    Public Property Descricao4Vaga() As String
        Get
            Descricao4Vaga = mDescricao4Vaga
        End Get
        Set(ByVal value As String)
            mDescricao4Vaga = value
        End Set
    End Property

    Public Property Observacao1() As String
        Get
            Observacao1 = mObservacao1
        End Get
        Set(ByVal value As String)
            mObservacao1 = value
        End Set
    End Property

    Public Property Observacao2() As String
        Get
            Observacao2 = mObservacao2
        End Get
        Set(ByVal value As String)
            mObservacao2 = value
        End Set
    End Property

    Public Property Observacao3() As String
        Get
            Observacao3 = mObservacao3
        End Get
        Set(ByVal value As String)
            mObservacao3 = value
        End Set
    End Property

    Public Property Observacao4() As String
        Get
            Observacao4 = mObservacao4
        End Get
        Set(ByVal value As String)
            mObservacao4 = value
        End Set
    End Property

    Public Property Desabilitada() As Short
        Get
            Desabilitada = mDesabilitada
        End Get
        Set(ByVal value As Short)
            mDesabilitada = value
        End Set
    End Property

    Public Property CompetDesabilitacao() As Integer
        Get
            CompetDesabilitacao = mCompetDesabilitacao
        End Get
        Set(ByVal value As Integer)
            mCompetDesabilitacao = value
        End Set
    End Property

    Public Property DataDesabilitacao() As String
        Get
            DataDesabilitacao = mDataDesabilitacao
        End Get
        Set(ByVal value As String)
            mDataDesabilitacao = value
        End Set
    End Property

    Public Property Situacao() As crEnumSituacaoVaga
        Get
            Situacao = mSituacao
        End Get
        Set(ByVal value As crEnumSituacaoVaga)
            mSituacao = value
        End Set
    End Property

    Public Property DataAprovacao() As String
        Get
            DataAprovacao = mDataAprovacao
        End Get
        Set(ByVal value As String)
            mDataAprovacao = value
        End Set
    End Property

    Public Property CodAprovador() As Integer
        Get
            CodAprovador = mCodAprovador
        End Get
        Set(ByVal value As Integer)
            mCodAprovador = value
        End Set
    End Property

    Public Property Ocupada() As crEnumOcupacaoVaga
        Get
            Ocupada = mOcupada
        End Get
        Set(ByVal value As crEnumOcupacaoVaga)
            mOcupada = value
        End Set
    End Property

    Public Property CodRequisitante() As Integer
        Get
            CodRequisitante = mCodRequisitante
        End Get
        Set(ByVal value As Integer)
            mCodRequisitante = value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the caller's connection and switches MontaSet to list mode by setting mTotalSet to
    ''' True.
    ''' </summary>
    Public Property BDConexao() As Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal pValor As Connection)
            mCnx = New Connection
            mCnx = pValor
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' 0 means success or a row was loaded, 1 means no row or the end of the recordset, and 2 means
    ''' an error that oErr has already displayed.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    ''' <summary>
    ''' Must be assigned after BDConexao, because that setter forces this flag back to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal pValor As Boolean)
            mTotalSet = pValor
        End Set
    End Property

    ''' <summary>
    ''' Must be set to any value other than -1 before MontaSet, MontaSetPessoal, MontaSetGeral or
    ''' BuscaChave will run.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal pValor As Short)
            mTipoBanco = pValor
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pValor As Short)
            mOrdemSet = pValor
        End Set
    End Property

    '****Métodos Públicos da Classe (Insert, Update, Delete, Etc...)
    Public Sub MontaSet()

        ' Opens mDset with vacancies of CodEmpresa joined to their branch, workplace, position and
        ' person-type names. When a row exists it loads the first one through sMoveDados, and the
        ' caller then advances with LeProximo until Retorno becomes 1.
        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""
        On Error GoTo Err_MontaSet

        ' The connection and database class are checked first, so nothing is closed or queried
        ' when the object is not configured.
        If mCnx Is Nothing = True Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' The previous recordset is closed before a new one is opened, because one object holds
        ' only one active cursor.
        D_FechaRecordset(mDset)
        mDset = Nothing
        mDset = New Recordset

        strSQL = "SELECT V.*, CES_CARGO.Denominacao, filNomeFilial, lotDenominacao, tppDenominacao "
        strSQL = strSQL & " FROM CES_QL_VAGA V, FILIAL, LOTACAO, CES_CARGO, TIPO_PESSOA"
        strSQL = strSQL & "  WHERE FILIAL.filCodEmpresa =V.CodEmpresa"
        strSQL = strSQL & "  AND FILIAL.filNroFilial =V.NroFilial"
        strSQL = strSQL & "  AND LOTACAO.lotCodEmpresa =V.CodEmpLotacao"
        strSQL = strSQL & "  AND LOTACAO.lotCodLotacao =V.CodLotacao"
        strSQL = strSQL & "  AND CES_CARGO.CodEmpresa =V.CodEmpCargo"
        strSQL = strSQL & "  AND CES_CARGO.CodCargo =V.CodCargo"
        strSQL = strSQL & "  AND TIPO_PESSOA.tppCodTipoPessoa =V.TipoPessoa"
        ' The SQL uses the markers this class applies throughout: $[...] for text values, % before
        ' numbers and @ before dates. oSQL.CR_Traduz then turns the statement into the final SQL
        ' for the connection.
        strSQL = strSQL & "  AND V.CodEmpresa =$[" & mCodEmpresa & "]"
        ' TotalSet False looks up exactly one vacancy by NroVaga. Otherwise every non-empty filter
        ' is added: a zero NroFilial or a blank workplace, person type or position leaves that
        ' column unrestricted.
        If mTotalSet = False Then
            strSQL = strSQL & " AND V.NroVaga = %" & mNroVaga
        Else
            If Not mNroFilial = 0 Then
                strSQL = strSQL & " AND V.NroFilial = %" & mNroFilial
            End If
            ' The workplace filter is switched on by CodLotacao alone, but it also compares
            ' CodEmpLotacao. Both properties must be set together; CodCargo and CodEmpCargo work
            ' the same way below.
            If Not Trim(mCodLotacao) = "" Then
                strSQL = strSQL & " AND V.CodEmpLotacao =$[" & mCodEmpLotacao & "]"
                strSQL = strSQL & " AND V.CodLotacao =$[" & mCodLotacao & "]"
            End If
            If Not Trim(mTipoPessoa) = "" Then
                strSQL = strSQL & " AND V.TipoPessoa =$[" & mTipoPessoa & "]"
            End If
            If Not Trim(mCodCargo) = "" Then
                strSQL = strSQL & " AND V.CodEmpCargo =$[" & mCodEmpCargo & "]"
                strSQL = strSQL & " AND V.CodCargo =$[" & mCodCargo & "]"
            End If
            ' With competência 5, a vacancy created in 3 with CompetDesabilitacao 0 is kept. One
            ' disabled in 6 is kept, one disabled in 5 is dropped because 5 is not greater than 5,
            ' and one created in 6 is dropped.
            If Not mvarCompetencia = 0 Then
                strSQL = strSQL & " AND CompetenciaCriacao <= %" & mvarCompetencia
                strSQL = strSQL & " AND (CompetDesabilitacao = %0 OR CompetDesabilitacao > %" & mvarCompetencia & ")"
            End If
            ' The ORDER BY clause is added only in list mode, so LeProximo returns vacancies
            ' grouped by company, branch, workplace, person type and position.
            strSQL = strSQL & " ORDER BY V.CodEmpresa ASC, V.NroFilial ASC, "
            strSQL = strSQL & " V.CodLotacao ASC,V.TipoPessoa ASC, "
            strSQL = strSQL & " V.CodCargo ASC, V.NroVaga ASC"
        End If

        With oSQL
            ' CR_Traduz returns False when the marked SQL cannot be translated. The error then
            ' shows both the message and the generated text, and no query runs.
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                mDset = mCnx.Execute(vSQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result only sets Retorno to 1 and leaves the empty recordset open. A non-empty
        ' one is copied into the fields, and sMoveDados sets Retorno to 0.
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

        Exit Sub

Err_MontaSet:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    '*** TRUCO p/ CONSEGUIR TRAZER A MESMA PESSOA + DE 1 VEZ COM UNICODE
    Public Sub MontaSetPessoal()
        ' Opens mDset with the people whose contract started on or before DtFimVig and who had no
        ' rescission date after DtFimVig or none at all. The result can be narrowed by person-type
        ' list and company, and its first row is loaded through sMoveDadosPessoal. It must be
        ' followed by LeProximoPessoal rather than LeProximo, because the columns differ from
        ' those of the vacancy query.
        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""
        On Error GoTo Err_MontaSet
        If mCnx Is Nothing = True Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSetPessoal", 1)
            mRetorno = 2
            Exit Sub
        End If
        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSetPessoal", 1)
            mRetorno = 2
            Exit Sub
        End If
        D_FechaRecordset(mDset)
        mDset = Nothing
        mDset = New Recordset
        strSQL = "SELECT mteCodEmpresa, pfuCodPessoa,pfuCodLotacao,pffCodCargo,mteNroFilial,pesTipoPessoa"
        strSQL = strSQL & " FROM MATRICULA_EXTERNA,PESSOA_PESS,PESSOA_FUNC,PESSOA_FIS_FUNC"
        strSQL = strSQL & " WHERE mteCodPessoa=pesCodPessoa"
        strSQL = strSQL & " AND pesCodPessoa=pfuCodPessoa"
        strSQL = strSQL & " AND pesCodPessoa=pffCodPessoa"
        ' This filter counts a person as active on DtFimVig: the contract start must not be later
        ' than that date. The rescission must be later than that date or NULL, so someone
        ' rescinded exactly on DtFimVig is excluded.
        strSQL = strSQL & " AND pfuDtInicioContrato <= @" & mvarDtFimVig
        strSQL = strSQL & " AND (pffDtRescisao > @" & mvarDtFimVig & " OR  pffDtRescisao is Null)"
        If Not Trim(mvarListaTpPessoas) = "" Then
            strSQL = strSQL & " AND pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
        End If
        ' Unlike MontaSet, a blank CodEmpresa here returns people of every company instead of
        ' adding an empty-text comparison.
        If Not Trim(mCodEmpresa) = "" Then
            strSQL = strSQL & " AND mteCodEmpresa=$[" & mCodEmpresa & "]"
        End If

        ' People come out grouped by company, and by contract start within each company.
        strSQL = strSQL & " ORDER BY mteCodEmpresa ASC, pfuDtInicioContrato ASC"
        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                mDset = mCnx.Execute(vSQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: MontaSetPessoal", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDadosPessoal()
        End If
        Exit Sub

Err_MontaSet:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSetPessoal", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    '*** TRAZ TODAS AS INFORMAÇÕES DAS VAGAS DA(S) EMPRESA(S) **
    Public Sub MontaSetGeral()
        ' Opens mDset with every vacancy and its joined names, limited to CodEmpresa only when one
        ' is set. It ignores TotalSet, NroVaga, the other filters and competência, and it adds no
        ' ORDER BY clause, so row order is left to the database. It loads the first row through
        ' sMoveDados for use with LeProximo.
        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""

        On Error GoTo Err_MontaSet

        If mCnx Is Nothing = True Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSetGeral", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSetGeral", 1)
            mRetorno = 2
            Exit Sub
        End If

        D_FechaRecordset(mDset)
        mDset = Nothing
        mDset = New Recordset

        strSQL = "SELECT V.*, CES_CARGO.Denominacao,filNomeFilial, lotDenominacao, tppDenominacao "
        strSQL = strSQL & " FROM CES_QL_VAGA V, FILIAL, LOTACAO, CES_CARGO, TIPO_PESSOA"
        strSQL = strSQL & "  WHERE FILIAL.filCodEmpresa =V.CodEmpresa"
        strSQL = strSQL & "  AND FILIAL.filNroFilial =V.NroFilial"
        strSQL = strSQL & "  AND LOTACAO.lotCodEmpresa =V.CodEmpLotacao"
        strSQL = strSQL & "  AND LOTACAO.lotCodLotacao =V.CodLotacao"
        strSQL = strSQL & "  AND CES_CARGO.CodEmpresa =V.CodEmpCargo"
        strSQL = strSQL & "  AND CES_CARGO.CodCargo =V.CodCargo"
        strSQL = strSQL & "  AND TIPO_PESSOA.tppCodTipoPessoa =V.TipoPessoa"
        ' A blank company code leaves the query over every company.
        If Not Trim(mCodEmpresa) = "" Then
            strSQL = strSQL & " AND V.CodEmpresa =$[" & mCodEmpresa & "]"
        End If

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                mDset = mCnx.Execute(vSQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: MontaSetGeral", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If

        Exit Sub

' Reached only from the error handler through Resume. It closes the recordset after a failure, so
' a following LeProximo finds mDset Nothing and reports 1.
Exit_MontaSet:
        D_FechaRecordset(mDset)
        mDset = Nothing
        Exit Sub

Err_MontaSet:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSetGeral", 0)
        mRetorno = 2
        Resume Exit_MontaSet

    End Sub

    ''' <summary>
    ''' Checks whether a vacancy with CodEmpresa and NroVaga exists, returns True when it does, and
    ''' stores the answer for Salva. It uses its own recordset and closes it, so mDset and any open
    ''' listing are left untouched.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""

        On Error GoTo Err_BuscaChave
        Dim vObjRst As Recordset

        ' Both flags start False, so any early exit or error leaves Salva blocked until a later
        ' check succeeds.
        mBuscaChave = False
        BuscaChave = False

        If mCnx Is Nothing = True Then
            Call oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        strSQL = "SELECT * FROM CES_QL_VAGA"
        strSQL = strSQL & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
        strSQL = strSQL & " AND NroVaga = %" & mNroVaga

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                vObjRst = mCnx.Execute(vSQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: BuscaChave", 0)
                GoTo Exit_BuscaChave
            End If
        End With

        If vObjRst.EOF = True Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only after the query has run, whether or not the row exists. This is what later
        ' allows Salva to proceed.
        mBuscaChave = True

' The local recordset is closed on every path, including after a translation failure or an error
' resumed here.
Exit_BuscaChave:
        D_FechaRecordset(vObjRst)
        vObjRst = Nothing
        Exit Function

Err_BuscaChave:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Exit_BuscaChave

    End Function

    ''' <summary>
    ''' Writes the current field values as an INSERT when pModo is 1, or an UPDATE for any other
    ''' pModo. BuscaChave must have run first. Absent key with pModo 1 inserts, and existing key
    ''' with pModo 0 updates. Absent key with pModo 0 stops with error 45, existing key with pModo 1
    ''' stops with error 15, and both leave Retorno at 2.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""
        Dim vMd As Short

        On Error GoTo Err_Salva
        If mBuscaChave = False Then
            Call oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mChaveExiste = False Then
            If pModo = 1 Then
                vMd = 1
            Else
                Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                vMd = 0
            End If
        End If

' Jump target for the retry in Err_Salva. vMd is already decided, so a retry rebuilds and
' re-executes the same kind of statement.
Monta_SQL:
        If vMd = 1 Then

            strSQL = "INSERT INTO CES_QL_VAGA("
            strSQL = strSQL & "CodEmpresa,"
            strSQL = strSQL & "NroVaga,"
            strSQL = strSQL & "CodEmpLotacao,"
            strSQL = strSQL & "CodLotacao,"
            strSQL = strSQL & "TipoPessoa,"
            strSQL = strSQL & "CodEmpCargo,"
            strSQL = strSQL & "CodCargo,"
            strSQL = strSQL & "NroFilial,"
            strSQL = strSQL & "CompetenciaCriacao,"
            strSQL = strSQL & "DataCriacao,"
            strSQL = strSQL & "Descricao1Vaga,"
            strSQL = strSQL & "Descricao2Vaga,"
            strSQL = strSQL & "Descricao3Vaga,"
            strSQL = strSQL & "Descricao4Vaga,"
            strSQL = strSQL & "Observacao1,"
            strSQL = strSQL & "Observacao2,"
            strSQL = strSQL & "Observacao3,"
            strSQL = strSQL & "Observacao4,"
            strSQL = strSQL & "Desabilitada,"
            strSQL = strSQL & "CompetDesabilitacao,"
            strSQL = strSQL & "DataDesabilitacao,"
            strSQL = strSQL & "Situacao,"
            strSQL = strSQL & "DataAprovacao,"
            strSQL = strSQL & "CodAprovador,"
            strSQL = strSQL & "Ocupada,"
            strSQL = strSQL & "CodRequisitante"

            strSQL = strSQL & ")"
            strSQL = strSQL & " VALUES ("

            ' Values are listed in the same order as the column list above. Text fields use
            ' $[...], numbers and enums use %, and dates use @.
            strSQL = strSQL & "$[" & mCodEmpresa & "],"
            strSQL = strSQL & "%" & mNroVaga & ","
            strSQL = strSQL & "$[" & mCodEmpLotacao & "],"
            strSQL = strSQL & "$[" & mCodLotacao & "],"
            strSQL = strSQL & "$[" & mTipoPessoa & "],"
            strSQL = strSQL & "$[" & mCodEmpCargo & "],"
            strSQL = strSQL & "$[" & mCodCargo & "],"
            strSQL = strSQL & "%" & mNroFilial & ","
            strSQL = strSQL & "%" & mCompetenciaCriacao & ","

            ' A blank or all-space creation date is written as NULL. Any other text is passed as a
            ' date without checking its format, unlike the UPDATE branch, which tests it with
            ' IsDate6.
            If Trim(mDataCriacao) = "" Then
                strSQL = strSQL & "NULL,"
            Else
                strSQL = strSQL & "@" & mDataCriacao & ","
            End If

            strSQL = strSQL & "$[" & mDescricao1Vaga & "],"
            strSQL = strSQL & "$[" & mDescricao2Vaga & "],"
            strSQL = strSQL & "$[" & mDescricao3Vaga & "],"
            strSQL = strSQL & "$[" & mDescricao4Vaga & "],"
            strSQL = strSQL & "$[" & mObservacao1 & "],"
            strSQL = strSQL & "$[" & mObservacao2 & "],"
            strSQL = strSQL & "$[" & mObservacao3 & "],"
            strSQL = strSQL & "$[" & mObservacao4 & "],"
            strSQL = strSQL & "%" & mDesabilitada & ","
            strSQL = strSQL & "%" & mCompetDesabilitacao & ","

            If Trim(mDataDesabilitacao) = "" Then
                strSQL = strSQL & "NULL,"
            Else
                strSQL = strSQL & "@" & mDataDesabilitacao & ","
            End If

            strSQL = strSQL & "%" & mSituacao & ","

            ' DataAprovacao is compared without Trim here and in the update branch, so only a
            ' truly empty string becomes NULL.
            If mDataAprovacao <> "" Then
                strSQL = strSQL & "@" & mDataAprovacao & ","
            Else
                strSQL = strSQL & "NULL,"
            End If

            strSQL = strSQL & "%" & mCodAprovador & ","
            strSQL = strSQL & "%" & mOcupada
            strSQL = strSQL & ", %" & mCodRequisitante

            strSQL = strSQL & ")"

        Else

            ' The key columns CodEmpresa and NroVaga are used only in the WHERE clause. Every
            ' other column is overwritten from the object's fields, so fields not loaded or set
            ' beforehand are written as their current values.
            strSQL = "UPDATE CES_QL_VAGA SET "

            strSQL = strSQL & "CompetenciaCriacao = %" & mCompetenciaCriacao & ","
            ' Any text that IsDate6 rejects, including an empty string, is stored as NULL rather
            ' than causing an error.
            If IsDate6(mDataCriacao) = False Then
                strSQL = strSQL & "DataCriacao = NULL,"
            Else
                strSQL = strSQL & "DataCriacao = @" & mDataCriacao & ","
            End If

            strSQL = strSQL & "Descricao1Vaga =$[" & mDescricao1Vaga & "],"
            strSQL = strSQL & "Descricao2Vaga =$[" & mDescricao2Vaga & "],"
            strSQL = strSQL & "Descricao3Vaga =$[" & mDescricao3Vaga & "],"
            strSQL = strSQL & "Descricao4Vaga =$[" & mDescricao4Vaga & "],"
            strSQL = strSQL & "Observacao1 =$[" & mObservacao1 & "],"
            strSQL = strSQL & "Observacao2 =$[" & mObservacao2 & "],"
            strSQL = strSQL & "Observacao3 =$[" & mObservacao3 & "],"
            strSQL = strSQL & "Observacao4 =$[" & mObservacao4 & "],"
            strSQL = strSQL & "Desabilitada = %" & mDesabilitada & ","
            strSQL = strSQL & "CompetDesabilitacao = %" & mCompetDesabilitacao

            If IsDate6(mDataDesabilitacao) = False Then
                strSQL = strSQL & ",DataDesabilitacao = NULL"
            Else
                strSQL = strSQL & ",DataDesabilitacao = @" & mDataDesabilitacao
            End If

            strSQL = strSQL & ",NroFilial = %" & mNroFilial
            strSQL = strSQL & ",CodEmpLotacao =$[" & mCodEmpLotacao & "]"
            strSQL = strSQL & ",CodLotacao =$[" & mCodLotacao & "]"
            strSQL = strSQL & ",TipoPessoa =$[" & mTipoPessoa & "]"
            strSQL = strSQL & ",CodEmpCargo =$[" & mCodEmpCargo & "]"
            strSQL = strSQL & ",CodCargo =$[" & mCodCargo & "]"

            strSQL = strSQL & ",Situacao = %" & mSituacao

            If mDataAprovacao <> "" Then
                strSQL = strSQL & ",DataAprovacao =@" & mDataAprovacao
            Else
                strSQL = strSQL & ",DataAprovacao =NULL"
            End If

            strSQL = strSQL & ",CodAprovador =%" & mCodAprovador
            strSQL = strSQL & ",Ocupada =%" & mOcupada
            strSQL = strSQL & ", CodRequisitante = %" & mCodRequisitante

            strSQL = strSQL & " WHERE "

            strSQL = strSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
            strSQL = strSQL & " AND NroVaga = %" & mNroVaga

        End If

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                Call mCnx.Execute(vSQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' Reached only after Execute raised no error. Retorno becomes 0 even if the UPDATE matched
        ' no row.
        mRetorno = 0
Exit_Salva:
        Exit Sub

Err_Salva:
        ' When CR_ExibeErros returns 4, control jumps back to Monta_SQL and runs the statement
        ' again. Any other result ends with Retorno 2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume Monta_SQL
        Else
            mRetorno = 2
            Resume Exit_Salva
        End If

    End Sub

    ''' <summary>
    ''' Copies the current mDset row into the fields and sets Retorno to 0. It needs the column set
    ''' produced by MontaSet or MontaSetGeral, including the joined name columns; a missing column
    ''' raises an error and gives Retorno 2.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Err_MoveDados
        ' A missing or exhausted recordset gives Retorno 1 and leaves every field unchanged,
        ' holding the previous row's values.
        If mDset Is Nothing = True Then
            mRetorno = 1

            Exit Sub
        End If
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If

        ' Each NULL column is replaced by an empty string for text, 0 for numbers, or the enum
        ' default. This lets the fields be written back by Salva without NULL handling.
        If IsDBNull(mDset.Fields("CodEmpresa").Value) = True Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("CodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("NroFilial").Value) = True Then
            mNroFilial = 0
        Else
            mNroFilial = mDset.Fields("NroFilial").Value
        End If

        If IsDBNull(mDset.Fields("CodEmpLotacao").Value) = True Then
            mCodEmpLotacao = ""
        Else
            mCodEmpLotacao = mDset.Fields("CodEmpLotacao").Value
        End If

        If IsDBNull(mDset.Fields("CodLotacao").Value) = True Then
            mCodLotacao = ""
        Else
            mCodLotacao = mDset.Fields("CodLotacao").Value
        End If

        If IsDBNull(mDset.Fields("TipoPessoa").Value) = True Then
            mTipoPessoa = ""
        Else
            mTipoPessoa = mDset.Fields("TipoPessoa").Value
        End If

        If IsDBNull(mDset.Fields("CodEmpCargo").Value) = True Then
            mCodEmpCargo = ""
        Else
            mCodEmpCargo = mDset.Fields("CodEmpCargo").Value
        End If

        If IsDBNull(mDset.Fields("CodCargo").Value) = True Then
            mCodCargo = ""
        Else
            mCodCargo = mDset.Fields("CodCargo").Value
        End If

        If IsDBNull(mDset.Fields("NroVaga").Value) = True Then
            mNroVaga = 0
        Else
            mNroVaga = mDset.Fields("NroVaga").Value
        End If

        If IsDBNull(mDset.Fields("CompetenciaCriacao").Value) = True Then
            mCompetenciaCriacao = 0
        Else
            mCompetenciaCriacao = mDset.Fields("CompetenciaCriacao").Value
        End If

        If IsDBNull(mDset.Fields("DataCriacao").Value) = True Then
            mDataCriacao = ""
        Else
            mDataCriacao = mDset.Fields("DataCriacao").Value
        End If

        If IsDBNull(mDset.Fields("Descricao1Vaga").Value) = True Then
            mDescricao1Vaga = ""
        Else
            mDescricao1Vaga = mDset.Fields("Descricao1Vaga").Value
        End If

        If IsDBNull(mDset.Fields("Descricao2Vaga").Value) = True Then
            mDescricao2Vaga = ""
        Else
            mDescricao2Vaga = mDset.Fields("Descricao2Vaga").Value
        End If

        If IsDBNull(mDset.Fields("Descricao3Vaga").Value) = True Then
            mDescricao3Vaga = ""
        Else
            mDescricao3Vaga = mDset.Fields("Descricao3Vaga").Value
        End If

        If IsDBNull(mDset.Fields("Descricao4Vaga").Value) = True Then
            mDescricao4Vaga = ""
        Else
            mDescricao4Vaga = mDset.Fields("Descricao4Vaga").Value
        End If

        If IsDBNull(mDset.Fields("Observacao1").Value) = True Then
            mObservacao1 = ""
        Else
            mObservacao1 = mDset.Fields("Observacao1").Value
        End If

        If IsDBNull(mDset.Fields("Observacao2").Value) = True Then
            mObservacao2 = ""
        Else
            mObservacao2 = mDset.Fields("Observacao2").Value
        End If

        If IsDBNull(mDset.Fields("Observacao3").Value) = True Then
            mObservacao3 = ""
        Else
            mObservacao3 = mDset.Fields("Observacao3").Value
        End If

        If IsDBNull(mDset.Fields("Observacao4").Value) = True Then
            mObservacao4 = ""
        Else
            mObservacao4 = mDset.Fields("Observacao4").Value
        End If

        If IsDBNull(mDset.Fields("Desabilitada").Value) = True Then
            mDesabilitada = 0
        Else
            mDesabilitada = mDset.Fields("Desabilitada").Value
        End If

        If IsDBNull(mDset.Fields("CompetDesabilitacao").Value) = True Then
            mCompetDesabilitacao = 0
        Else
            mCompetDesabilitacao = mDset.Fields("CompetDesabilitacao").Value
        End If

        If IsDBNull(mDset.Fields("DataDesabilitacao").Value) = True Then
            mDataDesabilitacao = ""
        Else
            mDataDesabilitacao = mDset.Fields("DataDesabilitacao").Value
        End If

        If IsDBNull(mDset.Fields("Situacao").Value) = True Then
            mSituacao = crEnumSituacaoVaga.crVagaNaoAvaliada
        Else
            mSituacao = CType(mDset.Fields("Situacao").Value, crEnumSituacaoVaga)
        End If

        If IsDBNull(mDset.Fields("DataAprovacao").Value) = True Then
            mDataAprovacao = ""
        Else
            mDataAprovacao = mDset.Fields("DataAprovacao").Value
        End If

        ' The text 0 is joined to the column value and the result is converted to Integer. A value
        ' of 15 becomes the string 015 and then 15.
        mCodAprovador = 0 & mDset.Fields("CodAprovador").Value

        If IsDBNull(mDset.Fields("Ocupada").Value) = True Then
            mOcupada = crEnumOcupacaoVaga.crVagaLivre
        Else
            mOcupada = CType(mDset.Fields("Ocupada").Value, crEnumOcupacaoVaga)
        End If

        If IsDBNull(mDset.Fields("lotDenominacao").Value) = True Then
            mDenomLotacao = ""
        Else
            mDenomLotacao = mDset.Fields("lotDenominacao").Value
        End If
        If IsDBNull(mDset.Fields("filNomeFilial").Value) = True Then
            mDenomFilial = ""
        Else
            mDenomFilial = mDset.Fields("filNomeFilial").Value
        End If

        If IsDBNull(mDset.Fields("Denominacao").Value) = True Then
            mDenomCargo = ""
        Else
            mDenomCargo = mDset.Fields("Denominacao").Value
        End If

        If IsDBNull(mDset.Fields("tppDenominacao").Value) = True Then
            mDenomTipoPessoa = ""
        Else
            mDenomTipoPessoa = mDset.Fields("tppDenominacao").Value
        End If

        ' Uses the same 0-prefix conversion as CodAprovador, for example 7 becomes 07 and then 7.
        mCodRequisitante = 0 & mDset.Fields("CodRequisitante").Value

        mRetorno = 0

Exit_MoveDados:
        Exit Sub

Err_MoveDados:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Copies the current row of the MontaSetPessoal query into the company, branch, workplace,
    ''' person type, position and person code fields. It leaves CodEmpLotacao, CodEmpCargo and every
    ''' vacancy column untouched, so those keep whatever they held before.
    ''' </summary>
    Private Sub sMoveDadosPessoal()
        On Error GoTo Err_MoveDados
        If mDset Is Nothing = True Then
            mRetorno = 1
            Exit Sub
        End If
        If mDset.EOF = True Then
            mRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mDset.Fields("mteCodEmpresa").Value) = True Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset.Fields("mteCodEmpresa").Value
        End If

        If IsDBNull(mDset.Fields("mteNroFilial").Value) = True Then
            mNroFilial = 0
        Else
            mNroFilial = mDset.Fields("mteNroFilial").Value
        End If

        If IsDBNull(mDset.Fields("pfuCodLotacao").Value) = True Then
            mCodLotacao = ""
        Else
            mCodLotacao = mDset.Fields("pfuCodLotacao").Value
        End If

        If IsDBNull(mDset.Fields("pesTipoPessoa").Value) = True Then
            mTipoPessoa = ""
        Else
            mTipoPessoa = mDset.Fields("pesTipoPessoa").Value
        End If

        If IsDBNull(mDset.Fields("pffCodCargo").Value) = True Then
            mCodCargo = ""
        Else
            mCodCargo = mDset.Fields("pffCodCargo").Value
        End If

        If IsDBNull(mDset.Fields("pfuCodPessoa").Value) = True Then
            mCodPessoa = ""
        Else
            mCodPessoa = mDset.Fields("pfuCodPessoa").Value
        End If

        mRetorno = 0

Exit_MoveDados:
        Exit Sub

Err_MoveDados:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDadosPessoal", 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the single vacancy identified by CodEmpresa and NroVaga, with no existence check.
    ''' Retorno is 0 once the command has run, whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()

        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""

        On Error GoTo Err_Exclui

        strSQL = "DELETE FROM CES_QL_VAGA"
        strSQL = strSQL & " WHERE CodEmpresa =$[" & mCodEmpresa & "]"
        strSQL = strSQL & " AND NroVaga = %" & mNroVaga

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                Call mCnx.Execute(vSQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

Exit_Exclui:
        Exit Sub

Err_Exclui:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes the vacancies and then the vacancy occupations of CodEmpresa. With a blank company
    ''' code, both statements have no WHERE clause and empty the two tables completely.
    ''' </summary>
    Public Sub ExcluiGeral()

        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String = ""

        On Error GoTo Err_ExcluiGeral

        strSQL = "DELETE FROM CES_QL_VAGA"
        If Not Trim(mCodEmpresa) = "" Then
            strSQL = strSQL & " WHERE "
            strSQL = strSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        End If

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                Call mCnx.Execute(vSQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: ExcluiGeral", 0)
                ' A translation failure on the vacancy delete stops before the occupation delete
                ' is attempted.
                mRetorno = 2
                Exit Sub
            End If
        End With

        '*** exclusão das ocupações ***
        strSQL = "DELETE FROM CES_QL_VAGA_OCUPACAO"
        If Not Trim(mCodEmpresa) = "" Then
            strSQL = strSQL & " WHERE "
            strSQL = strSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
        End If

        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                Call mCnx.Execute(vSQLGerado, , ExecuteOptionEnum.adOptionUnspecified)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Método: ExcluiGeral", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

Exit_ExcluiGeral:
        Exit Sub

Err_ExcluiGeral:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ExcluiGeral", 0)
        mRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns how many rows the MontaSetPessoal query would produce for the same DtFimVig,
    ''' person-type list and company. It uses identical joins and filters, so the two must be kept
    ''' in step when either changes. It returns 0 on an empty result or on failure.
    ''' </summary>
    Public Function CalcNroRegs() As Integer
        Dim vMontou As Boolean
        Dim vSQLGerado As String
        Dim strSQL As String
        Dim vObjRst As ADODB.Recordset

        On Error GoTo Err_CalcNroRegs

        '*** RESTRIÇÃO DA TABELA PESSOA_FIS_FUNC ***
        strSQL = "SELECT  COUNT(PFF.pffCodCargo) AS C"
        ' Set before the query, so every exit path returns 0 unless a count is read.
        CalcNroRegs = 0
        strSQL = strSQL & " FROM MATRICULA_EXTERNA ME,PESSOA_PESS PES,PESSOA_FUNC PFU,PESSOA_FIS_FUNC PFF"
        strSQL = strSQL & " WHERE ME.mteCodPessoa=PES.pesCodPessoa"
        strSQL = strSQL & " AND PES.pesCodPessoa=PFU.pfuCodPessoa"
        strSQL = strSQL & " AND PES.pesCodPessoa=PFF.pffCodPessoa"
        strSQL = strSQL & " AND PFU.pfuDtInicioContrato <= @" & mvarDtFimVig
        strSQL = strSQL & " AND (PFF.pffDtRescisao > @" & mvarDtFimVig & " OR PFF.pffDtRescisao is Null)"
        If Not Trim(mvarListaTpPessoas) = "" Then
            strSQL = strSQL & " AND PES.pesTipoPessoa  IN LIST (" & mvarListaTpPessoas & ")"
        End If
        If Not Trim(mCodEmpresa) = "" Then
            strSQL = strSQL & " AND ME.mteCodEmpresa=$[" & mCodEmpresa & "]"
        End If
        With oSQL
            vMontou = .CR_Traduz(strSQL, False)
            If vMontou = True Then
                vSQLGerado = .CR_SQLGerado
                vObjRst = mCnx.Execute(vSQLGerado, , 0)
            Else
                Call oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), 16, "Função: CalcNroRegs", 0)
                mRetorno = 2
                GoTo Exit_CalcNroRegs
            End If
        End With

        If vObjRst.EOF = False Then
            ' ADO field names are not case-sensitive, so c finds the alias C. The value is
            ' prefixed with the text 0 before conversion, for example 42 becomes 042 and then 42.
            CalcNroRegs = 0 & vObjRst.Fields("c").Value
        End If

Exit_CalcNroRegs:
        D_FechaRecordset(vObjRst)
        vObjRst = Nothing
        Exit Function

Err_CalcNroRegs:
        ' Errors here go through CR_TrataErros rather than CR_ExibeErros, and Retorno is not
        ' changed on this path.
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
        CalcNroRegs = 0
        Resume Exit_CalcNroRegs

    End Function

    ''' <summary>
    ''' Advances mDset one row and loads it with sMoveDados, or sets Retorno to 1 at the end. It
    ''' must only follow MontaSet or MontaSetGeral, because sMoveDados expects their columns.
    ''' </summary>
    Public Sub LeProximo()

        ' Resume Next means a failing MoveNext does not stop the method; the EOF test that follows
        ' still decides Retorno.
        On Error Resume Next

        If mDset Is Nothing = True Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If

Exit_LeProximo:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Counterpart of LeProximo for the recordset opened by MontaSetPessoal, loading each next row
    ''' through sMoveDadosPessoal.
    ''' </summary>
    Public Sub LeProximoPessoal()

        On Error Resume Next

        If mDset Is Nothing = True Then
            mRetorno = 1
            Exit Sub
        End If

        mDset.MoveNext()
        If mDset.EOF = True Then
            mRetorno = 1
        Else
            Call sMoveDadosPessoal()
        End If

Exit_LeProximo:
        Exit Sub
    End Sub
	
	Private Sub Class_Initialize_VB6()
    End Sub

	''' <summary>
	''' Closes the class's own recordset and drops the reference to the caller's connection. The
	''' connection object itself is not closed here.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		On Error Resume Next
		D_FechaRecordset(mDset)
		mDset = Nothing
		mCnx = Nothing
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Runs the cleanup once and tells the garbage collector no finalizer is needed. The object
	''' must not be used after this, because mDset and mCnx are Nothing.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is ignored; both Dispose paths run the same cleanup.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class
