' Builds and runs a query over CES_QL_PLANEJADO in one of three shapes, chosen by mConsolidado and
' mTotalSet. It leaves the result in mDset and reports status through mRetorno: 2 on any error, 1
' when no rows match. When rows are found it hands off to sQLPMoveDados. The SQL passes through
' CR77Lib.oSQL.CR_Traduz before it runs, and the ADODB command executes the translated text.
Option Strict Off
Option Explicit On

Imports ADODB

Partial Friend Class o76QuadroLotacao

    Public Sub QLP_MontaSet()
        On Error GoTo QLP_MontaSet_Error

        Dim I As Short
        Dim wSql As String = ""
        Dim wParams As New System.Collections.Generic.List(Of String)

        ' A connection must be open before this runs; otherwise error 1002 is shown and no query
        ' is attempted.
        If mCnx Is Nothing Then
            I = CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' mTipoBanco must have been set to something other than -1 before the query can be built.
        If mTipoBanco = -1 Then
            I = CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: QLP_MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        ' Discarding the previous recordset ensures an early exit or failure never leaves an old
        ' result in mDset.
        mDset = Nothing
        mDset = New Recordset

        If Not mConsolidado Then
            wSql = "SELECT Q.*, F.filNomeFilial, L.lotDenominacao,C.Denominacao, P.tppDenominacao "
            wSql = wSql & " FROM CES_QL_PLANEJADO Q, FILIAL F, LOTACAO L, CES_CARGO C, TIPO_PESSOA P"
            wSql = wSql & " WHERE Q.CodEmpresa=F.filCodEmpresa"
            wSql = wSql & " AND Q.NroFilial=F.filNroFilial"
            wSql = wSql & " AND Q.CodLotacao=L.lotCodLotacao"
            wSql = wSql & " AND Q.CodEmpresaLotacao=L.lotCodEmpresa"
            wSql = wSql & " AND Q.CodCargo=C.CodCargo"
            wSql = wSql & " AND Q.CodEmpresaCargo=C.CodEmpresa"
            wSql = wSql & " AND Q.TipoPessoa=P.tppCodTipoPessoa"
            ' Competencia and NroFilial are concatenated with a % marker rather than bound, and
            ' that marker is left for CR_Traduz to handle.
            wSql = wSql & " AND Q.Competencia = %" & mCompetencia
            ' Each ? is bound by position, so every wParams.Add must directly follow its
            ' placeholder to keep the values in order.
            wSql = wSql & " AND Q.CodEmpresa = ?"
            wParams.Add(mCodEmpresa)
            ' The non-total path filters on the full key, so it narrows to one planned combination
            ' of branch, lotação, person type and cargo.
            If Not mTotalSet Then
                wSql = wSql & " AND Q.NroFilial = %" & mNroFilial
                wSql = wSql & " AND Q.CodEmpresaLotacao = ?"
                wParams.Add(mCodEmpresaLotacao)
                wSql = wSql & " AND Q.CodLotacao = ?"
                wParams.Add(mCodLotacao)
                wSql = wSql & " AND Q.TipoPessoa = ?"
                wParams.Add(mTipoPessoa)
                wSql = wSql & " AND Q.CodEmpresaCargo = ?"
                wParams.Add(mCodEmpresaCargo)
                wSql = wSql & " AND Q.CodCargo = ?"
                wParams.Add(mCodCargo)
            Else
                ' Filters here are optional. For example, with mNroFilial 0, mCodLotacao empty and
                ' mTipoPessoa "X", the query only adds TipoPessoa, and wParams holds [mCodEmpresa,
                ' "X"].
                If mNroFilial > 0 Then
                    wSql = wSql & " AND Q.NroFilial = %" & mNroFilial
                End If
                If mCodLotacao <> "" Then
                    wSql = wSql & " AND Q.CodEmpresaLotacao = ?"
                    wParams.Add(mCodEmpresaLotacao)
                    wSql = wSql & " AND Q.CodLotacao = ?"
                    wParams.Add(mCodLotacao)
                End If
                If mTipoPessoa <> "" Then
                    wSql = wSql & " AND Q.TipoPessoa = ?"
                    wParams.Add(mTipoPessoa)
                End If
                wSql = wSql & " ORDER BY Q.NroFilial,Q.CodLotacao,Q.TipoPessoa,C.Denominacao"
            End If
        Else
            ' The consolidated view returns one row per distinct cargo across the company's
            ' competência.
            wSql = "SELECT P.CodCargo,C.Denominacao"
            wSql = wSql & " FROM CES_QL_PLANEJADO P, CES_CARGO C"
            wSql = wSql & " WHERE P.CodCargo=C.CodCargo"
            wSql = wSql & " AND P.CodEmpresaCargo=C.CodEmpresa"
            wSql = wSql & " AND P.Competencia = %" & mCompetencia
            wSql = wSql & " AND P.CodEmpresa = ?"
            wParams.Add(mCodEmpresa)
            wSql = wSql & " GROUP BY P.CodCargo,C.Denominacao"
            wSql = wSql & " ORDER BY C.Denominacao,P.CodCargo"
        End If

        With CR77Lib.oSQL
            If .CR_Traduz(wSql, False) Then
                Dim wCmd As New Command
                wCmd.ActiveConnection = mCnx
                wCmd.CommandText = .CR_SQLGerado
                wCmd.CommandType = CommandTypeEnum.adCmdText
                For Each wValor As String In wParams
                    Dim wTexto As String = If(wValor, "")
                    ' A Nothing value becomes "", and the size is forced to at least 1, so an
                    ' empty string still forms a valid adVarChar parameter.
                    wCmd.Parameters.Append(wCmd.CreateParameter("", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, Math.Max(Len(wTexto), 1), wTexto))
                Next
                mDset = wCmd.Execute()
            Else
                I = CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        ' With no rows, mRetorno is 1 and sQLPMoveDados is skipped.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        Else
            sQLPMoveDados()
        End If

        Exit Sub
QLP_MontaSet_Error:

        I = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_MontaSet", 0)
        mRetorno = 2
    End Sub
End Class
