' Shows planned against realized headcount and cost for one competence in the grid grQLE, and
' generates or prints that realized table through the o76QuadroLotacao object oQLP. A competence
' comes from List1 or txeCompet. cmdBusca validates it, and sBuscaQuadro prepares the table once
' per competence (tracked by fConsolidado), copies the filial, lotação, tipo-de-pessoa and
' consolidated choices onto oQLP, then walks the record set with QLE_MontaSet and QL_LeProximo.
' Generation reads frParametros, which fCriticaParametros checks and fGeraQuadro copies onto
' oQLP's PAR properties, and oQLP_Progresso reports its progress. The selectors CRFILIAL1, CRLOT1
' and CRTPES1 fill iNroFilial, sCodLotacao and sTpPessoa through their Resposta events, and both
' the grid load and printing read those fields. fLoading is set during search and generation, so
' Form_Unload refuses to close meanwhile.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Partial Friend Class f77QLExistente
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' oQLP is the one data object behind every query, generation and parameter read. It is
    ''' declared WithEvents so its Progresso event reaches oQLP_Progresso, and Form_Unload releases
    ''' it.
    ''' </summary>
    Private WithEvents oQLP As o76QuadroLotacao = New o76QuadroLotacao
    ''' <summary>
    ''' True while a search or generation runs. Form_Unload cancels closing while it is set.
    ''' </summary>
    Dim fLoading As Boolean
    Dim iModoEdicao As Short
    ''' <summary>
    ''' A filial number of 0 means no filial filter. It is set by CRFILIAL1_Resposta, cleared when
    ''' chkPorFilial is unchecked, and read by sBuscaQuadro and by printing.
    ''' </summary>
    Dim iNroFilial As Short
    ''' <summary>
    ''' True once QLE_PreparaQuadro has succeeded for the current competence, so later searches skip
    ''' that step. List1_Click, cmdGera_Click and the regeneration path in sBuscaQuadro clear it so
    ''' the next search prepares again.
    ''' </summary>
    Dim fConsolidado As Boolean
    ''' <summary>
    ''' An empty lotação or tipo-de-pessoa code means no filter. These fields follow the same set
    ''' and clear rules as iNroFilial, through the CRLOT1 and CRTPES1 events and their check boxes.
    ''' </summary>
    Dim sCodLotacao As String = ""
    Dim sTpPessoa As String = ""
    Dim sCodCargo As String = ""
    ''' <summary>
    ''' Grand totals that sBuscaQuadro resets and accumulates for the TOTAIS row: planned and real
    ''' quantities, planned and real cost (remuneration plus charges), and admissions, dismissals
    ''' and leaves.
    ''' </summary>
    Dim lTotalQLE As Integer
    Dim lTotalQLP As Integer
    Dim nTotalRP As Double
    Dim nTotalRE As Double
    Dim nTotalEP As Double
    Dim nTotalEE As Double
    Dim iTotalAd As Short
    Dim iTotalDm As Short
    Dim iTotalAf As Short
    ''' <summary>
    ''' Latest planned table for the typed competence, found by txeCompet_Change, with 0 when there
    ''' is none. sBuscaQuadro passes it to QLE_PreparaQuadro.
    ''' </summary>
    Dim lUltQLPlanejado As Integer
    Dim Report1 As CRRelMgr80.CRGerenciadorRelatorios = New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Loaded from the stored parameters in Form_Load. fGeraQuadro sends nEncargos, fValorMedio and
    ''' nQHAjuste to oQLP unchanged, since the parameters frame has no fields for them.
    ''' </summary>
    Dim fInformado As Boolean
    Dim nEncargos As Double
    Dim fValorMedio As Boolean
    Dim nQHAjuste As Double
    ''' <summary>
    ''' Control arrays built in InitializeComponents. Their indexes are what optCalculo,
    ''' optEncargos, optRelatorio and cmdPList are read by throughout the form.
    ''' </summary>
    Public optEncargos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optCalculo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optRelatorio As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optEncargos = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optEncargos_002, optEncargos_001, optEncargos_000})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_001, cmdPList_000, cmdPList_003})
        optCalculo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optCalculo_001, optCalculo_000})
        optRelatorio = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optRelatorio_003, optRelatorio_002})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Enables or disables the list, competence, search, generate, parameter, consolidated and grid
    ''' controls together. cmdParametros passes False while frParametros is shown, and cmdParSai
    ''' passes True when it closes.
    ''' </summary>
    Private Sub sBloqueia(ByVal pModo As Boolean)
        List1.Enabled = pModo
        txeCompet.Enabled = pModo
        cmdBusca.Enabled = pModo
        cmdGera.Enabled = pModo
        cmdParametros.Enabled = pModo
        chkConsolidado.Enabled = pModo
        grQLE.Enabled = pModo
    End Sub
    ''' <summary>
    ''' The consolidated view groups only by cargo. While it is checked, the filial, lotação and
    ''' tipo-de-pessoa boxes are unchecked and locked. Unchecking it re-enables them but leaves them
    ''' unchecked.
    ''' </summary>
    Private Sub chkConsolidado_Click() Handles chkConsolidado.Click
        If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            chkPorFilial.Value = VBRUN.CheckBoxConstants.vbUnchecked : chkPorFilial.Enabled = False
            chkPorLotacao.Value = VBRUN.CheckBoxConstants.vbUnchecked : chkPorLotacao.Enabled = False
            chkPorTpPessoa.Value = VBRUN.CheckBoxConstants.vbUnchecked : chkPorTpPessoa.Enabled = False
        Else
            chkPorFilial.Enabled = True
            chkPorLotacao.Enabled = True
            chkPorTpPessoa.Enabled = True
        End If
    End Sub
    Private Sub chkDetCompEnc_Click() Handles chkDetCompEnc.Click
    End Sub
    ''' <summary>
    ''' Unchecking resets the selector and zeroes iNroFilial, so neither the search nor the print
    ''' filter keeps the old filial. Checking enables the selector positioned on 0, and iNroFilial
    ''' changes only when CRFILIAL1 raises Resposta.
    ''' </summary>
    Private Sub chkPorFilial_Click() Handles chkPorFilial.Click
        If chkPorFilial.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            CRFILIAL1.CR_ResetFilial() : CRFILIAL1.CR_Habilita = False : iNroFilial = 0
        Else
            CRFILIAL1.CR_Habilita = True
            CRFILIAL1.CR_SetFilial(0)
        End If
    End Sub
    ''' <summary>
    ''' Same rule for lotação: unchecking empties sCodLotacao, and checking only enables the
    ''' selector until CRLOT1_Resposta supplies a code.
    ''' </summary>
    Private Sub chkPorLotacao_Click() Handles chkPorLotacao.Click
        If chkPorLotacao.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            CRLOT1.CR_ResetLotacao() : CRLOT1.CR_Habilita = False : sCodLotacao = ""
        Else
            CRLOT1.CR_Habilita = True
            CRLOT1.CR_SetLotacao("")
        End If
    End Sub
    ''' <summary>
    ''' Same rule for tipo de pessoa, with sTpPessoa filled later by CRTPES1_Resposta.
    ''' </summary>
    Private Sub chkPorTpPessoa_Click() Handles chkPorTpPessoa.Click
        If chkPorTpPessoa.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
            CRTPES1.CR_ResetTipoPessoa() : CRTPES1.CR_Habilita = False : sTpPessoa = ""
        Else
            CRTPES1.CR_Habilita = True
            CRTPES1.CR_SetTipoPessoa("")
        End If
    End Sub
    ''' <summary>
    ''' Validates the competence text before anything else. An invalid value shows error 535 and
    ''' clears fLoading. A valid value is audited and loaded into the grid by sBuscaQuadro.
    ''' </summary>
    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        Dim iRes As Short
        fLoading = True
        iRes = CR77Lib.oLib.CR_fValidaCompetencia(txeCompet.FormattedText) 'Fix 5191
        If iRes <> CRLib80.crEnumValCompetencia.crComOK Then
            iRes = CR77Lib.oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            fLoading = False
            Exit Sub
        End If
        CR77Lib.oAudit.CR_Registra("Quadro Lotação/Realizado/Busca:" & txeCompet.FormattedText) 'Audit 11/01/2016
        Call sBuscaQuadro()
        fLoading = False
    End Sub
    ''' <summary>
    ''' Builds the realized table for the typed competence. If one already exists, the user answers
    ''' the error-717 confirmation, and No aborts.
    ''' </summary>
    Private Sub cmdGera_Click() Handles cmdGera.Click
        fLoading = True
        ' Competence must be set on oQLP before QLE_ExisteQuadro, which checks it.
        oQLP.Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
        If oQLP.QLE_ExisteQuadro() Then 'Fix 7849
            If CR77Lib.oErr.CR_ExibeErros(717, "", 292, "Confirmação", 1) = MsgBoxResult.No Then
                fLoading = False
                Exit Sub
            End If
        End If
        CR77Lib.oAudit.CR_Registra("Quadro Lotação/Realizado/Gera:" & txeCompet.FormattedText)
        ' Clearing fConsolidado makes the search that follows a successful generation prepare the
        ' new data again. On success the competence list is reloaded and the grid refreshed
        ' through cmdBusca_Click.
        fConsolidado = False
        If fGeraQuadro() Then
            Call sCarregaCompetencias()
            Call cmdBusca_Click()
        End If
        fLoading = False
    End Sub
    ''' <summary>
    ''' Opens the chart form non-modally. DoEvents lets it paint before the hourglass is cleared.
    ''' </summary>
    Private Sub cmdGrafico_Click() Handles cmdGrafico.Click
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        f77GrafQLRealizado.Show(0, Nothing)
        VB6Methods.DoEvents6() 'Fix 9670
        Me.Refresh()
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub cmdParametros_Click() Handles cmdParametros.Click
        frParametros.Visible = True : sBloqueia(False)
    End Sub
    Private Sub cmdParSai_Click() Handles cmdParSai.Click
        frParametros.Visible = False : sBloqueia(True)
    End Sub
    ''' <summary>
    ''' Configures the shared pick list PL1 for the pressed button and opens it. The chosen values
    ''' return in PL1_Change under the same Index. Indexes 0 and 1 both list rubric groupings as
    ''' grupo plus subgrupo, 2 lists payroll sheets, and 3 lists plain groups. Errors are ignored
    ''' through On Error Resume Next.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        On Error Resume Next
        Dim sFrom As String = ""
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.crPLstDefault
            .Indice = Index
            Select Case Index
                Case 0, 1 'Grupo de Rubricas
                    .Titulo = "Grupos de Rubricas"
                    .TituloCol1 = "Grupo" : .TituloCol2 = "Subgrupo" : .TituloCol3 = "Denominação"
                    .Campo1 = "gsgCodGrupo" : .Campo2 = "gsgCodSubGrupo" : .Campo3 = "gsgDenomGrupamento"
                    .Sql = "GRUPAMENTO WHERE gsgCodEmpresa='" & CR77Lib.P_EmpRubrica & "'"
                    .SqlOrdCod = "gsgCodGrupo ASC,gsgCodSubGrupo ASC"
                    .SqlOrdAlfa = "gsgDenomGrupamento ASC"
                Case 2 'Folhas de Pagamento
                    .Titulo = "Folhas de Pagamento"
                    .TituloCol1 = "Código" : .TituloCol2 = "Nome" : .TituloCol3 = "Inic.Vigência" : .TituloCol4 = "Fim Vigência"
                    .Campo1 = "pclCodFolha" : .Campo2 = "tflDenominFolha" : .Campo3 = "pclDtInicVigencia" : .Campo4 = "pclDtFimVigencia"
                    ' The payroll sheet list is limited to the session company, the typed
                    ' competence, and rows whose tflTipoFolha and pclCaracFolha are both 0.
                    sFrom = "PARAMCALC,TIPOFOLHA WHERE pclCodFolha=tflCodFolha"
                    sFrom = sFrom & " AND tflCodEmpresa='" & CR77Lib.P_EmpTpFolha & "'"
                    sFrom = sFrom & " AND tflTipoFolha=0"
                    sFrom = sFrom & " AND pclCaracFolha=0"
                    sFrom = sFrom & " AND pclDataCompetencia=" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
                    sFrom = sFrom & " AND pclCodEmpresa='" & HSIS.CodEmpresa & "'"
                    .Sql = sFrom
                    .SqlOrdCod = "pclCodFolha ASC,pclDtInicVigencia ASC"
                    .SqlOrdAlfa = "tflDenominFolha ASC,pclDtInicVigencia ASC"
                Case 3
                    .Titulo = "Grupos de Rubricas"
                    .TituloCol1 = "Grupo" : .TituloCol2 = "Denominação"
                    .Campo1 = "grpCodGrupo" : .Campo2 = "grpDenominacao"
                    .Sql = "GRUPO WHERE grpCodEmpresa='" & CR77Lib.P_EmpRubrica & "'"
                    .SqlOrdCod = "grpCodGrupo ASC"
                    .SqlOrdAlfa = "grpDenominacao ASC"
            End Select
            .Ativa()
        End With
    End Sub
    ''' <summary>
    ''' Shows selector errors through the common error dialog, then restores the pointer in case an
    ''' hourglass was left on.
    ''' </summary>
    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Filial", Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' When pModo is False there is no valid choice, so iNroFilial falls back to 0 and printing
    ''' adds no filial clause.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        If pModo Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub
    Private Sub CRLOT1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRLOT1.Erro
        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' Same fallback for lotação: without a valid choice sCodLotacao is emptied, and the lotação
    ''' clause is left out of printing.
    ''' </summary>
    Private Sub CRLOT1_Resposta(ByVal pModo As Boolean) Handles CRLOT1.Resposta
        If pModo Then
            sCodLotacao = CRLOT1.CR_CodLotacao
        Else
            sCodLotacao = ""
        End If
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher. SAI unloads the form, and IMPRIME prints CES_QL_TEMPORARIO filtered like
    ''' the grid. A runtime error is shown, and the pointer is reset through Fim_Etapa.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro
        Dim sAuxFormula As String = ""
        Dim iRes As Short
        Select Case Button.Key
            Case "SAI" : VB6Methods.Unload6(Me) : Exit Sub
            Case "IMPRIME"
                ' Printing needs the print privilege for this screen. Without it the handler
                ' returns without printing.
                If CR77Lib.CR_f76ChecaUsrPriv(D_DES.D_Priv.QLExistente, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) = False Then
                    Exit Sub
                End If
                Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
                ' The selection formula always restricts to the session company and the typed
                ' competence. The filial, lotação and tipo-de-pessoa clauses below are added only
                ' when those fields hold a value. For example, filial 3 appends " AND
                ' {CES_QL_TEMPORARIO.NroFilial}=3".
                sAuxFormula = "{CES_QL_TEMPORARIO.CodEmpresa} ='" & HSIS.CodEmpresa & "'"
                sAuxFormula = sAuxFormula & " AND {CES_QL_TEMPORARIO.Competencia}=" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
                ' Formula slots 0 to 6 fill the report header fields in a fixed order. Each slot
                ' is set on every print, with an empty string when it is unused.
                Call Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
                Call Report1.SetFormula("Compet= '" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet) & "'", 1)
                ' The company scope caption appears only when no filter is set. It reads
                ' consolidated or plain according to chkConsolidado.
                If iNroFilial = 0 And Trim(sCodLotacao) = "" And Trim(sTpPessoa) = "" Then
                    If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                        Call Report1.SetFormula("AbrangEmpresa= 'Consolidado Empresa'", 2)
                    Else
                        Call Report1.SetFormula("AbrangEmpresa= 'Quadro Empresa'", 2)
                    End If
                Else
                    Call Report1.SetFormula("AbrangEmpresa= ''", 2)
                End If
                If iNroFilial <> 0 Then
                    Call Report1.SetFormula("AbrangFilial= 'Filial: " & CRFILIAL1.CR_NomeFilal & "'", 3)
                    sAuxFormula = sAuxFormula & " AND {CES_QL_TEMPORARIO.NroFilial}=" & iNroFilial
                Else
                    Call Report1.SetFormula("AbrangFilial= ''", 3)
                End If
                If sCodLotacao <> "" Then
                    Call Report1.SetFormula("AbrangLotac= 'Lotação: " & CRLOT1.CR_Denominacao & "'", 4)
                    ' The lotação filter matches both the lotação company code and the lotação
                    ' code, as sBuscaQuadro does through CodEmpresaLotacao.
                    sAuxFormula = sAuxFormula & " AND {CES_QL_TEMPORARIO.CodEmpresaLotacao}='" & CR77Lib.P_EmpLotac & "'"
                    sAuxFormula = sAuxFormula & " AND {CES_QL_TEMPORARIO.CodLotacao}='" & sCodLotacao & "'"
                Else
                    Call Report1.SetFormula("AbrangLotac= ''", 4)
                End If
                If sTpPessoa <> "" Then
                    Call Report1.SetFormula("AbrangTpPess= 'Cargo: " & CRTPES1.CR_Denominacao & "'", 5)
                    sAuxFormula = sAuxFormula & " AND {CES_QL_TEMPORARIO.TipoPessoa}='" & sTpPessoa & "'"
                Else
                    Call Report1.SetFormula("AbrangTpPess= ''", 5)
                End If
                If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                    Call Report1.SetFormula("Consolidado= 1", 6)
                Else
                    Call Report1.SetFormula("Consolidado= 0", 6)
                End If
                Report1.SelectionFormula = sAuxFormula
                ' optRelatorio(2) picks one of two layouts depending on consolidation, and any
                ' other choice picks a third. CR_f76MontaNomeExterno resolves the file name.
                If optRelatorio(2).Value = True Then
                    If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rcqlrc", False, 0)
                    Else
                        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rcqlrd", False, 0)
                    End If
                Else
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rcqlrl", False, 0)
                End If
                ' Action(1) returns False on failure, and the report's own error code and message
                ' are then shown.
                If Report1.Action(1) = False Then
                    iRes = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select
Fim_Etapa:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Any error during printing is shown, and control resumes at Fim_Etapa, so the pointer is always
' reset.
Trata_Erro:
        iRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Fim_Etapa
    End Sub
    Private Sub CRTPES1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRTPES1.Erro
        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Tipo de Pessoa", Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    Private Sub CRTPES1_Resposta(ByVal pModo As Boolean) Handles CRTPES1.Resposta
        If pModo Then
            sTpPessoa = CRTPES1.CR_CodTipoPessoa
        Else
            sTpPessoa = ""
        End If
    End Sub
    ''' <summary>
    ''' Checks and normalizes frParametros before generation. It returns True only after every check
    ''' passes. Each Exit Function shows error 715 with the section name and leaves the default
    ''' False. A non-numeric txEncAgregados becomes 0, and detailed charges force it to 0.
    ''' </summary>
    Private Function fCriticaParametros() As Boolean
        On Error Resume Next
        Dim nPercent As Double
        Dim iRes As Short

        If VB6Methods.IsNumeric6(txEncAgregados.Text) = False Then txEncAgregados.Text = CStr(0)

        ' Remuneration by group (optCalculo(1)) needs both a group and a subgroup.
        If optCalculo(1).Value Then
            If Trim(txGrupoRemun.Text) = "" Then
                iRes = CR77Lib.oErr.CR_ExibeErros(715, "", 16, "Remuneração", 1)
                Exit Function
            ElseIf Trim(txSubGrupoRemun.Text) = "" Then
                iRes = CR77Lib.oErr.CR_ExibeErros(715, "", 16, "Remuneração", 1)
                Exit Function
            End If
        End If

        ' With optEncargos(1), chkDetCompEnc decides the check: checked needs only the detailed
        ' group, unchecked needs both a group and a subgroup.
        If optEncargos(1).Value Then
            If chkDetCompEnc.Value = VBRUN.CheckBoxConstants.vbChecked Then
                If Trim(txGrupoEncargosDet.Text) = "" Then
                    iRes = CR77Lib.oErr.CR_ExibeErros(715, "", 16, "Encargos", 1)
                    Exit Function
                End If
                txEncAgregados.Text = CStr(0)
            Else
                If Trim(txGrupoEncargos.Text) = "" Then
                    iRes = CR77Lib.oErr.CR_ExibeErros(715, "", 16, "Encargos", 1)
                    Exit Function
                ElseIf Trim(txSubGrupoEncargos.Text) = "" Then
                    iRes = CR77Lib.oErr.CR_ExibeErros(715, "", 16, "Encargos", 1)
                    Exit Function
                End If
                If VB6Methods.IsNumeric6(txEncAgregados.Text) = False Then txEncAgregados.Text = CStr(0)

                nPercent = CDbl(txEncAgregados.Text)
                ' In percent mode, a value above 1 is read as a whole percentage and scaled to a
                ' fraction with four decimals. So 15 becomes 0.15 and 12.5 becomes 0.125, while
                ' 0.8 is kept as it is.
                If chkPercent.Value = VBRUN.CheckBoxConstants.vbChecked Then
                    If nPercent > 1 Then
                        nPercent = CDbl(VB6Methods.Format6(CDbl(txEncAgregados.Text) / 100, "#,##0.0000", 0, 0))
                    End If
                End If
                ' The normalized value is written back so that fGeraQuadro's CDbl reads the
                ' fraction, not the typed text.
                txEncAgregados.Text = CStr(nPercent)
            End If
        End If
        fCriticaParametros = True
    End Function
    ''' <summary>
    ''' Generates the realized table of the competence with the parameters of frParametros.
    ''' Returns True when the generation ended without error.
    ''' </summary>
    Private Function fGeraQuadro() As Boolean
        ' Validation comes first. On failure the function returns False without touching oQLP.
        If Not fCriticaParametros() Then Exit Function
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With oQLP
            .CodEmpresa = HSIS.CodEmpresa
            .Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
            ' optCalculo(0) selects the base salary. Val turns the group texts into codes, and
            ' empty text gives 0.
            .PARRemunBaseSalario = optCalculo(0).Value
            .PARCodGrupoRem = Val(txGrupoRemun.Text)
            .PARCodSubGrupoRem = Val(txSubGrupoRemun.Text)
            ' Charge option 1 is the only non-default one. Detailed composition sends the single
            ' group from txGrupoEncargosDet with subgroup 0. Otherwise option 2 sends
            ' crEncInfPercLotacao and the other options send 1, each with the grupo and subgrupo
            ' pair.
            .PAREncBasePadrao = Not optEncargos(1).Value
            If optEncargos(1).Value And chkDetCompEnc.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .PARInformado = crEnumQLEncInf.crEncInfPercLotacao
                .PARCodGrupoEnc = Val(txGrupoEncargosDet.Text)
                .PARCodSubGrupoEnc = 0
            Else
                .PARInformado = If(optEncargos(2).Value, crEnumQLEncInf.crEncInfPercLotacao, 1)
                .PARCodGrupoEnc = Val(txGrupoEncargos.Text)
                .PARCodSubGrupoEnc = Val(txSubGrupoEncargos.Text)
            End If
            ' txEncAgregados already holds a number after fCriticaParametros. chkPercent tells
            ' oQLP whether that number is a percentage or a value.
            .PAREncAgregados = CDbl(txEncAgregados.Text)
            .PAREncAgregadosTipo = If(chkPercent.Value = VBRUN.CheckBoxConstants.vbChecked, crEnumQLTpVlrEncAgreg.crEncAgregPercentual, crEnumQLTpVlrEncAgreg.crPenAgregValor)
            .PARPercEncargos = nEncargos
            .PARQHAjuste = nQHAjuste
            .PARValorMedio = CShort(If(fValorMedio, 1, 0))
        End With
        ' The progress window is set up before generation. oQLP_Progresso forwards each update and
        ' may pass back an interruption.
        With CR77Lib.oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = True
            .CR_iTituloJanela = "Geração do QL Realizado"
            .CR_iTituloProcesso = "Gerando..."
            Call .CR_SetProgresso("", 0)
        End With
        ' chkTratTransf chooses the transfer-aware generation routine.
        If chkTratTransf.Value = VBRUN.CheckBoxConstants.vbChecked Then
            oQLP.QLE_GeraQuadroRealTransf()
        Else
            oQLP.QLE_GeraQuadroReal()
        End If
        ' CR_Termina closes the progress window whatever the outcome. Success is then judged only
        ' by oQLP.Retorno being 0.
        CR77Lib.oProgresso.CR_Termina()
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        fGeraQuadro = (oQLP.Retorno = 0)
    End Function
    ''' <summary>
    ''' Connects every selector and data object to the session connection in HSIS. It leaves the
    ''' filial, lotação and tipo-de-pessoa selectors disabled and reset until their boxes are
    ''' checked, and loads the stored generation parameters. It then lays out the 12-column grid and
    ''' loads the competence list, and finally increments CR77Lib.I_ProcGeracaoAtivo, which
    ''' Form_Unload decrements.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
        With CRTPES1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodTpPessoaDefault = HSIS.TipoPessoaPadrao '5171
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRTPes80.crEnumTPESModoCarga.crCarTPES_SalNorm 'Fix 5392
            .CR_Carrega()
            .CR_Habilita = False : .CR_ResetTipoPessoa()
        End With
        Me.Icon = CR77LibView.FMDI.Icon
        Me.Top = 45
        Me.Left = 45
        Me.Height = 9090
        With oQLP
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With
        With PL1
            .DBConexao = HSIS.BDConexao : .DBClasse = HSIS.BDClasse
        End With
        '==============================================
        With CRFILIAL1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiMsgSelecao = True : .CR_IncluiTODAS = False
            .CR_UsrNome = HSIS.UsrNome : .CR_UsrNivel = HSIS.UsrNivel
            .CR_TipoRestricao = CR77Lib.oModObj.CR_TipoRestricao
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crCarFILIAL_ComSQL
            .CR_Comprimento = 5355
            .CR_Carrega()
            .CR_Habilita = False : .CR_ResetFilial()
        End With
        '==============================================
        With CRLOT1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_CodigoEstruturado = False
            .CR_IncluiMsgSelecao = True : .CR_Formato = ""
            .CR_OrdemExibicao = CRSelLot80.crEnumLOTOrdemSet.crLOTCodigoAscendente
            .CR_SelecaoTipo = CRSelLot80.crEnumLOTTipoSelecao.crLOTTipoAnalitico2
            .CR_UsrNivel = 0
            .CR_Inicializa()
            .CR_Habilita = False : .CR_ResetLotacao()
        End With

        frParametros.Left = 4320

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000002")

        ' When HSIS.CustomID equals this value, chkTratTransf starts checked, so fGeraQuadro uses
        ' QLE_GeraQuadroRealTransf.
        If CR77LibLogin.HSIS.CustomID = "CST0068" Then
            chkTratTransf.Value = VBRUN.CheckBoxConstants.vbChecked
        End If

        With oQLP
            .CodEmpresa = HSIS.CodEmpresa
            ' CodEmpresa is set first so the parameter lookup uses the session company. The PAR
            ' properties read below come from this call.
            Call .PAR_BuscaParametros()
            ' Rounded to two decimals through Format6 before being stored.
            nQHAjuste = CDbl(VB6Methods.Format6(.PARQHAjuste, "#,##0.00", 0, 0))
            optEncargos(0).Value = True

            ' PARInformado 1 keeps the stored charge percentage with option 0. Value 2 selects
            ' option 2 with percentage 0. Any other value sets fInformado, with percentage 0 and
            ' no average value.
            If .PARInformado = 1 Then
                fInformado = False
                nEncargos = CDbl(VB6Methods.Format6(.PARPercEncargos, "#,##0.0000", 0, 0))
                fValorMedio = CBool(.PARValorMedio)
                optEncargos(0).Value = True
            ElseIf .PARInformado = 2 Then
                fInformado = False
                nEncargos = 0
                fValorMedio = CBool(.PARValorMedio)
                optEncargos(2).Value = True
            Else
                fInformado = True
                fValorMedio = False
                nEncargos = 0
            End If
        End With

        ' A stored value of 0 is replaced by 220 before being shown and later sent to oQLP.
        If nQHAjuste = 0 Then nQHAjuste = 220
        lblQHAjuste.Caption = CStr(nQHAjuste)

        ' The variable caption appears only for PARInformado 2.
        If fInformado = False And oQLP.PARInformado = 2 Then
            lblVarTpPessoa.Caption = "(Variável conforme Tipo de Pessoa)"
        Else
            lblVarTpPessoa.Caption = ""
        End If

        lblPercEncargos.Caption = VB6Methods.Format6(nEncargos, "#,##0.0000", 0, 0)
        With grQLE
            .Cols = 12
            ' Row count is pre-sized to the grid height divided by 230, so a height of 4600 gives
            ' 20 rows.
            .Rows = CInt(.Height / 230)
            .FixedAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(7) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(8) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 3000
            .ColWidth(1) = 950
            .ColWidth(2) = 3000
            .ColWidth(3) = 950
            .ColWidth(4) = 950
            .ColWidth(5) = 950
            .ColWidth(6) = 1300
            .ColWidth(7) = 1300
            .ColWidth(8) = 1300
            .ColWidth(9) = 950
            .ColWidth(10) = 950
            .ColWidth(11) = 950
            .Row = 0
            .Col = 0 : .Text = "Controle"
            .Col = 1 : .Text = "Código"
            .Col = 2 : .Text = "Nome do cargo"
            .Col = 3 : .Text = "Qte.Plan."
            .Col = 4 : .Text = "Qte.Real"
            .Col = 5 : .Text = "Diferença"
            .Col = 6 : .Text = "Orcamento"
            .Col = 7 : .Text = "Custo Real"
            .Col = 8 : .Text = "Diferenca"
            .Col = 9 : .Text = "Acréscimo"
            .Col = 10 : .Text = "Redução"
            .Col = 11 : .Text = "Afast."
        End With
        optCalculo(0).Value = True

        Call sCarregaCompetencias()

        ' Paired with the decrement in Form_Unload.
        CR77Lib.I_ProcGeracaoAtivo += 1
    End Sub
    ''' <summary>
    ''' Enforces a minimum form size of 11790 by 7635 in the normal and maximized states. grQLE is
    ''' stretched to the client area, leaving a 120 margin at the right and bottom.
    ''' </summary>
    Private Sub Form_Resize() Handles MyBase.Resize
        On Error Resume Next
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Or Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            If Me.Height < 7635 Then Me.Height = 7635
            If Me.Width < 11790 Then Me.Width = 11790
            grQLE.Height = Me.ScaleHeight - grQLE.Top - 120
            grQLE.Width = Me.ScaleWidth - grQLE.Left - 120
        End If
    End Sub
    ''' <summary>
    ''' Refuses to close while fLoading is set. Otherwise it releases oQLP, unloads the chart form
    ''' and decrements the counter raised in Form_Load.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        If fLoading Then
            Cancel = True
        Else
            oQLP = Nothing
            VB6Methods.Unload6(f77GrafQLRealizado)
            CR77Lib.I_ProcGeracaoAtivo -= 1
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid for the typed competence. Subroutine calls are emulated with stackNiveis: a
    ''' step pushes a return code, then jumps to NovoLinha (advance iTotLvl and grow the grid if
    ''' needed) or PintaLinha (fill the row with iCor). Both end at ProximoNivel, which pops the
    ''' code and jumps back to the label after the push, so each push is consumed by one pop.
    ''' </summary>
    Private Sub sBuscaQuadro()
        Dim stackNiveis As New System.Collections.Generic.Stack(Of Integer)
        On Error GoTo Trata_Erro
        Dim iFilial As Short
        Dim sLot As String = ""
        Dim sTp As String = ""
        Dim sCargo As String = ""
        Dim sCodC As String = ""
        Dim iTotLvl As Short
        Dim iCor As Integer
        Dim i As Short
        Dim fFilial As Boolean
        Dim nValor As Double
        Dim nReal As Double
        Dim nDif As Double
        Dim iQtdPlan As Short
        Dim iQtdReal As Short
        Dim nCustoPlan As Double
        Dim nCustoReal As Double
        Dim iAdm As Short
        Dim iDeslig As Short
        Dim iAfast As Short
        Dim iRes As Short

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        With grQLE
            ' Dropping to one row and then back to the height-based count discards the previous
            ' rows while keeping the header row.
            .Rows = 1
            .Rows = CInt(.Height / 230)
            If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                ' Consolidated mode writes no filial, lotação or tipo labels, so column 0 is
                ' narrowed to 2.
                .ColWidth(0) = 2
            Else
                .ColWidth(0) = 3000
            End If
        End With
        ' Redraw stays off until Final_Etapa, which every exit path reaches, including the error
        ' path.
        grQLE.Redraw = False
        lTotalQLP = 0
        lTotalQLE = 0
        nTotalRP = 0
        nTotalRE = 0
        iAdm = 0
        iDeslig = 0
        iAfast = 0
        iTotalAd = 0
        iTotalDm = 0
        iTotalAf = 0

        iFilial = 0
        sLot = ""
        sTp = ""
        sCargo = ""
        sCodC = ""
        fFilial = False
        oQLP.CodEmpresa = HSIS.CodEmpresa
        oQLP.Competencia = CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet))
        '
        lblMsg.Text = "Aguarde! Consolidando os quadros..."
        lblMsg.Visible = True
        ' Preparation runs once per competence. A nonzero Retorno jumps straight to cleanup, and
        ' the grid is left empty.
        If fConsolidado = False Then
            oQLP.QLE_PreparaQuadro(lUltQLPlanejado)
            If oQLP.Retorno <> 0 Then GoTo Final_Etapa
        End If
        fConsolidado = True
        lblMsg.Text = "Aguarde! Carregando..."
        '
        If chkPorFilial.Value = VBRUN.CheckBoxConstants.vbChecked Then
            oQLP.NroFilial = iNroFilial : fFilial = True
        Else
            oQLP.NroFilial = 0
        End If
        '
        If chkPorLotacao.Value = VBRUN.CheckBoxConstants.vbChecked Then
            oQLP.CodEmpresaLotacao = CR77Lib.P_EmpLotac
            oQLP.CodLotacao = sCodLotacao : fFilial = True
        Else
            oQLP.CodLotacao = ""
        End If
        '
        If chkPorTpPessoa.Value = VBRUN.CheckBoxConstants.vbChecked Then
            oQLP.TipoPessoa = sTpPessoa : fFilial = True
        Else
            oQLP.TipoPessoa = ""
        End If
        '
        If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            oQLP.Consolidado = True
        Else
            oQLP.Consolidado = False
        End If
        '
        oQLP.TotalSet = True
        oQLP.QLE_MontaSet()
        ' Retorno 1 with no filter offers generation through the error-246 dialog. Yes
        ' regenerates, reloads the competence list and repeats the search through cmdBusca_Click,
        ' which rebuilds the grid. If generation fails, execution falls through, and the loop runs
        ' only while Retorno is 0. Any other nonzero value ends the load.
        If oQLP.Retorno = 1 Then
            If Not fFilial Then
                If CR77Lib.oErr.CR_ExibeErros(246, "", 36, "Quadro de Lotação", 1) = MsgBoxResult.No Then GoTo Final_Etapa
                fConsolidado = False
                If fGeraQuadro() Then
                    Call sCarregaCompetencias()
                    Call cmdBusca_Click()
                    GoTo Final_Etapa
                End If
            Else
                iRes = CR77Lib.oErr.CR_ExibeErros(714, "", 16, "Quadro de Lotação", 1)
                GoTo Final_Etapa
            End If
        ElseIf oQLP.Retorno <> 0 Then
            GoTo Final_Etapa
        End If
        ' sCargo and sCodC start at the first record's cargo, so the consolidated branch does not
        ' flush an empty group first.
        iTotLvl = 0
        sCargo = oQLP.CodCargo : sCodC = oQLP.NomeCargo
        Do While oQLP.Retorno = 0
            ' Detailed mode writes a header row whenever the filial, lotação or tipo de pessoa
            ' changes from the previous record. Each change clears the next level's key, so that
            ' header is written again under the new parent. A key that returns after a different
            ' value gets a second header.
            If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbUnchecked Then
                If oQLP.NroFilial <> iFilial Then
                    ' For a new filial, a row is reserved, labelled with the filial number and
                    ' name, and painted. The filial is then remembered and sLot cleared.
                    stackNiveis.Push(1) : GoTo NovoLinha
MostraFilial:
                    With grQLE
                        .Row = iTotLvl
                        .Col = 0 : .ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                        .Text = CStr(oQLP.NroFilial) & "-" & oQLP.NomeFilial
                        iCor = 65280
                    End With
                    stackNiveis.Push(2) : GoTo PintaLinha
TotFilial:
                    iFilial = oQLP.NroFilial : sLot = ""
                End If
                If oQLP.CodLotacao <> sLot Then
                    stackNiveis.Push(3) : GoTo NovoLinha
Linhalot:
                    grQLE.Row = iTotLvl
                    grQLE.Col = 0 : grQLE.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grQLE.Text = VB6Methods.String6(5, " ") & oQLP.CodLotacao & "-" & oQLP.NomeLotacao
                    iCor = 12648447
                    stackNiveis.Push(4) : GoTo PintaLinha
TotLot:
                    sLot = oQLP.CodLotacao : sTp = ""
                End If
                ' A new tipo de pessoa shares its row with the first cargo under it: column 0
                ' holds the tipo label and columns 1 to 11 hold that cargo's figures. Later cargos
                ' of the same tipo get rows of their own, and tipo rows are not painted.
                If oQLP.TipoPessoa <> sTp Then
                    stackNiveis.Push(5) : GoTo NovoLinha
MostraTp:
                    grQLE.Row = iTotLvl
                    grQLE.Col = 0 : grQLE.ColAlignment(0) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grQLE.Text = VB6Methods.String6(10, " ") & oQLP.TipoPessoa & "-" & oQLP.NomeTipoPessoa
                    sTp = oQLP.TipoPessoa
                Else
                    stackNiveis.Push(6) : GoTo NovoLinha
LinhaCargo:
                    grQLE.Row = iTotLvl
                End If
                grQLE.Col = 1 : grQLE.ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grQLE.Text = oQLP.CodCargo
                grQLE.Col = 2 : grQLE.ColAlignment(2) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : grQLE.Text = oQLP.NomeCargo
                grQLE.Col = 3 : grQLE.ColAlignment(3) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : grQLE.Text = CStr(oQLP.QLPQuantidade)
                grQLE.Col = 4 : grQLE.ColAlignment(4) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : grQLE.Text = CStr(oQLP.Quantidade)
                grQLE.Col = 5 : grQLE.ColAlignment(5) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                ' Example: 10 planned and 8 actual give -2, which is drawn in the negative color.
                nDif = oQLP.Quantidade - oQLP.QLPQuantidade
                If nDif < 0 Then grQLE.CellForeColor = VB6Support.FromOleColor6(255)
                grQLE.Text = CStr(nDif)
                grQLE.Col = 6 : grQLE.ColAlignment(6) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                ' Cost columns add remuneration and charges. Planned 1000 + 300 and actual 1200 +
                ' 360 show 1,300.00 and 1,560.00, with 260.00 in column 8.
                nValor = oQLP.QLPRemuneracao + oQLP.QLPEncargos
                grQLE.Text = VB6Methods.Format6(nValor, "#,##0.00", 0, 0)
                grQLE.Col = 7 : grQLE.ColAlignment(7) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                nReal = oQLP.Remuneracao + oQLP.Encargos
                grQLE.Text = VB6Methods.Format6(nReal, "#,##0.00", 0, 0)
                grQLE.Col = 8 : grQLE.ColAlignment(8) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                nDif = nReal - nValor
                If nDif < 0 Then grQLE.CellForeColor = VB6Support.FromOleColor6(255)
                grQLE.Text = VB6Methods.Format6(nDif, "#,##0.00", 0, 0)
                grQLE.Col = 9 : grQLE.ColAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : grQLE.Text = CStr(oQLP.Admissoes)
                grQLE.Col = 10 : grQLE.ColAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : grQLE.Text = CStr(oQLP.Desligamentos)
                grQLE.Col = 11 : grQLE.ColAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : grQLE.Text = CStr(oQLP.Afastamentos)

                ' Each detail record adds once to the grand totals.
                iTotalAd += oQLP.Admissoes
                iTotalDm += oQLP.Desligamentos
                iTotalAf += oQLP.Afastamentos
                lTotalQLP += oQLP.QLPQuantidade
                lTotalQLE += oQLP.Quantidade
                nTotalRP += oQLP.QLPRemuneracao + oQLP.QLPEncargos
                nTotalRE += oQLP.Remuneracao + oQLP.Encargos
            Else
                ' Consolidated mode sums consecutive records with the same CodCargo and writes the
                ' group only when the cargo changes. It then zeroes the group counters and starts
                ' the next group from the current record. For example, records A (real 2), A (real
                ' 3) and B (real 1) give row A with 5, and after the loop, row B with 1.
                If sCargo <> oQLP.CodCargo Then
                    stackNiveis.Push(7) : GoTo NovoLinha
LinhaCargo2:
                    With grQLE
                        .Row = iTotLvl
                        .Col = 1 : .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom : .Text = sCargo
                        .Col = 2 : .Text = sCodC
                        .Col = 3 : .Text = CStr(iQtdPlan)
                        .Col = 4 : .Text = CStr(iQtdReal)
                        .Col = 5 : nDif = iQtdReal - iQtdPlan
                        If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
                        .Text = CStr(nDif)
                        .Col = 6 : nValor = nCustoPlan : .Text = VB6Methods.Format6(nValor, "#,##0.00", 0, 0)
                        .Col = 7 : nReal = nCustoReal : .Text = VB6Methods.Format6(nReal, "#,##0.00", 0, 0)
                        .Col = 8 : nDif = nReal - nValor
                        If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
                        .Text = VB6Methods.Format6(nDif, "#,##0.00", 0, 0)
                        .Col = 9 : .ColAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iAdm)
                        .Col = 10 : .ColAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iDeslig)
                        .Col = 11 : .ColAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iAfast)
                        iQtdReal = 0 : iQtdPlan = 0 : nCustoPlan = 0 : nCustoReal = 0
                        iAdm = 0 : iDeslig = 0 : iAfast = 0
                        sCargo = oQLP.CodCargo : sCodC = oQLP.NomeCargo
                    End With
                End If
                ' Accumulation runs after any flush, so the current record counts toward its own
                ' cargo's group.
                nCustoReal += oQLP.Remuneracao + oQLP.Encargos
                nCustoPlan += oQLP.QLPRemuneracao + oQLP.QLPEncargos
                iQtdReal += oQLP.Quantidade
                iQtdPlan += oQLP.QLPQuantidade
                iAdm += oQLP.Admissoes
                iDeslig += oQLP.Desligamentos
                iAfast += oQLP.Afastamentos
                iTotalAd += oQLP.Admissoes
                iTotalDm += oQLP.Desligamentos
                iTotalAf += oQLP.Afastamentos
                lTotalQLP += oQLP.QLPQuantidade
                lTotalQLE += oQLP.Quantidade
                nTotalRP += oQLP.QLPRemuneracao + oQLP.QLPEncargos
                nTotalRE += oQLP.Remuneracao + oQLP.Encargos
            End If
            '
            oQLP.QL_LeProximo(crEnumQLModoSet.cr1Existente, 0)
            ' DoEvents keeps the window responsive during long loads, while fLoading keeps it from
            ' closing.
            VB6Methods.DoEvents6()
        Loop
        ' Writes the last consolidated group, which the loop never flushes because no later cargo
        ' change follows it.
        If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
            stackNiveis.Push(8) : GoTo NovoLinha
RemoveUltimoCargo:
            With grQLE
                .Row = iTotLvl
                .Col = 1 : .ColAlignment(1) = MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                .Text = sCargo
                .Col = 2 : .Text = sCodC
                .Col = 3 : .Text = CStr(iQtdPlan)
                .Col = 4 : .Text = CStr(iQtdReal)
                .Col = 5 : nDif = iQtdReal - iQtdPlan
                If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
                .Text = CStr(nDif)
                .Col = 6 : nValor = nCustoPlan : .Text = VB6Methods.Format6(nValor, "#,##0.00", 0, 0)
                .Col = 7 : nReal = nCustoReal : .Text = VB6Methods.Format6(nReal, "#,##0.00", 0, 0)
                .Col = 8 : nDif = nReal - nValor
                If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
                .Text = VB6Methods.Format6(nDif, "#,##0.00", 0, 0)
                .Col = 9 : .ColAlignment(9) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iAdm)
                .Col = 10 : .ColAlignment(10) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iDeslig)
                .Col = 11 : .ColAlignment(11) = MSFlexGridLib.AlignmentSettings.flexAlignRightCenter : .Text = CStr(iAfast)
                iQtdReal = 0 : iQtdPlan = 0 : nCustoPlan = 0 : nCustoReal = 0
                iAdm = 0 : iDeslig = 0 : iAfast = 0
            End With
        End If
        With grQLE
            ' Skipping one row leaves a blank line before TOTAIS. The grid grows if that row does
            ' not exist yet.
            iTotLvl += 2
            If iTotLvl > .Rows - 1 Then
                .Rows = iTotLvl + 1
            End If
            .Row = iTotLvl
            ' In consolidated mode column 0 is narrowed, so the label goes in column 1.
            If chkConsolidado.Value = VBRUN.CheckBoxConstants.vbChecked Then
                .Col = 1
            Else
                .Col = 0
            End If
            .Text = "TOTAIS"
            .Col = 3 : .Text = CStr(lTotalQLP)
            .Col = 4 : .Text = CStr(lTotalQLE)
            .Col = 5 : nDif = lTotalQLE - lTotalQLP
            If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
            .Text = CStr(nDif)
            .Col = 6 : .Text = VB6Methods.Format6(nTotalRP, "#,##0.00", 0, 0)
            .Col = 7 : .Text = VB6Methods.Format6(nTotalRE, "#,##0.00", 0, 0)
            .Col = 8 : nDif = nTotalRE - nTotalRP
            If nDif < 0 Then .CellForeColor = VB6Support.FromOleColor6(255)
            .Text = VB6Methods.Format6(nDif, "#,##0.00", 0, 0)
            '
            .Col = 9 : .Text = CStr(iTotalAd)
            .Col = 10 : .Text = CStr(iTotalDm)
            .Col = 11 : .Text = CStr(iTotalAf)
            iCor = 65535
            '
        End With
        ' The totals row is painted, and then CorFinal updates the toolbar state.
        stackNiveis.Push(9) : GoTo PintaLinha
CorFinal:
        Call CRTBAR1.CR_SetBarra("0000001")
Final_Etapa:
        '
        grQLE.Redraw = True
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        lblMsg.Visible = False
        Exit Sub
        '
NovoLinha:
        ' Row 0 is the header, so the first reserved row is 1.
        iTotLvl += 1
        If iTotLvl > grQLE.Rows - 1 Then grQLE.Rows = iTotLvl + 1
        GoTo ProximoNivel
        '
PintaLinha:
        ' Paints every column of the current row. The caller sets grQLE.Row and iCor beforehand.
        For i = 0 To grQLE.Cols - 1
            grQLE.Col = i
            grQLE.CellBackColor = VB6Support.FromOleColor6(iCor)
        Next
        GoTo ProximoNivel
        '
Trata_Erro:
        ' Errors are shown, and control resumes at Final_Etapa, so the grid redraw and the pointer
        ' are restored.
        iRes = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Quadro", 0)
        Resume Final_Etapa
        Resume
        '
ProximoNivel:
        ' A pop without a matching push raises error 3, which Trata_Erro reports.
        If stackNiveis.Count = 0 Then Err.Raise(3)
        Select Case stackNiveis.Pop()
            Case 1
                GoTo MostraFilial
            Case 2
                GoTo TotFilial
            Case 3
                GoTo Linhalot
            Case 4
                GoTo TotLot
            Case 5
                GoTo MostraTp
            Case 6
                GoTo LinhaCargo
            Case 7
                GoTo LinhaCargo2
            Case 8
                GoTo RemoveUltimoCargo
            Case 9
                GoTo CorFinal
        End Select

    End Sub

    ''' <summary>
    ''' Refills List1 with the company's competences through oQLP. It is called at load and after
    ''' each successful generation.
    ''' </summary>
    Private Sub sCarregaCompetencias()
        With oQLP
            .CodEmpresa = HSIS.CodEmpresa
            .QLE_BuscaCompetencias(List1)
        End With
    End Sub
    ''' <summary>
    ''' Rows with an empty column 1, such as the filial and lotação headers, are ignored. Other rows
    ''' are selected from column 1 to the last column.
    ''' </summary>
    Private Sub grQLE_Click() Handles grQLE.Click
        With grQLE
            .Col = 1 : If .Text = "" Then Exit Sub
            .ColSel = .Cols - 1
        End With
    End Sub
    ''' <summary>
    ''' Takes the first seven characters of the chosen entry as the competence. fConsolidado is
    ''' cleared so the table is prepared again before the search.
    ''' </summary>
    Private Sub List1_Click() Handles List1.Click
        If List1.ListCount > 0 Then
            fConsolidado = False
            txeCompet.Text = VB.Left(List1.Text, 7)
            cmdBusca_Click()
        End If
    End Sub
    ''' <summary>
    ''' Option 0 (base salary) clears and locks the remuneration group fields, since fGeraQuadro
    ''' does not read them then. Option 1 unlocks them and their pick-list button.
    ''' </summary>
    Private Sub optCalculo_Click(ByRef Index As Short)
        If optCalculo(0).Value Then
            Label7.Enabled = False
            txGrupoRemun.Text = "" : txSubGrupoRemun.Text = ""
            cmdPList(0).Enabled = False
        Else
            Label7.Enabled = True
            cmdPList(0).Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Keeps chkDetCompEnc in step with the charge option: option 1 checks it, and options 0 and 2
    ''' uncheck it. This decides which group fields fCriticaParametros and fGeraQuadro read.
    ''' </summary>
    Private Sub optEncargos_Click(ByRef Index As Short)
        If optEncargos(0).Value Or optEncargos(2).Value Then
            chkDetCompEnc.Value = VBRUN.CheckBoxConstants.vbUnchecked
        Else
            chkDetCompEnc.Value = VBRUN.CheckBoxConstants.vbChecked
        End If
    End Sub
    ''' <summary>
    ''' Forwards generation progress to the window. Its return value becomes Cancela, which lets
    ''' oQLP stop when the user interrupts.
    ''' </summary>
    Private Sub oQLP_Progresso(ByVal pFlood As Short, ByRef Cancela As Boolean) Handles oQLP.Progresso
        Cancela = CR77Lib.oProgresso.CR_SetProgresso("", pFlood)
    End Sub
    ''' <summary>
    ''' Copies the pick-list results into the fields of the button that opened it, and Status False
    ''' clears them. Index 2 has no target here.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status Then
            If Indice = 0 Then
                txGrupoRemun.Text = PL1.Retorno1
                txSubGrupoRemun.Text = PL1.Retorno2
            ElseIf Indice = 1 Then 'Fix 5482
                txGrupoEncargos.Text = PL1.Retorno1
                txSubGrupoEncargos.Text = PL1.Retorno2
            ElseIf Indice = 3 Then 'Fix 5482
                txGrupoEncargosDet.Text = PL1.Retorno1
            End If
        Else
            If Indice = 0 Then
                txGrupoRemun.Text = "" : txSubGrupoRemun.Text = ""
            ElseIf Indice = 1 Then 'Fix 5482
                txGrupoEncargos.Text = "" : txSubGrupoEncargos.Text = ""
            ElseIf Indice = 3 Then 'Fix 5482
                txGrupoEncargosDet.Text = ""
            End If
        End If
    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        Dim iRes As Short
        iRes = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub
    ''' <summary>
    ''' An empty competence disables search, generation and parameters. Otherwise the latest planned
    ''' table is looked up, and the format puts a slash before the last two digits, so 201503 shows
    ''' as 2015/03.
    ''' </summary>
    Private Sub txeCompet_Change() Handles txeCompet.Change
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet) = "" Then
            cmdBusca.Enabled = False
            cmdGera.Enabled = False
            cmdParametros.Enabled = False
            lblUltPlanejado.Caption = ""
        Else
            cmdBusca.Enabled = True
            cmdGera.Enabled = True
            cmdParametros.Enabled = True
            With oQLP
                lUltQLPlanejado = .QLP_BuscaUltimoPlanejado(CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)))
                If lUltQLPlanejado = 0 Then
                    lblUltPlanejado.Caption = "Sem QL Planejado"
                Else
                    lblUltPlanejado.Caption = "Planejado " & VB6Methods.Format6(lUltQLPlanejado, "####\/0#", 0, 0)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Enter (13) is swallowed, and a period (46) is turned into a comma (44), so the decimal
    ''' separator typed in this field is always a comma.
    ''' </summary>
    Private Sub txEncAgregados_KeyPress(ByRef KeyAscii As Short) Handles txEncAgregados.KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
End Class
