Imports VBLibrary

Partial Class o76QuadroLotacao
    Implements IDisposable

    ''' <summary>
    ''' Builds the query over CES_QL_TEMPORARIO joined to the filial, lotação, cargo and tipo de
    ''' pessoa tables, runs it into mDset and hands a non-empty result to sQLEMoveDados. mRetorno
    ''' ends as 2 on any failure and 1 when no row matches.
    ''' </summary>
    Public Sub QLE_MontaSet()
        On Error GoTo TrataErro
        Dim vSQL As String = ""

        ' Both checks run before any SQL is built. A failure reports its code and returns 2
        ' without touching mDset.
        If mCnx Is Nothing Then
            oErr.CR_ExibeErros(1002, "", 16, "Método: QLE_MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            oErr.CR_ExibeErros(1020, "", 16, "Método: QLE_MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Any recordset from an earlier query is dropped before the new result is assigned.
        mDset = Nothing
        mDset = New ADODB.Recordset

        ' The comma joins in the FROM, together with the WHERE equalities, act as inner joins. A
        ' temporary row whose filial, lotação, cargo or tipo de pessoa has no match in its table
        ' is left out.
        vSQL = "SELECT Q.*, F.filNomeFilial, L.lotDenominacao,C.Denominacao, P.tppDenominacao "
        vSQL = vSQL & " FROM CES_QL_TEMPORARIO Q, FILIAL F, LOTACAO L, CES_CARGO C, TIPO_PESSOA P"
        vSQL = vSQL & " WHERE Q.CodEmpresa=F.filCodEmpresa"
        vSQL = vSQL & " AND Q.NroFilial=F.filNroFilial"
        vSQL = vSQL & " AND Q.CodEmpresaLotacao=L.lotCodEmpresa"
        vSQL = vSQL & " AND Q.CodLotacao=L.lotCodLotacao"

        vSQL = vSQL & " AND Q.CodCargo=C.CodCargo"
        vSQL = vSQL & " AND Q.CodEmpresaCargo=C.CodEmpresa"
        vSQL = vSQL & " AND Q.TipoPessoa=P.tppCodTipoPessoa"

        ' The %- and $[ ]-marked values are not final SQL; oSQL.CR_Traduz turns the whole text
        ' into CR_SQLGerado below. Competência and empresa always filter, while filial filters
        ' only when above zero and lotação and tipo de pessoa only when non-empty.
        vSQL = vSQL & " AND Q.Competencia = %" & mCompetencia
        vSQL = vSQL & " AND Q.CodEmpresa =$[" & mCodEmpresa & "]"

        If mNroFilial > 0 Then vSQL = vSQL & " AND Q.NroFilial = %" & mNroFilial
        ' Lotação is matched on both the empresa code and the lotação code, the same pair the join
        ' uses.
        If mCodLotacao <> "" Then
            vSQL = vSQL & " AND Q.CodEmpresaLotacao =$[" & mCodEmpresaLotacao & "]"
            vSQL = vSQL & " AND Q.CodLotacao =$[" & mCodLotacao & "]"
        End If
        If mTipoPessoa <> "" Then
            vSQL = vSQL & " AND Q.TipoPessoa =$[" & mTipoPessoa & "]"
        End If
        ' In consolidated mode rows are ordered by cargo only, so rows of one cargo from different
        ' filiais and lotações come together. Otherwise they are grouped by filial, then lotação,
        ' tipo de pessoa and cargo.
        If mConsolidado = False Then
            vSQL = vSQL & " ORDER BY Q.NroFilial, Q.CodLotacao, Q.TipoPessoa, Q.CodCargo"
        Else
            vSQL = vSQL & " ORDER BY Q.CodCargo"
        End If

        With oSQL
            ' When translation fails, the generated text is shown with the message and nothing is
            ' executed.
            If .CR_Traduz(vSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLE_MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            sQLEMoveDados()
        End If
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_MontaSet", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Sums quantity, admissions and dismissals per competência across the whole empresa for the
    ''' inclusive range pCompetI to pCompetF, then passes the rows to sROTMoveDados with 1. Unlike
    ''' QLE_BuscaRotatividade, it applies no filial or lotação filter.
    ''' </summary>
    Public Sub QLE_BuscaIntervaloRotatividade(ByVal pCompetI As Integer, ByVal pCompetF As Integer)
        'Busca os dados da Rotatividade
        On Error GoTo TrataErro

        Dim vSQL As String = "SELECT Competencia, SUM(Quantidade) AS QTD, SUM(Admissoes) AS ADM, SUM(Desligamentos) AS DEM"
        vSQL = vSQL & " FROM CES_QL_EXISTENTE"
        vSQL = vSQL & " WHERE Competencia >= %" & pCompetI
        vSQL = vSQL & " AND Competencia <= %" & pCompetF
        vSQL = vSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
        vSQL = vSQL & " GROUP by Competencia"

        vSQL = vSQL & " ORDER BY Competencia"

        'Executa o SQL
        With oSQL
            If .CR_Traduz(vSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLE_BuscaIntervaloRotatividade", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' Returns 1 for an empty range and 0 once the rows have been moved; errors give 2.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            Call sROTMoveDados(1)
            mRetorno = 0
        End If
FimRotina:
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_BuscaIntervaloRotatividade", 0)
        mRetorno = 2
        ' Resume FimRotina clears the error state and leaves through the common exit.
        Resume FimRotina

    End Sub

    ''' <summary>
    ''' Takes pNroMeses competências starting at mCompetencia, summed per filial, lotação and
    ''' competência, and passes them to sROTMoveDados with 0.
    ''' </summary>
    Public Sub QLE_BuscaRotatividade(ByVal pNroMeses As Short)
        'Busca os dados da Rotatividade
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        ' mCompetencia is read as a YYYYMM number: the last two digits are the month and the first
        ' four are the year.
        Dim vMes As Short = CShort(Microsoft.VisualBasic.Right(CStr(mCompetencia), 2))
        Dim vAno As Short = CShort(Microsoft.VisualBasic.Left(CStr(mCompetencia), 4))
        Dim vTotalMes As Short
        Dim vCompetIni As String = CStr(mCompetencia)
        Dim vCompetFim As String = ""

        ' For example, mCompetencia 202311 with pNroMeses 3 gives vTotalMes 2. Since 11 + 2 = 13
        ' exceeds 12, the end is year 2024 with month 13 - 12 = 1, formatted "01", giving 202401.
        ' With pNroMeses 1 or less the range is the single competência.
        If pNroMeses > 1 Then
            vTotalMes = pNroMeses - 1
            If vMes + vTotalMes > 12 Then
                vCompetFim = CStr(vAno + 1) & VB6Methods.Format6(vMes + vTotalMes - 12, "0#", 0, 0)
            Else
                vCompetFim = CStr(vAno) & VB6Methods.Format6(vMes + vTotalMes, "0#", 0, 0)
            End If
        Else
            vCompetFim = vCompetIni
        End If

        vSQL = "SELECT NroFilial,CodLotacao, Competencia,SUM(Quantidade) AS QTD, SUM(Admissoes) AS ADM, SUM(Desligamentos) AS DEM"
        vSQL = vSQL & " FROM CES_QL_EXISTENTE"
        ' The range is inclusive at both ends, and the comparison holds across the year change
        ' because YYYYMM values grow with time.
        vSQL = vSQL & " WHERE Competencia >= %" & vCompetIni & " AND Competencia <=%" & vCompetFim
        vSQL = vSQL & " AND CodEmpresa=$[" & mCodEmpresa & "]"
        If mNroFilial > 0 Then vSQL = vSQL & " AND NroFilial = %" & mNroFilial
        If mCodLotacao <> "" Then
            vSQL = vSQL & " AND CodEmpresaLotacao =$[" & mCodEmpresaLotacao & "]"
            vSQL = vSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
        End If
        ' Grouping and ordering by filial and lotação first keeps each lotação's months
        ' consecutive and in order.
        vSQL = vSQL & " GROUP BY NroFilial, CodLotacao, Competencia"

        vSQL = vSQL & " ORDER BY NroFilial, CodLotacao, Competencia"

        'Executa o SQL
        With oSQL
            If .CR_Traduz(vSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLE_BuscaRotatividade", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            Call sROTMoveDados(0)
            mRetorno = 0
        End If
FimRotina:
        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_BuscaRotatividade", 0)
        mRetorno = 2
        Resume FimRotina

    End Sub

    ''' <summary>
    ''' Sums quantity, remuneration and encargos of one cargo in CES_QL_PLANEJADO for the current
    ''' competência and empresa, storing them in mQuantidade, mRemuneracao and mEncargos.
    ''' </summary>
    Public Sub QLP_BuscaValoresConsolidados(ByVal pCodcargo As String)
        'Traz as informacoes consolidadas por Cargo
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        Dim vSET As ADODB.Recordset


        vSQL = "SELECT SUM(Quantidade) AS QTD, SUM(Remuneracao) AS ORC, SUM(Encargos) AS ENC"
        ' Quantity and remuneration start at zero, so they read zero when the query returns no
        ' row.
        mQuantidade = 0
        mRemuneracao = 0
        vSQL = vSQL & " FROM CES_QL_PLANEJADO"
        vSQL = vSQL & " WHERE Competencia = %" & mCompetencia
        vSQL = vSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        vSQL = vSQL & " AND CodCargo=$[" & pCodcargo & "]"

        With oSQL
            If .CR_Traduz(vSQL, False) Then
                vSET = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLP_BuscaValoresConsolidados", 0)
                mRetorno = 2
                GoTo FimRotina
            End If
        End With
        ' Values are copied only when the aggregate row exists. mRetorno is then 0 whether or not
        ' a row came back.
        If vSET.EOF = False Then
            mQuantidade = vSET.Fields("QTD").Value
            mRemuneracao = vSET.Fields("ORC").Value
            mEncargos = vSET.Fields("ENC").Value
        End If
        mRetorno = 0
' The success path and both failure paths pass through here, so the local recordset is released in
' every case.
FimRotina:
        vSET = Nothing

        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_BuscaValoresConsolidados", 0)
        mRetorno = 2
        Resume FimRotina
    End Sub

    ''' <summary>
    ''' Computes the same per-cargo sums as QLP_BuscaValoresConsolidados, but from
    ''' CES_QL_TEMPORARIO. That table also carries planned columns, so realized and planned totals
    ''' come from one query, with the planned ones going to mQLPQuantidade, mQLPRemuneracao and
    ''' mQLPEncargos.
    ''' </summary>
    Public Sub QLE_BuscaValoresConsolidados(ByVal pCodcargo As String)
        'Traz as informacoes consolidadas por Cargo
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        Dim vSET As ADODB.Recordset


        ' The trailing comma continues the select list with the planned sums appended below.
        vSQL = "SELECT SUM(Quantidade) AS QTD, SUM(Remuneracao) AS ORC, SUM(Encargos) AS ENC,"
        mQuantidade = 0
        mRemuneracao = 0
        vSQL = vSQL & " SUM(QuantPlanejada) AS QPL,SUM(RemunPlanejada) AS RPL,SUM(EncargosPlanejados) AS EPL"
        vSQL = vSQL & " FROM CES_QL_TEMPORARIO"
        vSQL = vSQL & " WHERE Competencia = %" & mCompetencia
        vSQL = vSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        vSQL = vSQL & " AND CodCargo=$[" & pCodcargo & "]"

        With oSQL
            If .CR_Traduz(vSQL, False) Then
                vSET = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: QLE_BuscaValoresConsolidados", 0)
                mRetorno = 2
                GoTo FimRotina
            End If
        End With
        ' Realized totals fill the same members QLP_BuscaValoresConsolidados uses, so a later call
        ' of either method overwrites the other's values.
        If vSET.EOF = False Then
            mQuantidade = vSET.Fields("QTD").Value
            mRemuneracao = vSET.Fields("ORC").Value
            mEncargos = vSET.Fields("ENC").Value
            mQLPQuantidade = vSET.Fields("QPL").Value
            mQLPRemuneracao = vSET.Fields("RPL").Value
            mQLPEncargos = vSET.Fields("EPL").Value
        End If
        mRetorno = 0
FimRotina:
        vSET = Nothing

        Exit Sub

TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLE_BuscaValoresConsolidados", 0)
        mRetorno = 2
        Resume FimRotina
    End Sub
End Class
