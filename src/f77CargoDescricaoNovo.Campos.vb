' The form fills two nine-column grids with the requirements of the job code in txCodigo. Each
' requirement goes to GridEssenciais when oCrgCompet finds a key for it under sGrupo, and to
' GridEspecificas otherwise; its weighted points are added to one running total. When tab 1 is
' selected, a second pass appends each competence of the group that has no requirement for the
' job, as a zeroed row painted red. Edit events enable the save and delete toolbar buttons unless
' the form is loading or in consult mode. Tree clicks parse a node tag into a lotação code and
' branch number. fGetDescrFator reads factor names from CAD_FATOR for both grids.
Partial Friend Class f77CargoDescricaoNovo
    Inherits VBLibrary.VB6Form

#Region "Variaveis"
    Dim mCodCargo As String = ""
    Dim lsUsrPrivInd As String = ""
    Dim sCBOmask As String = ""
    Dim sCBOFormat As String = ""
    Dim sGrupoFatores As String = ""
    ''' <summary>
    ''' Group code given to oCrgCompet in both passes of sMontaGrid, so it decides which
    ''' requirements count as essential and which competences the second pass lists.
    ''' </summary>
    Dim sGrupo As String = ""

    Dim oCrgDesc As o76CargoDescricao = New o76CargoDescricao
    ''' <summary>
    ''' Shared by both passes of sMontaGrid: the second pass overwrites its key fields and set flags
    ''' and reopens it once per competence, so the first pass's cursor is gone afterwards.
    ''' </summary>
    Dim oReqCargo As o76CargoRequisitos = New o76CargoRequisitos
    Dim oCrgCompet As o76CargoCompet = New o76CargoCompet
    Dim oCompet As o76CargoCompet = New o76CargoCompet
    Dim oHabil As o76HabilPorCargo = New o76HabilPorCargo
    Dim oCesLtLoc As o77CesLotacLocal = New o77CesLotacLocal
    ''' <summary>
    ''' Filled either from a clicked lotação node's tag or from a lotação code typed and confirmed
    ''' with Enter.
    ''' </summary>
    Dim sCodLotacao As String = ""
#End Region

    ''' <summary>
    ''' Flow uses GoTo labels: first pass, then PulaDeterminado for the second pass, Fechamento for
    ''' the normal exit, and Determinado as a local subroutine that comes back through
    ''' Retorno_Pilha.
    ''' </summary>
    Private Sub sMontaGrid()
        ' Return-address stack for the Determinado subroutine: a pushed 1 sends Retorno_Pilha back
        ' to Retorno_Determinado inside the second loop.
        Dim Pilha_Encadeada As New Stack(Of Integer)
        On Error GoTo TrataErro

        ' Hourglass pointer; each exit path (early Exit Sub, Fechamento, error) sets it back to 0.
        Me.MousePointer = 11

        Dim iRowEss As Short = 1
        Dim iRowEsp As Short = 1
        Dim i As Short

        With GridEssenciais
            ' Shrinking to the header row first drops the old data rows, so the rows added next
            ' start empty; e.g. a height of 2350 then gives 2350 / 235 = 10 rows.
            .Rows = 1
            .Rows = .Height / 235
        End With

        With GridEspecificas
            .Rows = 1
            .Rows = .Height / 235
        End With

        ' One total for both grids; the second pass adds nothing, because its rows carry zero
        ' points.
        iPontos = 0

        With oReqCargo
            .CodEmpresa = P_EmpCargo
            .CodCargo = txCodigo.Text
            ' First pass opens the set for company and job with TotalSet on and TotalGrp off; the
            ' second pass reverses both flags.
            .TotalSet = True
            .TotalGrp = False
            .MontaSet()
        End With
        ' A nonzero Retorno means nothing to read; the code skips to PulaDeterminado rather than
        ' exiting, so the tab 1 pass can still run.
        If oReqCargo.Retorno <> 0 Then
            Me.MousePointer = 0
            GoTo PulaDeterminado
        End If
        With oReqCargo
            Do While .Retorno() = 0
                With oCrgCompet
                    .CodEmpresa = P_EmpCargo
                    .CodGrupo = sGrupo
                    .CodGrupoFator = oReqCargo.CodGrupoFator
                    .CodFator = oReqCargo.CodFator
                    .OrdemGrau = oReqCargo.NroGrau
                    ' Key lookup on group, factor group, factor and grade; a found key (Chave)
                    ' puts the row in the essential grid, otherwise in the specific grid.
                    .BuscaChave()
                    If .Chave Then
                        TxDescFatorEssen.Text = ""
                        TxDescGrauEssen.Text = ""
                        'Montagem do Grid de Habilidade Essenciais
                        GridEssenciais.Row = iRowEss
                        GridEssenciais.Col = 0
                        GridEssenciais.Text = oReqCargo.CodGrupoFator
                        GridEssenciais.Col = 1
                        GridEssenciais.Text = oModObj.CR_f76GetNomeGrupoFator(oReqCargo.CodGrupoFator)
                        GridEssenciais.Col = 2
                        GridEssenciais.Text = oReqCargo.CodFator
                        GridEssenciais.Col = 3
                        GridEssenciais.Text = fGetDescrFator(oReqCargo.CodGrupoFator, oReqCargo.CodFator)
                        GridEssenciais.Col = 4
                        GridEssenciais.ColAlignment(4) = 4
                        GridEssenciais.Text = oReqCargo.GapAceito
                        GridEssenciais.Col = 5
                        GridEssenciais.Text = oReqCargo.NroGrau
                        GridEssenciais.Col = 6
                        GridEssenciais.Text = oReqCargo.PesoFator
                        ' PesoFator is a percentage: with peso 25 and 30 grade points, 30 * 0.25 =
                        ' 7.5 and Fix adds 7 to iPontos.
                        Peso = Val(GridEssenciais.Text) / 100
                        GridEssenciais.Col = 7
                        GridEssenciais.Text = oReqCargo.NroPontosGrau
                        iPontos += Fix(Val(GridEssenciais.Text) * Peso)
                        GridEssenciais.Col = 8
                        GridEssenciais.ColAlignment(8) = 4
                        If oReqCargo.Exigivel = 1 Then
                            GridEssenciais.Text = "S"
                        Else
                            GridEssenciais.Text = "N"
                        End If
                        iRowEss += 1
                        ' Keeps one spare row below the cursor: with iRowEss now 10 and 10 rows,
                        ' Rows becomes 11.
                        If iRowEss > GridEssenciais.Rows - 1 Then
                            GridEssenciais.Rows = iRowEss + 1
                        End If
                    Else
                        TxDescFatorEsp.Text = ""
                        TxDescGrauEsp.Text = ""
                        'Montagem do Grid de Habilidade Especificas
                        GridEspecificas.Row = iRowEsp
                        GridEspecificas.Col = 0
                        GridEspecificas.Text = oReqCargo.CodGrupoFator
                        GridEspecificas.Col = 1
                        GridEspecificas.Text = oModObj.CR_f76GetNomeGrupoFator(oReqCargo.CodGrupoFator)
                        GridEspecificas.Col = 2
                        GridEspecificas.Text = oReqCargo.CodFator
                        GridEspecificas.Col = 3
                        GridEspecificas.Text = fGetDescrFator(oReqCargo.CodGrupoFator, oReqCargo.CodFator)
                        GridEspecificas.Col = 4
                        GridEspecificas.ColAlignment(4) = 4
                        GridEspecificas.Text = oReqCargo.GapAceito
                        GridEspecificas.Col = 5
                        GridEspecificas.Text = oReqCargo.NroGrau
                        GridEspecificas.Col = 6
                        GridEspecificas.Text = oReqCargo.PesoFator
                        Peso = Val(GridEspecificas.Text) / 100
                        GridEspecificas.Col = 7
                        GridEspecificas.Text = oReqCargo.NroPontosGrau
                        iPontos += Fix(Val(GridEspecificas.Text) * Peso)
                        GridEspecificas.Col = 8
                        GridEspecificas.ColAlignment(8) = 4
                        If oReqCargo.Exigivel = 1 Then
                            GridEspecificas.Text = "S"
                        Else
                            GridEspecificas.Text = "N"
                        End If
                        iRowEsp += 1
                        If iRowEsp > GridEspecificas.Rows - 1 Then
                            GridEspecificas.Rows = iRowEsp + 1
                        End If
                    End If
                End With
                ' Advances the requirement cursor; the loop ends when Retorno turns nonzero.
                oReqCargo.LeProximo()
                ' Lets the form repaint and process input while a long set is read.
                VBLibrary.VB6Methods.DoEvents6()
            Loop
            ' Both boxes show the same combined total of the essential and specific rows.
            TxPontosEssen.Text = iPontos
            TxPontosEsp.Text = iPontos
        End With

PulaDeterminado:

        ' The missing-competence pass runs only while tab index 1 is selected; otherwise the sub
        ' goes straight to cleanup.
        If SSTab1.Tab <> 1 Then GoTo Fechamento

        With oCrgCompet
            .CodEmpresa = P_EmpCargo
            .CodGrupo = sGrupo
            .CodGrupoFator = ""
            .pTip = 1
            ' Opens a set over the group's competences with CodGrupoFator cleared and pTip 1; if
            ' it is empty, the sub leaves after restoring the pointer.
            .MontaSet()
            If .Retorno() <> 0 Then
                Me.MousePointer = 0
                Exit Sub
            End If
        End With

        ' For each competence, the code looks up a requirement for this job with the same factor
        ' and grade; only a failed lookup (Retorno nonzero) adds a row.
        Do While oCrgCompet.Retorno() = 0
            'aqui com certeza
            oReqCargo.CodEmpresa = P_EmpCargo
            oReqCargo.CodCargo = txCodigo.Text
            oReqCargo.CodGrupoFator = oCrgCompet.CodGrupoFator
            oReqCargo.CodFator = oCrgCompet.CodFator
            oReqCargo.NroGrau = oCrgCompet.OrdemGrau
            oReqCargo.TotalSet = False
            oReqCargo.TotalGrp = True
            oReqCargo.MontaSet()
            If oReqCargo.Retorno() <> 0 Then
                TxDescFatorEssen.Text = ""
                TxDescGrauEssen.Text = ""
                GridEssenciais.Row = iRowEss
                GridEssenciais.Col = 0
                GridEssenciais.Text = oCrgCompet.CodGrupoFator
                GridEssenciais.Col = 1
                GridEssenciais.Text = oModObj.CR_f76GetNomeGrupoFator(oCrgCompet.CodGrupoFator)
                GridEssenciais.Col = 2
                GridEssenciais.Text = oCrgCompet.CodFator
                GridEssenciais.Col = 3
                GridEssenciais.Text = fGetDescrFator(oCrgCompet.CodGrupoFator, oCrgCompet.CodFator)
                GridEssenciais.Col = 4
                GridEssenciais.Text = "0"
                GridEssenciais.Col = 5
                GridEssenciais.Text = oCrgCompet.OrdemGrau
                GridEssenciais.Col = 6
                GridEssenciais.Text = "0"
                GridEssenciais.Col = 7
                GridEssenciais.Text = "0"
                GridEssenciais.Col = 8
                GridEssenciais.ColAlignment(8) = 4
                If oReqCargo.Exigivel = 1 Then
                    GridEssenciais.Text = "S"
                Else
                    GridEssenciais.Text = "N"
                End If
                ' Push the return marker before jumping, so Determinado can come back here and the
                ' row index advances only after the row is painted.
                Pilha_Encadeada.Push(1)
                GoTo Determinado
Retorno_Determinado:
                iRowEss += 1
                If iRowEss > GridEssenciais.Rows - 1 Then
                    GridEssenciais.Rows = iRowEss + 1
                End If
            End If
            ' Only oCrgCompet's cursor moves here; oReqCargo is reopened with MontaSet on each
            ' pass.
            oCrgCompet.LeProximo()
        Loop


' Shared exit for the normal path and for TrataErro, so the pointer is always restored.
Fechamento:

        Me.MousePointer = 0
        Exit Sub

' Reached only by GoTo from the second loop; Row still points at the new row, so changing Col
' across every column paints that whole row red.
Determinado:
        'Grid fica VERMELHO qdo faltar a Descrição do cargo
        For i = 0 To GridEssenciais.Cols - 1
            GridEssenciais.Col = i
            GridEssenciais.CellBackColor = Color.Red
        Next i
        GoTo Retorno_Pilha

TrataErro:
        ' Shows the error, then Resume Fechamento clears it and leaves through the normal exit;
        ' the bare Resume after it is never reached.
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume Fechamento
        Resume

Retorno_Pilha:
        'Verifica a PILHA_DE_SAIDA_DESCRITA_DO_FUNCIONAMENTO_GERAL-->>>>
        If Pilha_Encadeada.Count = 0 Then
            Err.Raise(3)
        End If
        ' Only 1 is ever pushed, so every valid pop goes back into the second loop.
        Select Case Pilha_Encadeada.Pop
            Case 1
                GoTo Retorno_Determinado
        End Select
        '<<----------------------------------------------------------fim

    End Sub

    '------------------------------------------------------------------
    Private Sub TWUnidade_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWUnidade.NodeClick
        ' Errors are skipped and execution continues at the next line, including a parse error
        ' from a tag that has no '#'.
        On Error Resume Next

        sLimpaTelaL()

        sSetBotoesEdit(False)

        ' A new node selection always starts out of edit mode, after the screen and edit buttons
        ' are reset.
        lfModoEdicaoL = 0

        ' Only tags starting with '@' are lotação nodes; any other node just leaves the cleared
        ' screen.
        If Microsoft.VisualBasic.Left(Node.Tag, 1) <> "@" Then
            sLimpaTelaL()
            sSetBotoesEdit(False)
            Exit Sub
        Else
            If Microsoft.VisualBasic.Left(Node.Tag, 1) = "@" Then

                Dim i As Short

                ' Tag format is '@code#branch': for '@ABC#3', InStr finds '#' at 5, Mid(tag, 2, 3)
                ' gives 'ABC' and Mid(tag, 6) gives 3.
                i = InStr(2, Node.Tag, "#")

                sCodLotacao = Mid(Node.Tag, 2, i - 2)

                iNroFilial = CShort(Mid(Node.Tag, i + 1))

                sMostraTelaL()

            End If

        End If
    End Sub
    '------------------------------------------------------------------
    Private Sub txCodigo_Change() Handles txCodigo.Change
        '-->>----------------------------------------------------
        If Trim(txCodigo.Text) = "" Then
            ' Clearing the code also clears the name, so no stale job name stays on screen.
            lblCargo.Caption = ""
        End If
        '<<-----------------------------------------------fim

    End Sub

    Private Sub txCodigo_KeyPress(ByRef KeyAscii As Short) Handles txCodigo.KeyPress
        '-->>----------------------------------------------------
        If KeyAscii = 13 Then
            If Trim(txCodigo.Text) <> "" Then
                ' Enter resolves the job name; an empty name is treated as not found, so message
                ' 45 is shown and nothing is loaded.
                lblCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, txCodigo.Text)
                If lblCargo.Caption = "" Then
                    Call CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
                    Exit Sub
                End If
                sMostraTela()
            End If
        End If
        '<<-----------------------------------------------fim
    End Sub

    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        '-->>----------------------------------------------------
        If Trim(txCodLotacao.Text) = "" Then
            lblNomeLotacao.Caption = ""
        End If
        '<<------------------------------------------------------fim
    End Sub

    Private Sub txCodLotacao_KeyPress(ByRef KeyAscii As Short) Handles txCodLotacao.KeyPress
        '-->>----------------------------------------------------
        If KeyAscii = 13 Then
            If Trim(txCodLotacao.Text) <> "" Then
                ' Same validation as the job code, but a valid lotação only updates sCodLotacao
                ' and does not reload the screen.
                lblNomeLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotacao.Text)
                If lblNomeLotacao.Caption = "" Then
                    Call CR77Lib.oErr.CR_Msg(45, 16, "Crítica")
                    Exit Sub
                End If
                sCodLotacao = txCodLotacao.Text
            End If
        End If
        '<<------------------------------------------------fim
    End Sub

    Private Sub txDescrDet_Change() Handles txDescrDet.Change
        '-->>------------------------------------------------
        If lfLoading Then Exit Sub
        ' Every change handler of this shape enables save and delete only for user edits: neither
        ' while the form is loading data nor in consult mode.
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<-------------------------------------------fim
    End Sub

    Private Sub txDescrLocal_Change() Handles txDescrLocal.Change
        '-->>----------------------------------------------------
        If lfLoadingL Then Exit Sub
        ' Edit mode 1 is kept as it is; any other mode becomes 2 on the first user change to this
        ' field.
        If lfModoEdicaoL <> 1 Then lfModoEdicaoL = 2
        sSetBotoesEdit(True)
        '<<----------------------------------------------------fim
    End Sub

    Private Sub txDescrReq_Change() Handles txDescrReq.Change
        '-->>-------------------------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<---------------------------------------------------------------fim
    End Sub

    Private Sub txDescrSum_Change() Handles txDescrSum.Change
        '-->>-------------------------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<---------------------------------------------------------------fim
    End Sub

    Private Sub txeData_Change() Handles txeData.Change
        '-->>----------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<----------------------------------------------------fim
    End Sub

    Private Sub TxGapAceito_Change() Handles TxGapAceito.Change
        '-->>------------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<--------------------------------------------fim
    End Sub

    Private Sub txPapel_Change() Handles txPapel.Change
        '-->>-------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<-------------------------------------------fim
    End Sub

    Private Sub txPeso_Change() Handles txPeso.Change
        '-->>------------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<----------------------------------------------fim
    End Sub

    Private Sub txPeso_KeyPress(ByRef KeyAscii As Short) Handles txPeso.KeyPress
        ' Swallows Enter, comma and period, so the weight is typed without a decimal separator and
        ' Enter does not reach the box.
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii = 44 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 0
    End Sub

    Private Sub txPontosGrau_Change() Handles txPontosGrau.Change
        '-->>------------------------------------------------
        If lfLoading Then Exit Sub
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<---------------------------------------------fim
    End Sub

    Private Sub txPontosGrau_KeyPress(ByRef KeyAscii As Short) Handles txPontosGrau.KeyPress
        ' Same filter as the weight box: Enter, comma and period are discarded.
        If KeyAscii = 13 Then KeyAscii = 0
        If KeyAscii = 44 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 0
    End Sub

    '------------------------------------------------------------------------------------------------
    Public Sub sGridEssenciais()
        '-->>-----------------------
        With GridEssenciais
            ' Builds the header row; the column order must match the indices 0 to 8 that
            ' sMontaGrid writes. Here the row count uses 230 per row, e.g. a height of 2300 gives
            ' 10 rows.
            .Clear()
            .Cols = 9
            .Rows = .Height / 230
            '
            .FixedAlignment(0) = 2
            .FixedAlignment(1) = 2
            .FixedAlignment(2) = 2
            .FixedAlignment(3) = 2
            .FixedAlignment(4) = 2
            .FixedAlignment(5) = 2
            .FixedAlignment(6) = 2
            .FixedAlignment(7) = 2
            .FixedAlignment(8) = 2
            '
            .ColWidth(0) = 950
            .ColWidth(1) = 2900
            .ColWidth(2) = 900
            .ColWidth(3) = 2900
            .ColWidth(4) = 950
            .ColWidth(5) = 500  'Grau
            .ColWidth(6) = 500  'Peso
            .ColWidth(7) = 700
            .ColWidth(8) = 550
            '
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Grupo de Competências"
            .Col = 2
            .Text = "#"
            .Col = 3
            .Text = "Descrição Habilidade/Conhecimentos"
            .Col = 4
            .Text = "GAP Aceito"
            .Col = 5
            .Text = "Grau"
            .Col = 6
            .Text = "Peso"
            .Col = 7
            .Text = "Pontos"
            .Col = 8
            .Text = "Exige"
        End With
        '<<-----------------------------fim
    End Sub

    '------------------------------------------------------------------------------------------------
    Public Sub sGridEspecificas()
        '-->>-----------------------
        With GridEspecificas
            ' Same layout as sGridEssenciais, but with a shorter caption in column 3.
            .Clear()
            .Cols = 9
            .Rows = .Height / 230
            '
            .FixedAlignment(0) = 2
            .FixedAlignment(1) = 2
            .FixedAlignment(2) = 2
            .FixedAlignment(3) = 2
            .FixedAlignment(4) = 2
            .FixedAlignment(5) = 2
            .FixedAlignment(6) = 2
            .FixedAlignment(7) = 2
            .FixedAlignment(8) = 2
            '
            .ColWidth(0) = 950
            .ColWidth(1) = 2900
            .ColWidth(2) = 900
            .ColWidth(3) = 2900
            .ColWidth(4) = 950
            .ColWidth(5) = 500  'Grau
            .ColWidth(6) = 500  'Peso
            .ColWidth(7) = 700
            .ColWidth(8) = 550
            '
            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Grupo de Competências"
            .Col = 2
            .Text = "#"
            .Col = 3
            .Text = "Descr. Habilidade/Conhec."
            .Col = 4
            .Text = "GAP Aceito"
            .Col = 5
            .Text = "Grau"
            .Col = 6
            .Text = "Peso"
            .Col = 7
            .Text = "Pontos"
            .Col = 8
            .Text = "Exige"
        End With
        '<<-----------------------------fim

    End Sub

    '------------------------------------------------------------------------------------------------
    Public Function fGetDescrFator(ByVal pCodGrupo As String, ByVal pCdFator As String) As String
        '-->>------------------------------------------------------
        Dim AdoFatores As ADODB.Recordset
        Dim cmdFator As ADODB.Command
        Dim csFator As String
        Dim sFator As String
        On Error GoTo Erro_fGetDescrFator
        fGetDescrFator = ""
        '
        csFator = "SELECT * FROM CAD_FATOR "
        ' The '?' placeholders are bound in the order the parameters are appended: group first,
        ' then factor.
        csFator = csFator & " WHERE CodGrupoFator=?"
        csFator = csFator & " AND CodFator=?"
        '
        sFator = ""
        fGetDescrFator = ""
        cmdFator = New ADODB.Command
        cmdFator.ActiveConnection = HSIS.BDConexao
        cmdFator.CommandText = csFator
        ' The size is the length plus one, so it is never zero for an empty code; appending ""
        ' turns a Nothing argument into an empty string.
        cmdFator.Parameters.Append(cmdFator.CreateParameter("CodGrupoFator", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(pCodGrupo) + 1, pCodGrupo & ""))
        cmdFator.Parameters.Append(cmdFator.CreateParameter("CodFator", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(pCdFator) + 1, pCdFator & ""))
        AdoFatores = cmdFator.Execute()
        If AdoFatores.EOF = False Then
            If IsDBNull(AdoFatores.Fields("DenominacaoFator").Value) = False Then
                sFator = AdoFatores.Fields("DenominacaoFator").Value
            End If
            fGetDescrFator = sFator & ""
        End If
Sai_fGetDescrFator:
        ' Runs on both the success path and the error path, so the recordset is always passed on
        ' to be closed.
        D_FechaRecordset(AdoFatores)
        AdoFatores = Nothing
        Exit Function
Erro_fGetDescrFator:
        ' Resume clears the error, and the caller gets the empty result set at the start.
        Resume Sai_fGetDescrFator
        '<<-----------------------------fim
    End Function

    '-----------------------------------------------------------------------------------------------------
    Private Sub txtTipoConhecimento_Change(ByRef Index As Short)
        '-->>-------------------------------------------
        If lfLoading Then Exit Sub
        ' Index is not read, so a change in any element of the txtTipoConhecimento array has the
        ' same effect.
        If mModoConsulta Then Exit Sub
        '
        CRTBAR1.CR_SetBotao(tbSalva, tbHabilitado)
        CRTBAR1.CR_SetBotao(tbExclui, tbHabilitado)
        '<<------------------------------------------fim
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' The base form is built first, and the controls and control arrays are wired up after it.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000, cmdPList_002, cmdPList_001})
        txtTipoConhecimento = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {txtTipoConhecimento_003, txtTipoConhecimento_002, txtTipoConhecimento_001})
        opDescr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opDescr_000, opDescr_001})
        optExige = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optExige_000, optExige_001})
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
