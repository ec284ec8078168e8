' Holds the button and control event handlers of the planned staffing table form. sBuscaQuadro
' reads the planned records through oQLP and fills grQLP. The grid is grouped by filial, lotação
' and tipo de pessoa, or shown consolidated, with a totals row at the end. The generate and
' recalculate handlers fill the PAR properties of oQLP and call its generation routines. On
' success they reload competences, close the parameter frame and search again. The CRFILIAL1 and
' CRLOT1 events store iNroFilial and sCodLotacao, which the search uses only when the matching
' filter checkbox is checked.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary

Partial Friend Class f77QLPlanejado
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Controls declared WithEvents so their events can be bound by Handles clauses; grQLP is the
    ''' result grid and the tx fields hold the per-cargo budget calculation.
    ''' </summary>
    Public WithEvents grQLP As VBLibrary.VB6MSFlexGrid
    Public WithEvents txValorCargo As VBLibrary.VB6TextBox
    Public WithEvents txEncargos As VBLibrary.VB6TextBox
    Public WithEvents txCodCargo As VBLibrary.VB6TextBox
    Public WithEvents txOrcamento As VBLibrary.VB6TextBox
    Public WithEvents txQuantidade As VBLibrary.VB6TextBox
    Public WithEvents lblTotal As VBLibrary.VB6Label
    Public WithEvents lblSituacao As VBLibrary.VB6Label

    ''' <summary>
    ''' Fills grQLP from oQLP, keeping a key per grid row in vChave. The local stack stands in for
    ''' GoSub: each call site pushes a number, jumps to NovaLinha or Pinta, and Retorna pops it to
    ''' jump back. An empty stack at Retorna raises error 3. Any error shows a message and resumes
    ''' at Sai_Norm, so the grid is made visible and the cursor restored.
    ''' </summary>
    Private Sub sBuscaQuadro()
        Dim i As Short
        ' i starts at zero and is only advanced by NovaLinha, so the first data row is grid row 1,
        ' below the header row.
        Dim GosubStack As New Stack(Of Integer)
        On Error GoTo Err_Controle
        ' -----------------------------------
        Dim j As Short
        Dim iFil As Short
        Dim sLot As String
        Dim sTp As String
        Dim lCor As Integer
        ' -----------------------------------
        sLot = ""
        sTp = ""

        ' Valida Competencia
        If CR77Lib.oLib.CR_fValidaCompetencia(Me.txeCompet.FormattedText) Then
            Call CR77Lib.oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            Exit Sub
        End If

        ' Setting Rows to 1 before resizing discards all earlier data rows. The grid is then
        ' pre-sized to the rows its height holds and hidden while it is filled.
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grQLP
            .Rows = 1
            .Rows = CInt(.Height / 230)
            grQLP.Visible = False
        End With
        iFil = 0
        sLot = ""
        sTp = ""
        lTotalQL = 0
        nTotalOrc = 0
        VB6ArrayMethods.Erase6(vChave, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)

        oQLP.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
        oQLP.Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCompet))

        ' liSituacao defaults to 1, shown by lblSituacao and read by the generate buttons as a
        ' closed plan. Only a zero Retorno from QLC_MontaSet replaces it with QLC_Situacao; any
        ' other Retorno keeps 1.
        liSituacao = 1
        oQLP.TotalSet = False
        ' QLC_MontaSet receives only the first four characters of the competence value.
        oQLP.QLC_MontaSet(CShort(Microsoft.VisualBasic.Left(CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeCompet), 4)))
        If oQLP.Retorno = 0 Then
            liSituacao = oQLP.QLC_Situacao
        ElseIf oQLP.Retorno = 1 Then
            liSituacao = 1
        End If
        If liSituacao = 1 Then
            Me.lblSituacao.Visible = True
        Else
            Me.lblSituacao.Visible = False
        End If

        ' Each filter is passed only when its checkbox is checked; otherwise it is zero or empty.
        ' The print button is enabled only when QLP_MontaSet returns Retorno 0, the same condition
        ' that starts the read loop.
        With oQLP
            If chkPorFilial.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .NroFilial = iNroFilial
            Else
                .NroFilial = 0
            End If
            If chkPorLotacao.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .CodEmpresaLotacao = CR77Lib.P_EmpLotac
                .CodLotacao = sCodLotacao
            Else
                .CodLotacao = ""
            End If
            If chkPorTpPessoa.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .TipoPessoa = sTpPessoa
            Else
                .TipoPessoa = ""
            End If
            If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .Consolidado = True
            Else
                .Consolidado = False
            End If
            .TotalSet = True
            .QLP_MontaSet()
            If .Retorno = 0 Then
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr3Imprimir, CRToolBar80.crEnumTBBotaoStatus.crAtivado)
            Else
                CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.cr3Imprimir, CRToolBar80.crEnumTBBotaoStatus.crDesativado)
            End If
        End With
        ' Each pass writes one record and advances with QL_LeProximo until Retorno is no longer
        ' zero.
        Do While oQLP.Retorno = 0
            If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
                ' Grouped mode writes a header row whenever filial, lotação or tipo de pessoa
                ' changes from the previous record. A new filial clears sLot, and a new lotação
                ' clears sTp, so the lower headers are repeated under each new parent even when
                ' their codes match.
                If oQLP.NroFilial <> iFil Then
                    GosubStack.Push(1)
                    GoTo NovaLinha
Ret1:
                    With grQLP
                        .Row = i
                        .Col = 0
                        .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = CStr(oQLP.NroFilial) & "-" & oQLP.NomeFilial
                    End With
                    ' Filial and lotação header rows are painted across all columns, each in its
                    ' own color. The tipo de pessoa row is not painted.
                    lCor = &HFF00
                    GosubStack.Push(2)
                    GoTo Pinta
Ret2:
                    iFil = oQLP.NroFilial
                    sLot = ""
                End If

                If oQLP.CodLotacao <> sLot Then
                    GosubStack.Push(3)
                    GoTo NovaLinha
Ret3:
                    With grQLP
                        .Row = i
                        .Col = 0
                        .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = VB6Methods.String6(5, " ") & oQLP.CodLotacao & "-" & oQLP.NomeLotacao
                    End With
                    lCor = &HC0FFFF
                    GosubStack.Push(4)
                    GoTo Pinta
Ret4:
                    sLot = oQLP.CodLotacao
                    sTp = ""
                End If

                If oQLP.TipoPessoa <> sTp Then
                    GosubStack.Push(5)
                    GoTo NovaLinha
' The tipo de pessoa header shares its row with the first cargo: no painting or return happens
' here, so control falls through to write the cargo columns on this same row.
Ret5:
                    With grQLP
                        .Row = i
                        .Col = 0
                        .set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                        .Text = VB6Methods.String6(10, " ") & oQLP.TipoPessoa & "-" & oQLP.NomeTipoPessoa
                        sTp = oQLP.TipoPessoa
                    End With
                Else
                    ' The same tipo de pessoa as the previous record only needs a new row for the
                    ' cargo.
                    GosubStack.Push(6)
                    GoTo NovaLinha
Ret6:
                    With grQLP
                        .Row = i
                    End With
                End If
            Else
                GoTo Atribui
            End If
            ' vChave is indexed by grid row and is only written on cargo rows. Header rows keep an
            ' empty entry because ReDim Preserve grows the array past them.
            ReDim Preserve vChave(i)
            vChave(i) = CStr(oQLP.NroFilial) & "@" & oQLP.CodLotacao & "@" & oQLP.TipoPessoa

            With grQLP
                .Col = 1
                .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                .Text = oQLP.CodCargo
                .Col = 2
                .set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                .Text = oQLP.NomeCargo
                .Col = 3
                .Text = CStr(oQLP.Quantidade)
                .Col = 4
                ' Column 4 and the budget total both use remuneration plus encargos, while
                ' lTotalQL sums quantities.
                .Text = VB6Methods.Format6(oQLP.Remuneracao + oQLP.Encargos, "#,##0.00", 0, 0)

                lTotalQL = lTotalQL + oQLP.Quantidade
                nTotalOrc = nTotalOrc + (oQLP.Remuneracao + oQLP.Encargos)
            End With

            GoTo Prox_Reg
' Consolidated mode writes one row per cargo with no grouping and no vChave entry.
' QLP_BuscaValoresConsolidados is called before quantity and values are read, so columns 3 and 4
' show consolidated figures.
Atribui:
            GosubStack.Push(7)
            GoTo NovaLinha
Ret7:
            With grQLP
                .Row = i

                .Col = 1
                .set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
                .Text = oQLP.CodCargo
                .Col = 2
                .Text = oQLP.NomeCargo
                oQLP.QLP_BuscaValoresConsolidados(oQLP.CodCargo)
                .Col = 3
                .Text = CStr(oQLP.Quantidade)
                .Col = 4
                .Text = VB6Methods.Format6(oQLP.Remuneracao + oQLP.Encargos, "#,##0.00", 0, 0)

                lTotalQL = lTotalQL + oQLP.Quantidade
                nTotalOrc = nTotalOrc + (oQLP.Remuneracao + oQLP.Encargos)
            End With

Prox_Reg:
            oQLP.QL_LeProximo(crEnumQLModoSet.cr0Planejado, 0)
            ' DoEvents keeps the form responsive during long reads while the grid is hidden.
            VB6Methods.DoEvents6()
        Loop
        With grQLP
            ' Adding 2 leaves one blank row before TOTAIS. For example, with a filial header, a
            ' lotação header and two cargos in one tipo de pessoa, the rows are 1 to 4 and TOTAIS
            ' lands on row 6.
            i = i + 2
            If i > (.Rows - 1) Then
                .Rows = i + 1
            End If
            .Row = i : .Col = 0 : .Text = "TOTAIS"
            .Col = 3 : .Text = CStr(lTotalQL)
            .Col = 4 : .Text = VB6Methods.Format6(nTotalOrc, "#,##0.00", 0, 0)
            lCor = &HFFFF
        End With
        ' Return number 8 sends Retorna to Sai_Norm after the totals row is painted, which ends
        ' the routine.
        GosubStack.Push(8)
        GoTo Pinta

Sai_Norm:
        grQLP.Visible = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Err_Controle:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Quadro", 0)
        Resume Sai_Norm

' Advances the current row and grows the grid by one row when the data passes the pre-sized area.
NovaLinha:
        i = i + 1
        If i > grQLP.Rows - 1 Then
            grQLP.Rows = i + 1
        End If
        GoTo Retorna

' Colors every column of the current grid row with lCor, then falls into Retorna.
Pinta:
        For j = 0 To grQLP.Cols - 1
            grQLP.Col = j
            grQLP.CellBackColor = VB6Support.FromOleColor6(lCor)
        Next j

Retorna:
        If GosubStack.Count = 0 Then Err.Raise(3)
        Select Case GosubStack.Pop()
            Case 1
                GoTo Ret1
            Case 2
                GoTo Ret2
            Case 3
                GoTo Ret3
            Case 4
                GoTo Ret4
            Case 5
                GoTo Ret5
            Case 6
                GoTo Ret6
            Case 7
                GoTo Ret7
            Case 8
                GoTo Sai_Norm
        End Select
    End Sub

    ''' <summary>
    ''' Gets the vacancy total for the chosen cargo and derives the budget fields. Orçamento is
    ''' value times quantity. Encargos is orçamento times nEncargos plus ValorFixoEncargos per
    ''' vacancy. For example, value 1000, quantity 3, nEncargos 0.2 and fixed 50 give 3000, then 600
    ''' + 150 = 750, and a total of 3750.
    ''' </summary>
    Private Sub cmdBuscaQtdeQdrVagas_Click() Handles cmdBuscaQtdeQdrVagas.Click
        ' ************************
        ' BUSCA VALOR CARGO
        ' ************************
        On Error Resume Next
        Dim lQtde As Integer

        ' Without a cargo code, an error is shown and focus moves to the cargo pick list button.
        If txCodCargo.Text = "" Then
            Call CR77Lib.oErr.CR_ExibeErros(699, "", 16, "Crítica", 1)
            cmdPList(0).SetFocus()
            Exit Sub
        End If

        ' Busca Qtde Vagas Quadro Fixo ou Projetado
        CR77Lib.oModObj.CR_f77VagaQuadroVagasTotal(CR77LibLogin.HSIS.CodEmpresa, iNroFilial, sCodLotacao, sTpPessoa, txCodCargo.Text, CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)), lQtde)
        txQuantidade.Text = CStr(lQtde)

        If Not VB6Methods.IsNumeric6(txValorCargo.Text) Then txValorCargo.Text = CStr(0)
        If Not VB6Methods.IsNumeric6(txQuantidade.Text) Then txQuantidade.Text = CStr(0)
        txOrcamento.Text = VB6Methods.Format6(CDbl(txValorCargo.Text) * CDbl(txQuantidade.Text), "#,##0.00", 0, 0)
        ' Encargos is computed from the formatted orçamento text, so it uses the value rounded to
        ' two decimals.
        txEncargos.Text = VB6Methods.Format6(CDbl(txOrcamento.Text) * nEncargos, "#,##0.00", 0, 0)
        txEncargos.Text = VB6Methods.Format6(CDbl(txEncargos.Text) + ValorFixoEncargos * CDbl(txQuantidade.Text), "#,##0.00", 0, 0)

        Dim vTotCusto As Double
        Dim vTotEncargo As Double

        ' The label total repeats the calculation in Double variables and does not read back the
        ' formatted encargos text.
        vTotCusto = CDbl(txValorCargo.Text) * CDbl(txQuantidade.Text)
        vTotEncargo = CDbl(txOrcamento.Text) * nEncargos
        vTotEncargo = vTotEncargo + ValorFixoEncargos * CDbl(txQuantidade.Text)

        lblTotal.Caption = VB6Methods.Format6(vTotCusto + vTotEncargo, "#,##0.00", 0, 0)
    End Sub

    Private Sub cmdCompEncargos_Click() Handles cmdCompEncargos.Click

        ' ****************************************************************************************
        ' *** Formulário com Composição de Encargos
        ' ****************************************************************************************
        f77ComposicaoEncargos.Show(1, Nothing)

    End Sub

    ''' <summary>
    ''' Hides the parameter frame and puts the toolbar and form lock back in the state opposite to
    ''' cmdParametros.
    ''' </summary>
    Private Sub cmdFecha_Click() Handles cmdFecha.Click

        CRTBAR1.CR_SetBarra(("1222201"))
        sBloqueio(True, False)
        frParametros.Visible = False

    End Sub

    Private Sub cmdParametros_Click() Handles cmdParametros.Click

        ' ZOrder(0) brings the frame in front of the grid, and the frame label mirrors the current
        ' competence.
        frParametros.Visible = True
        frParametros.ZOrder(0)
        lblCompet.Caption = Me.txeCompet.FormattedText
        CRTBAR1.CR_SetBarra(("2222202"))
        sBloqueio(False, False)
    End Sub

    ''' <summary>
    ''' Sets up the shared pick list PL1 by Index: 0 for cargos and 1 for payroll sheets of the
    ''' current competence. The SQL is assembled here and Ativa opens the list.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        ' ********************************************
        ' *** PLIST DE CARGO
        ' ********************************************
        On Error Resume Next
        ' -----------------------------------
        Dim sFrom As String
        Dim fNumerico As Boolean
        ' -----------------------------------
        sFrom = ""
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.crPListSelecao
            .Indice = Index
            Select Case Index
                Case 0
                    .Titulo = "Cargos"
                    .Campo1 = "CodCargo"
                    .Campo2 = "Denominacao"
                    .Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"

                    ' When cargo codes are numeric, sorting by code uses a conversion suited to
                    ' the database class in BDClasse, so codes order as numbers rather than text.
                    fNumerico = CR77Lib.oModObj.CR_f76CodCargoNumerico()
                    If fNumerico Then
                        '********************************************************************************
                        With CR77LibLogin.HSIS
                            'Ordena Numericamente
                            If .BDClasse = 0 Then    '''Access CR_ACCESS
                                PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                            ElseIf .BDClasse = 1 Then
                                PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                            ElseIf .BDClasse = 2 Or .BDClasse = 3 Or .BDClasse = 4 Then
                                PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                            Else
                                PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                            End If
                        End With
                        '********************************************************************************
                    Else
                        'Ordena Alfaumericamente
                        PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                    End If
                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

                Case 1
                    .Titulo = "Folhas de Pagamento"
                    .TituloCol1 = "Código"
                    .TituloCol2 = "Nome"
                    .TituloCol3 = "Inic.Vigência"
                    .TituloCol4 = "Fim Vigência"
                    .Campo1 = "pclCodFolha"
                    .Campo2 = "tflDenominFolha"
                    .Campo3 = "pclDtInicVigencia"
                    .Campo4 = "pclDtFimVigencia"
                    ' Limits the sheets to the company codes in use, the fixed type and
                    ' characteristic values, and the competence typed on the form.
                    sFrom = "PARAMCALC,TIPOFOLHA WHERE pclCodFolha=tflCodFolha"
                    sFrom = sFrom & " AND tflCodEmpresa='" & CR77Lib.P_EmpTpFolha & "'"
                    sFrom = sFrom & " AND tflTipoFolha=0"
                    sFrom = sFrom & " AND pclCaracFolha=0"
                    sFrom = sFrom & (" AND pclDataCompetencia=" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
                    sFrom = sFrom & " AND pclCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "'"
                    .Sql = sFrom
                    .SqlOrdCod = "pclCodFolha ASC,pclDtInicVigencia ASC"
                    .SqlOrdAlfa = "tflDenominFolha ASC,pclDtInicVigencia ASC"
            End Select
            .Ativa()
        End With

    End Sub

    ''' <summary>
    ''' Refused while the plan is closed. On success, competences are reloaded, the parameter frame
    ''' is closed and the grid is searched again.
    ''' </summary>
    Private Sub cmdRecalcOrcamento_Click() Handles cmdRecalcOrcamento.Click
        ' *****************************************************************
        ' Gera orçamento do QL Planejado a Partir do Orçamento Previsto
        ' Para os meses a frente, com % reajuste informado na Folha 1
        ' *****************************************************************

        On Error GoTo Trata_Err

        If liSituacao = 1 Then
            VB6Methods.MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        If fCriticaParametros() Then

            ' Non-numeric month counts become 0, and 0 passes the range check.
            If Not VB6Methods.IsNumeric6(txNroMesesAvante.Text) Then txNroMesesAvante.Text = CStr(0)
            If CShort(txNroMesesAvante.Text) < 0 Or CShort(txNroMesesAvante.Text) > 12 Then
                VB6Methods.MsgBox6("Número de meses deve estar entre 1 e 12!", MsgBoxStyle.Critical, "Crítica")
                MousePointer = VBRUN.MousePointerConstants.vbDefault
                Exit Sub
            End If

            With CR77Lib.oProgresso
                .CR_iAtivaGlobal = False
                .CR_iPermiteInterromper = True
                .CR_iTituloJanela = "Geração do QL Planejado Inicial"
                .CR_iTituloProcesso = "Gerando..."

                Call .CR_SetProgresso("", 0)
            End With

            With oQLP
                ' PARInformado is 0 when fInformado is set; otherwise it is 1 or 2 depending on
                ' which encargo option is selected.
                If fInformado Then
                    .PARInformado = 0
                Else
                    If opTpEncargo(0).Value = True Then
                        .PARInformado = 1
                    Else
                        .PARInformado = 2
                    End If
                End If
                .PARValorMedio = CShort(If(fValorMedio, 1, 0))
                .PARPercEncargos = nEncargos
                .PARQHAjuste = CDbl(txQHAjuste.Text)
                .Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
                .QLP_RecalculaOrcamento(CShort(txNroMesesAvante.Text))
                If .Retorno = 0 Then
                    ' Carrega Novamente Competencia
                    sCarregaCompetencias()
                    cmdFecha_Click()
                    cmdBusca_Click()
                End If
            End With
        End If

' The normal and error paths both end here, so the progress window is closed and the cursor
' restored in either case.
Fim:
        CR77Lib.oProgresso.CR_Termina()
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gera Quadro Inicial", 0)

        Resume Fim

    End Sub

    Private Sub cmdGeraQL_Click() Handles cmdGeraQL.Click
        ' Generates the initial planned staffing table of the competence from the option chosen
        ' in optGeracao (0 register, 1 payroll, 2 the plan of txeCompetGeracao), replicated for
        ' txMeses months ahead when chkGeraAvante is checked.
        On Error GoTo Trata_Err

        If liSituacao = 1 Then
            VB6Methods.MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        ' A nonzero result means the competence is invalid; sBuscaQuadro uses the same test.
        If oLib.CR_fValidaCompetencia(txeCompet.FormattedText) <> 0 Then
            Call oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            Exit Sub
        End If

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        If fCriticaParametros() Then

            ' When chkGeraAvante is unchecked the month count is forced to 0, so only the
            ' competence itself is generated.
            If Not VB6Methods.IsNumeric6(txMeses.Text) Or chkGeraAvante.Value = 0 Then txMeses.Text = CStr(0)
            If CShort(txMeses.Text) < 0 Or CShort(txMeses.Text) > 12 Then
                VB6Methods.MsgBox6("Número de meses deve estar entre 1 e 12!", MsgBoxStyle.Critical, "Crítica")
                ' Leaving through Fim also closes the progress object and restores the cursor,
                ' even though progress was not started yet.
                GoTo Fim
            End If

            With CR77Lib.oProgresso
                .CR_iAtivaGlobal = False
                .CR_iPermiteInterromper = True
                .CR_iTituloJanela = "Geração do QL Planejado Inicial"
                .CR_iTituloProcesso = "Gerando..."

                Call .CR_SetProgresso("", 0)
            End With

            With oQLP
                If fInformado Then
                    .PARInformado = 0
                Else
                    If opTpEncargo(0).Value = True Then
                        .PARInformado = 1
                    Else
                        .PARInformado = 2
                    End If
                End If
                .PARValorMedio = CShort(If(fValorMedio, 1, 0))
                .PARPercEncargos = nEncargos
                .PARQHAjuste = CDbl(txQHAjuste.Text)
                .PARMesesAvante = CShort(txMeses.Text)
                .CodEmpresa = HSIS.CodEmpresa
                .Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
                .QLP_GeraQuadroInicial(iOpcaoGeracao, Val(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompetGeracao)), C_VincMovimQuadroVagas, chkQtdeQuadroVagas.Value)
                If .Retorno = 0 Then
                    ' An audit entry with the competence is recorded only when generation returns
                    ' 0.
                    CR77Lib.oAudit.CR_Registra("Quadro Lot.Planejado/Gera:" & txeCompet.FormattedText)
                    sCarregaCompetencias()
                    cmdFecha_Click()
                    cmdBusca_Click()
                End If
            End With
        End If

Fim:
        CR77Lib.oProgresso.CR_Termina()
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Gera Quadro Inicial", 0)
        Resume Fim

    End Sub

    ''' <summary>
    ''' Shows errors raised by the filial selector and resets the cursor that a search may have left
    ''' as an hourglass.
    ''' </summary>
    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        ' **************************************************************************
        ' Procedimento: CRFILIAL.Erro()
        ' Finalidade  : Exibir erro e se permite acesso cancela processamento
        ' **************************************************************************
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Filial", Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A negative answer clears the filial to 0, the same value sBuscaQuadro sends when the filial
    ''' filter is off.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        ' **************************************************************************
        ' Procedimento: CRFILIAL.Resposta()
        ' Finalidade  : Controle da resposta apos busca
        ' Parametros  : pModo = true ou false
        ' **************************************************************************
        If pModo Then
            iNroFilial = CShort(CRFILIAL1.CR_NroFilial)
        Else
            iNroFilial = 0
        End If

    End Sub

    ''' <summary>
    ''' Same handling as the filial selector, except the error caption comes from the component's
    ''' OndeOcorreu argument.
    ''' </summary>
    Private Sub CRLOT1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRLOT1.Erro
        ' **************************************************************************
        ' Procedimento: CRLOT.Erro()
        ' Finalidade  : Exibir erro e se permite acesso cancela processamento
        ' **************************************************************************
        Call CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' A negative answer clears sCodLotacao, so a checked lotação filter would then pass an empty
    ''' code.
    ''' </summary>
    Private Sub CRLOT1_Resposta(ByVal pModo As Boolean) Handles CRLOT1.Resposta
        ' **************************************************************************
        ' Procedimento: CRLOT.Resposta()
        ' Finalidade  : Controle da resposta apos busca
        ' Parametros  : pModo = true ou false
        ' **************************************************************************
        If pModo Then
            sCodLotacao = CRLOT1.CR_CodLotacao
        Else
            sCodLotacao = ""
        End If

    End Sub

End Class
