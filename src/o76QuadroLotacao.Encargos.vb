' Loads the charges (encargos) that apply to a staffing post from three sources: company by person
' type, lotacao and branch, tagging them with Origem 1, 2 and 3. One routine fills the shared
' array D_DES.Tb_Encargo in that order for use in memory. The other reads the same three sources
' and writes planned charge rows straight into CES_QL_PLANEJADO_DET_ENC, replacing each origin's
' rows for the given competence, company, branch, lotacao, person type and cargo. Both build query
' text with $[ ] and % markers, pass it through oSQL.CR_Traduz and run the generated SQL on the
' shared connection mCnx. On failure they set the shared mRetorno to 2 and leave through a common
' cleanup label that closes the open recordset.
Imports System.Math
Imports VBLibrary.BasicConversions

Partial Friend Class o76QuadroLotacao

#Region "Enc_Reais"

    ''' <summary>
    ''' Rebuilds D_DES.Tb_Encargo from scratch with every charge row for the company and person
    ''' type, then for the lotacao, then for the branch, appended in that order so Origem tells the
    ''' source of each entry. Entries start at index 1, and index 0 stays as the ReDim creates it.
    ''' On a translation failure or runtime error mRetorno becomes 2 and the array keeps whatever
    ''' was appended before it.
    ''' </summary>
    Private Sub pCarregaArrayEncargos(ByVal pCodEmpresa As String, ByVal pTpPessoa As String, ByVal pCodLotacao As String, ByVal PNroFilial As Short)
        'carrega array de encargos Reais na data base da folha original
        Dim mComando As String
        ' All three queries reuse this recordset. It is closed and cleared after each loop, so the
        ' cleanup at L1 only finds an open recordset when a step fails midway.
        Dim Rst As ADODB.Recordset
        ' Running count of entries written, shared by all three loops so each source continues
        ' after the previous one. With 2 company rows, 1 lotacao row and 3 branch rows, the
        ' entries land at indexes 1-2, 3 and 4-6, and the upper bound ends at 6.
        Dim iPos As Short = 0

        ' Any runtime error jumps to L2 and ends the method with mRetorno set to 2, so the list
        ' may hold only the entries loaded before the error.
        On Error GoTo L2

        ' Discards any previous content, so a second call does not accumulate charges from an
        ' earlier post. If every query returns no rows, the array keeps only this empty element 0.
        ReDim D_DES.Tb_Encargo(0)

        '________________________________________________  ENCARGOS EMPRESA x  TP PESSOA
        mComando = "SELECT * "
        mComando = mComando & " FROM CES_QL_ENCARGOS"
        ' String values are wrapped in $[ ] and numbers are prefixed with % for oSQL.CR_Traduz,
        ' which leaves the SQL actually executed in CR_SQLGerado.
        mComando = mComando & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        mComando = mComando & " AND TipoPessoa =$[" & pTpPessoa & "]"

        With oSQL
            ' When the text cannot be translated, the error is shown together with the generated
            ' text, and the method stops before running anything on the connection.
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        ' Grows the array by one element per row with ReDim Preserve so earlier entries survive.
        ' Both the percentage and the fixed amount pass through oLib.CR_fFormataValor before being
        ' stored.
        Do While Rst.EOF = False
            iPos = iPos + 1
            ReDim Preserve D_DES.Tb_Encargo(iPos)
            With D_DES.Tb_Encargo(iPos)
                .Origem = 1 'encargo de empresa
                .CodEncargo = Rst.Fields("CodEncargo").Value
                .PercEnc = oLib.CR_fFormataValor(Rst.Fields("PercEncargo").Value)
                .VlrEnc = oLib.CR_fFormataValor(Rst.Fields("VlrEncargo1").Value)
            End With
            Rst.MoveNext()
        Loop
        Rst.Close()
        Rst = Nothing

        '________________________________________________  ENCARGOS LOTACAO

        mComando = "SELECT * "
        mComando = mComando & " FROM CES_QL_LOTAC_ENCARGO"
        ' Lotacao charges are filtered by the class field mEmpLotac, not by pCodEmpresa, so
        ' mEmpLotac must already hold the lotacao's company when this runs.
        mComando = mComando & " WHERE CodEmpresa =$[" & mEmpLotac & "]"
        mComando = mComando & " AND CodLotacao =$[" & pCodLotacao & "]"

        With oSQL
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        Do While Rst.EOF = False
            ' iPos carries on from the last company entry, so lotacao entries follow those entries
            ' without overwriting them.
            iPos = iPos + 1
            ReDim Preserve D_DES.Tb_Encargo(iPos)
            With D_DES.Tb_Encargo(iPos)
                .Origem = 2 'encargo  de lotacao
                .CodEncargo = Rst.Fields("CodEncargo").Value
                .PercEnc = oLib.CR_fFormataValor(Rst.Fields("PercEncargo").Value)
                .VlrEnc = oLib.CR_fFormataValor(Rst.Fields("VlrEncargo1").Value)
            End With
            Rst.MoveNext()
        Loop
        Rst.Close()
        Rst = Nothing


        '________________________________________________  ENCARGOS FILIAL

        mComando = "SELECT * "
        mComando = mComando & " FROM CES_QL_FILIAL_ENCARGO"
        mComando = mComando & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        ' The branch number is passed with the % marker as a number, not inside $[ ].
        mComando = mComando & " AND NroFilial =%" & PNroFilial

        With oSQL
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        Do While Rst.EOF = False
            iPos = iPos + 1
            ReDim Preserve D_DES.Tb_Encargo(iPos)
            With D_DES.Tb_Encargo(iPos)
                .Origem = 3 'encargo  de filial
                .CodEncargo = Rst.Fields("CodEncargo").Value
                .PercEnc = oLib.CR_fFormataValor(Rst.Fields("PercEncargo").Value)
                .VlrEnc = oLib.CR_fFormataValor(Rst.Fields("VlrEncargo1").Value)
            End With
            Rst.MoveNext()
        Loop
        Rst.Close()
        Rst = Nothing

' This is the common exit for success and failure. Errors are ignored here, so closing a recordset
' that is already closed or was never opened cannot raise again and jump back into L2.
L1:
        On Error Resume Next
        D_FechaRecordset(Rst)
        Rst = Nothing
        Exit Sub
' Reached only through On Error GoTo L2. Resume L1 clears the pending error before the cleanup
' runs, and mRetorno = 2 is the only failure signal the caller gets.
L2:
        mRetorno = 2
        Resume L1
    End Sub

    ''' <summary>
    ''' Writes the planned charges for one cargo of a post directly to CES_QL_PLANEJADO_DET_ENC
    ''' instead of filling the array. It handles the three origins in turn: read the source rows,
    ''' delete the target rows for this key and origin, then insert one row per source row. Because
    ''' each delete is scoped by Origem, a rerun replaces each origin's rows rather than duplicating
    ''' them. An origin whose source query returns nothing ends up with no rows.
    ''' </summary>
    Private Sub pQLEGravaEncargosReaisOriginal(ByVal pCodEmpresa As String, ByVal pTpPessoa As String _
                                           , ByVal pCodLotacao As String, ByVal PNroFilial As Short _
                                           , ByVal pCodcargo As String, ByVal pValRemun As Double _
                                           , ByVal pQuantidade As Short, ByVal pCompetencia As Integer _
                                           , ByVal pCodEmpresaLotacao As String, ByVal pCodEmpresacargo As String)


        'carrega array de encargos Reais na data base da folha original e gravar 
        'logo em seguida na SQL, com isso nao vai necessitar de um array, varios parametros
        'e gera menos trafego de rede: dataBase Server x estacao de trabalho. tudo via servidor SQL

        Dim mComando As String
        ' Holds the source rows of the origin being processed. Each origin opens, walks and closes
        ' it before the next one starts.
        Dim Rst As ADODB.Recordset

        ' A runtime error here ends the method through L2 with mRetorno set to 2. Rows already
        ' deleted or inserted for earlier origins are not undone.
        On Error GoTo L2

        '________________________________________________  ENCARGOS EMPRESA x  TP PESSOA


        mComando = "SELECT * "
        ' This is the same source query as the array loader's first step, so both routines see the
        ' same company by person type charges.
        mComando = mComando & " FROM CES_QL_ENCARGOS"
        mComando = mComando & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        mComando = mComando & " AND TipoPessoa =$[" & pTpPessoa & "]"

        With oSQL
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With


        '----------------------------- inserir encargos
        mComando = ""
        ' Removes the previously saved Origem 1 rows for exactly this competence, company, branch,
        ' lotacao company, lotacao, person type, cargo company and cargo. It runs after the source
        ' query succeeds and before any insert, so a failed source translation leaves the old rows
        ' intact.
        mComando = mComando & " DELETE FROM CES_QL_PLANEJADO_DET_ENC"
        mComando = mComando & " WHERE Competencia = %" & pCompetencia
        mComando = mComando & " AND CodEmpresa =$[" & pCodEmpresa & "]"
        mComando = mComando & " AND NroFilial = %" & PNroFilial
        mComando = mComando & " AND CodEmpresaLotacao =$[" & pCodEmpresaLotacao & "]"
        mComando = mComando & " AND CodLotacao =$[" & pCodLotacao & "]"
        mComando = mComando & " AND TipoPessoa =$[" & pTpPessoa & "]"
        mComando = mComando & " AND CodEmpresaCargo =$[" & pCodEmpresacargo & "]"
        mComando = mComando & " AND CodCargo =$[" & pCodcargo & "]"
        mComando = mComando & " AND Origem = %1"

        ' If the delete cannot be translated, the method leaves through L1, which closes the
        ' recordset opened above.
        With oSQL
            If .CR_Traduz(mComando, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        ' One INSERT is built, translated and executed per source row, so a failure partway leaves
        ' the earlier inserts in place.
        Do While Rst.EOF = False

            mComando = ""
            mComando = mComando & " INSERT INTO CES_QL_PLANEJADO_DET_ENC ("
            mComando = mComando & " Competencia, "
            mComando = mComando & " CodEmpresa, "
            mComando = mComando & " NroFilial, "
            mComando = mComando & " CodEmpresaLotacao, "
            mComando = mComando & " CodLotacao, "
            mComando = mComando & " TipoPessoa, "
            mComando = mComando & " CodEmpresacargo, "
            mComando = mComando & " CodCargo, "
            mComando = mComando & " CodEncargo, "
            mComando = mComando & " Origem, "
            mComando = mComando & " ValorEncargo "
            mComando = mComando & " ) VALUES ( "
            ' The key values repeat the delete's filter, which is what lets the next run's delete
            ' find these rows.
            mComando = mComando & " %" & pCompetencia & ", "
            mComando = mComando & "$[" & pCodEmpresa & "], "
            mComando = mComando & "%" & PNroFilial & ", "
            mComando = mComando & "$[" & pCodEmpresaLotacao & "], "
            mComando = mComando & "$[" & pCodLotacao & "], "
            mComando = mComando & "$[" & pTpPessoa & "], "
            mComando = mComando & "$[" & pCodEmpresacargo & "], "
            mComando = mComando & "$[" & pCodcargo & "], "
            mComando = mComando & "$[" & Rst.Fields("CodEncargo").Value & "], "
            ' This Origem must match the one in the delete above.
            mComando = mComando & "%1, "


            ' ValorEncargo is PercEncargo applied to pValRemun when PercEncargo is non-zero,
            ' otherwise the fixed VlrEncargo1. For example, PercEncargo 0.2 with pValRemun 1500
            ' gives 300, and PercEncargo 0 with VlrEncargo1 80 gives 80. The raw field values are
            ' used here, without the CR_fFormataValor step of the array loader, and the result
            ' follows the # marker.
            If Rst.Fields("PercEncargo").Value <> 0 Then
                mComando = mComando & "#" & Rst.Fields("PercEncargo").Value * pValRemun & ") "
            Else
                mComando = mComando & "#" & Rst.Fields("VlrEncargo1").Value & ") "
            End If

            With oSQL
                If .CR_Traduz(mComando, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                    mRetorno = 2
                    GoTo L1
                End If
            End With

            Rst.MoveNext()
        Loop
        Rst.Close()
        Rst = Nothing

        '________________________________________________  ENCARGOS LOTACAO

        mComando = "SELECT * "
        mComando = mComando & " FROM CES_QL_LOTAC_ENCARGO"
        ' As in the array loader, the lotacao source is filtered by mEmpLotac, while the delete
        ' and inserts below key on pCodEmpresaLotacao.
        mComando = mComando & " WHERE CodEmpresa =$[" & mEmpLotac & "]"
        mComando = mComando & " AND CodLotacao =$[" & pCodLotacao & "]"

        With oSQL
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        '----------------------------- inserir encargos
        mComando = ""
        mComando = mComando & " DELETE FROM CES_QL_PLANEJADO_DET_ENC"
        mComando = mComando & " WHERE Competencia = %" & pCompetencia
        mComando = mComando & " AND CodEmpresa =$[" & pCodEmpresa & "]"
        mComando = mComando & " AND NroFilial = %" & PNroFilial
        mComando = mComando & " AND CodEmpresaLotacao =$[" & pCodEmpresaLotacao & "]"
        mComando = mComando & " AND CodLotacao =$[" & pCodLotacao & "]"
        mComando = mComando & " AND TipoPessoa =$[" & pTpPessoa & "]"
        mComando = mComando & " AND CodEmpresaCargo =$[" & pCodEmpresacargo & "]"
        mComando = mComando & " AND CodCargo =$[" & pCodcargo & "]"
        ' Scoping the delete to Origem 2 keeps the company rows written just before in this call.
        mComando = mComando & " AND Origem = %2"

        With oSQL
            If .CR_Traduz(mComando, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        Do While Rst.EOF = False
            mComando = ""
            mComando = mComando & " INSERT INTO CES_QL_PLANEJADO_DET_ENC ("
            mComando = mComando & " Competencia, "
            mComando = mComando & " CodEmpresa, "
            mComando = mComando & " NroFilial, "
            mComando = mComando & " CodEmpresaLotacao, "
            mComando = mComando & " CodLotacao, "
            mComando = mComando & " TipoPessoa, "
            mComando = mComando & " CodEmpresacargo, "
            mComando = mComando & " CodCargo, "
            mComando = mComando & " CodEncargo, "
            mComando = mComando & " Origem, "
            mComando = mComando & " ValorEncargo "
            mComando = mComando & " ) VALUES ( "
            mComando = mComando & " %" & pCompetencia & ", "
            mComando = mComando & "$[" & pCodEmpresa & "], "
            mComando = mComando & "%" & PNroFilial & ", "
            mComando = mComando & "$[" & pCodEmpresaLotacao & "], "
            mComando = mComando & "$[" & pCodLotacao & "], "
            mComando = mComando & "$[" & pTpPessoa & "], "
            mComando = mComando & "$[" & pCodEmpresacargo & "], "
            mComando = mComando & "$[" & pCodcargo & "], "
            mComando = mComando & "$[" & Rst.Fields("CodEncargo").Value & "], "
            mComando = mComando & "%2, "
            ' Same rule as for company charges: the percentage times pValRemun when PercEncargo is
            ' non-zero, otherwise the fixed VlrEncargo1.
            If Rst.Fields("PercEncargo").Value <> 0 Then
                mComando = mComando & "#" & Rst.Fields("PercEncargo").Value * pValRemun & ") "
            Else
                mComando = mComando & "#" & Rst.Fields("VlrEncargo1").Value & ") "
            End If

            With oSQL
                If .CR_Traduz(mComando, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                    mRetorno = 2
                    GoTo L1
                End If
            End With

            Rst.MoveNext()
        Loop
        Rst.Close()
        Rst = Nothing

        '________________________________________________  ENCARGOS FILIAL

        mComando = "SELECT * "
        mComando = mComando & " FROM CES_QL_FILIAL_ENCARGO"
        mComando = mComando & " WHERE CodEmpresa =$[" & pCodEmpresa & "]"
        ' Branch charges are keyed only by company and branch number, so every cargo and lotacao
        ' of the branch gets the same source rows.
        mComando = mComando & " AND NroFilial =%" & PNroFilial

        With oSQL
            If .CR_Traduz(mComando, False) Then
                Rst = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        '----------------------------- inserir encargos
        mComando = ""
        mComando = mComando & " DELETE FROM CES_QL_PLANEJADO_DET_ENC"
        mComando = mComando & " WHERE Competencia = %" & pCompetencia
        mComando = mComando & " AND CodEmpresa =$[" & pCodEmpresa & "]"
        mComando = mComando & " AND NroFilial = %" & PNroFilial
        mComando = mComando & " AND CodEmpresaLotacao =$[" & pCodEmpresaLotacao & "]"
        mComando = mComando & " AND CodLotacao =$[" & pCodLotacao & "]"
        mComando = mComando & " AND TipoPessoa =$[" & pTpPessoa & "]"
        mComando = mComando & " AND CodEmpresaCargo =$[" & pCodEmpresacargo & "]"
        mComando = mComando & " AND CodCargo =$[" & pCodcargo & "]"
        ' Scoping the delete to Origem 3 keeps the company and lotacao rows written earlier in
        ' this call.
        mComando = mComando & " AND Origem = %3"

        With oSQL
            If .CR_Traduz(mComando, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                mRetorno = 2
                GoTo L1
            End If
        End With

        Do While Rst.EOF = False
            mComando = ""
            mComando = mComando & " INSERT INTO CES_QL_PLANEJADO_DET_ENC ("
            mComando = mComando & " Competencia, "
            mComando = mComando & " CodEmpresa, "
            mComando = mComando & " NroFilial, "
            mComando = mComando & " CodEmpresaLotacao, "
            mComando = mComando & " CodLotacao, "
            mComando = mComando & " TipoPessoa, "
            mComando = mComando & " CodEmpresacargo, "
            mComando = mComando & " CodCargo, "
            mComando = mComando & " CodEncargo, "
            mComando = mComando & " Origem, "
            mComando = mComando & " ValorEncargo "
            mComando = mComando & " ) VALUES ( "
            mComando = mComando & " %" & pCompetencia & ", "
            mComando = mComando & "$[" & pCodEmpresa & "], "
            mComando = mComando & "%" & PNroFilial & ", "
            mComando = mComando & "$[" & pCodEmpresaLotacao & "], "
            mComando = mComando & "$[" & pCodLotacao & "], "
            mComando = mComando & "$[" & pTpPessoa & "], "
            mComando = mComando & "$[" & pCodEmpresacargo & "], "
            mComando = mComando & "$[" & pCodcargo & "], "
            mComando = mComando & "$[" & Rst.Fields("CodEncargo").Value & "], "
            mComando = mComando & "%3, "
            If Rst.Fields("PercEncargo").Value <> 0 Then
                mComando = mComando & "#" & Rst.Fields("PercEncargo").Value * pValRemun & ") "
            Else
                mComando = mComando & "#" & Rst.Fields("VlrEncargo1").Value & ") "
            End If

            With oSQL
                If .CR_Traduz(mComando, False) Then
                    mCnx.Execute(.CR_SQLGerado)
                Else
                    oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, 16, "Método: " & "fQLEBuscaComposicaoEncargos", 0)
                    mRetorno = 2
                    GoTo L1
                End If
            End With

            Rst.MoveNext()
        Loop
        ' After the last origin the method falls into L1, where D_FechaRecordset runs on Nothing
        ' under On Error Resume Next.
        Rst.Close()
        Rst = Nothing

L1:
        On Error Resume Next
        D_FechaRecordset(Rst)
        Rst = Nothing
        Exit Sub
' mRetorno = 2 tells the caller the write did not finish, but it does not show which origins were
' already replaced.
L2:
        mRetorno = 2
        Resume L1
    End Sub

#End Region


End Class
