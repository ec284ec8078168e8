' Lets the user choose a competence, a payroll sheet and optional branch, location and cargo
' filters, then has the o76DistribSalarial object build a distribution of values by frequency,
' based either on salaries or on a remuneration group and subgroup. The selector and picklist
' events store the chosen filters in form fields, and cmdGeraDistribuicao_Click hands them to
' oDstSal. MostraDistribuicao then reads the result row by row into Grid1 and computes the totals,
' the mean and the mode. Printing reuses those totals, so a distribution has to be generated
' before the printed summary figures mean anything. Form_Load must run first because it creates
' oDstSal and gives it and the selectors their database connection.
#Region " OPÇÕES "
Option Strict Off
Option Explicit On
#End Region
Imports VBLibrary.VB6Constants
Imports VBLibrary.VB6Methods
Friend Class f77DistribuicaoSalarial
    Inherits VBLibrary.VB6Form

#Region " VARIÁVEIS LOCAIS  "
    Private lfLoading As Boolean
    Private liFilAnt As Short
    ''' <summary>
    ''' Branch filter passed to oDstSal; set only by CRFILIAL1_Resposta, and 0 means no branch
    ''' filter.
    ''' </summary>
    Private iNroFilial As Short
    Private sCodLotacao As String = ""
    Private sCodCargo As String = ""
    ''' <summary>
    ''' Highest frequency seen so far while MostraDistribuicao reads the rows; it decides which
    ''' value becomes moda.
    ''' </summary>
    Private FreqModa As Integer
    ''' <summary>
    ''' Sum of all frequencies from the last MostraDistribuicao run; the printed report also uses it
    ''' as the divisor for the mean.
    ''' </summary>
    Private FreqTotal As Integer
    ''' <summary>
    ''' Sum of value times frequency (the "Massa"). For example, 1000 with frequency 2 and 2000 with
    ''' frequency 3 gives 8000.
    ''' </summary>
    Private VlrAcum As Double
    ''' <summary>
    ''' Value with the highest frequency. In the example above it is 2000, because 3 beats 2.
    ''' </summary>
    Private moda As Double
    ''' <summary>
    ''' Declared WithEvents so oDstSal_Progresso receives its progress callbacks; the instance is
    ''' created in Form_Load.
    ''' </summary>
    Private WithEvents oDstSal As o76DistribSalarial
#End Region

    ''' <summary>
    ''' Form_Load replaces this instance with a new one before any report is configured.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_002, cmdPList_001, cmdPList_000})
        optCalculo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optCalculo_001, optCalculo_000})
        MyBase.ObjectIsInitializing = False
    End Sub

#Region " CHECK BOX "
    ''' <summary>
    ''' Unchecking clears both the displayed and the stored cargo code, so the next generation runs
    ''' without a cargo filter; picklist button 0 is the cargo picklist.
    ''' </summary>
    Private Sub chkPorCargo_Click() Handles chkPorCargo.Click
        If chkPorCargo.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            txCargo.Text = ""
            sCodCargo = ""
            cmdPList(0).Enabled = False
        Else
            cmdPList(0).Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The branch number actually sent to oDstSal comes from CRFILIAL1_Resposta. This handler only
    ''' resets, enables or disables the selector.
    ''' </summary>
    Private Sub chkPorFilial_Click() Handles chkPorFilial.Click
        If chkPorFilial.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            CRFILIAL1.CR_ResetFilial()
            CRFILIAL1.CR_Habilita = False
            CRFILIAL1.CR_SetFilial(0)
        Else
            CRFILIAL1.CR_Habilita = True
            CRFILIAL1.CR_SetFilial(0)
        End If
    End Sub

    ''' <summary>
    ''' Like the branch checkbox, this only toggles the location selector; sCodLotacao is changed by
    ''' CRLOT1_Resposta.
    ''' </summary>
    Private Sub chkPorLotacao_Click() Handles chkPorLotacao.Click
        If chkPorLotacao.Value = VBLibrary.VBRUN.CheckBoxConstants.vbUnchecked Then
            CRLOT1.CR_ResetLotacao()
            CRLOT1.CR_Habilita = False
            CRLOT1.CR_SetLotacao("")
        Else
            CRLOT1.CR_Habilita = True
            CRLOT1.CR_SetLotacao("")
        End If
    End Sub
#End Region

#Region " BOTÕES "
    ''' <summary>
    ''' Checks the inputs in order (competence, hours, remuneration group, payroll sheet), stops at
    ''' the first failure, then starts the progress window and runs the calculation.
    ''' </summary>
    Private Sub cmdGeraDistribuicao_Click() Handles cmdGeraDistribuicao.Click
        On Error GoTo L1
        ' A True result from the competence check is treated as a rejection.
        If oLib.CR_fValidaCompetencia(txeCompet.FormattedText) Then
            oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            Exit Sub
        End If
        sLimpaTela()
        SSTab1.Tab = 0
        ' An empty hours field is defaulted to 220 before the numeric check, so only non-numeric
        ' text is rejected.
        If Len6(txQHAjuste.Text) = 0 Then txQHAjuste.Text = 220
        If Not IsNumeric6(txQHAjuste.Text) Then
            oErr.CR_Msg(24, 16, "Crítica")
            txQHAjuste.SetFocus()
            Exit Sub
        End If

        ' Remuneration mode needs both group and subgroup; the same message is shown for either
        ' one.
        If optCalculo(1).Value = True Then
            If Trim(txGrupoRemun.Text) = "" Then
                oErr.CR_ExibeErros(715, "", 16, "Remuneração", 1)
                Exit Sub
            End If
            If Trim(txSubGrupoRemun.Text) = "" Then
                oErr.CR_ExibeErros(715, "", 16, "Remuneração", 1)
                Exit Sub
            End If
        End If

        ' lblFolha is filled only by picklist 2 through PL1_Change, and is cleared whenever the
        ' competence changes.
        If lblFolha.Caption = "" Then
            oErr.CR_ExibeErros(42, "", 16, "Remuneração", 1)
            Exit Sub
        End If

        MousePointer = 0
        With oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = True
            .CR_iTituloJanela = "Distribuição Salarial"
            .CR_iTituloProcesso = "Buscando valores..."

            .CR_SetProgresso("", 0)
        End With
        With oDstSal
            .IdentUsuario = HSIS.UsrNome
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .CodCargo = sCodCargo
            .PARQHAjuste = txQHAjuste.Text
            ' In salary mode the group and subgroup are sent as 0 instead of the text fields,
            ' which optCalculo_Click empties anyway.
            If optCalculo(0).Value = True Then
                .PARCodGrupoRem = 0
                .PARCodSubGrupoRem = 0
            Else
                .PARCodGrupoRem = txGrupoRemun.Text
                .PARCodSubGrupoRem = txSubGrupoRemun.Text
            End If
            .PARCodFolha = lblFolha.Caption
            .PARDataInicioVigencia = lblIniVigencia.Caption
            If optCalculo(0).Value = True Then 'Se for baseado em Salários
                .BuscaValores(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), crEnumDSModoGeracao.cr0Salarios)
            Else 'Baseado em Remuneração
                .BuscaValores(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet), crEnumDSModoGeracao.cr1Remuneracao)
            End If
            ' The grid is filled only when the calculation returns 0.
            If .Retorno = 0 Then
                MostraDistribuicao()
                CRTBAR1.CR_SetBarra("0000001")
            End If
        End With
' Both the normal path and the error path (through Resume L0) close the progress window. The early
' exits above return before the window is opened.
L0:     Call oProgresso.CR_Termina()
        Exit Sub

L1:     oErr.CR_TrataErros(Err.Number, Err.Description, 16, "Geração da Distribuição Salarial")
        Resume L0
    End Sub

    ''' <summary>
    ''' Configures the shared PL1 picklist for the button index: 0 lists cargos, 1 lists
    ''' remuneration groups and subgroups, 2 lists payroll sheets. The chosen row comes back through
    ''' PL1_Change with the same Indice.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)
        On Error Resume Next
        Dim sPL1 As String = ""
        Dim bCodCargoNumerico As Boolean
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.plTPLista
            .Indice = Index
            Select Case Index
                Case 0
                    .Titulo = "Cargos"
                    .Campo1 = "CodCargo"
                    .Campo2 = "Denominacao"
                    .Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "' AND Habilitado=0"
                    ' When cargo codes are numeric, they are sorted by number using a cast that
                    ' depends on the database class: 0, 1, 2 to 4, or any other value. Otherwise
                    ' they are sorted as text.
                    bCodCargoNumerico = oModObj.CR_f76CodCargoNumerico
                    If bCodCargoNumerico Then
                        If HSIS.BDClasse = 0 Then
                            PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                        ElseIf HSIS.BDClasse = 1 Then
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        ElseIf HSIS.BDClasse = 2 Or HSIS.BDClasse = 3 Or HSIS.BDClasse = 4 Then
                            PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                        Else
                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        End If
                    Else
                        PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                    End If
                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
                Case 1
                    .Titulo = "Grupos de Rubricas"
                    .TituloCol1 = "Grupo"
                    .TituloCol2 = "Subgrupo"
                    .TituloCol3 = "Denominação"
                    .Campo1 = "gsgCodGrupo"
                    .Campo2 = "gsgCodSubGrupo"
                    .Campo3 = "gsgDenomGrupamento"
                    .Sql = "GRUPAMENTO WHERE gsgCodEmpresa='" & P_EmpRubrica & "'"
                    .SqlOrdCod = "gsgCodGrupo ASC,gsgCodSubGrupo ASC"
                    .SqlOrdAlfa = "gsgDenomGrupamento ASC"

                Case 2
                    .Titulo = "Folhas de Pagamento"
                    .TituloCol1 = "Código"
                    .TituloCol2 = "Nome"
                    .TituloCol3 = "Inic.Vigência"
                    .TituloCol4 = "Fim Vigência"
                    .Campo1 = "pclCodFolha"
                    .Campo2 = "tflDenominFolha"
                    .Campo3 = "pclDtInicVigencia"
                    .Campo4 = "pclDtFimVigencia"
                    ' Payroll sheets are joined with their type and limited to the current
                    ' competence and company, so the list depends on txeCompet being filled.
                    sPL1 = "PARAMCALC,TIPOFOLHA WHERE pclCodFolha=tflCodFolha"
                    sPL1 = sPL1 & " AND tflCodEmpresa='" & P_EmpTpFolha & "'"
                    sPL1 = sPL1 & " AND tflTipoFolha=0"
                    sPL1 = sPL1 & " AND pclCaracFolha=0"
                    sPL1 = sPL1 & " AND pclDataCompetencia=" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)
                    sPL1 = sPL1 & " AND pclCodEmpresa='" & HSIS.CodEmpresa & "'"
                    .Sql = sPL1

                    .SqlOrdCod = "pclCodFolha ASC,pclDtInicVigencia ASC"
                    .SqlOrdAlfa = "tflDenominFolha ASC,pclDtInicVigencia ASC"
            End Select
            .Ativa()
        End With
    End Sub
#End Region

#Region " CRFILIAL "
    ''' <summary>
    ''' A True reply stores the chosen branch number; any other reply resets the filter to 0.
    ''' </summary>
    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        If pModo = True Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub

    Private Sub CRLOT1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRLOT1.Erro
        oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
        MousePointer = 0
    End Sub

    ''' <summary>
    ''' A True reply stores the chosen location code; any other reply clears it to an empty string,
    ''' which means no location filter.
    ''' </summary>
    Private Sub CRLOT1_Resposta(ByVal pModo As Boolean) Handles CRLOT1.Resposta
        If pModo = True Then
            sCodLotacao = CRLOT1.CR_CodLotacao
        Else
            sCodLotacao = ""
        End If
    End Sub
#End Region

#Region " CRTBAR1 "
    ''' <summary>
    ''' "SAI" closes the form. "IMPRIME" checks the report privilege, then prints
    ''' CES_DISTRIB_SALARIAL rows for the current company and user, with the filters and statistics
    ''' passed as numbered formulas 0 to 9.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L3
        Dim sSelFormula As String = ""
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(D_DES.D_Priv.QLExistente, CRSegMgr80.crEnumPrivilegios.crPrivRelatorios, 0) Then Exit Sub
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
                sSelFormula = "{CES_DISTRIB_SALARIAL.CodEmpresa} ='" & HSIS.CodEmpresa & "'"
                sSelFormula = sSelFormula & " AND {CES_DISTRIB_SALARIAL.IdentUsuario}='" & HSIS.UsrNome & "'"
                Report1.SelectionFormula = sSelFormula
                Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
                Report1.SetFormula("Compet= '" & CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) & "'", 1)

                ' "Resumo Empresa" is set only when none of the three filters is active. The other
                ' scope formulas are always set, either with the filter name or with an empty
                ' string.
                If iNroFilial = 0 And Trim(sCodLotacao) = "" And Trim(sCodCargo) = "" Then
                    Report1.SetFormula("AbrangDistrEmpresa= 'Resumo Empresa'", 2)
                End If
                If iNroFilial <> 0 Then
                    Report1.SetFormula("AbrangDistrFilial= 'Filial: " & CRFILIAL1.CR_NomeFilal & "'", 3)
                Else
                    Report1.SetFormula("AbrangDistrFilial= ''", 3)
                End If
                If sCodLotacao <> "" Then
                    Report1.SetFormula("AbrangDistrLotac= 'Lotação: " & CRLOT1.CR_Denominacao & "'", 4)
                Else
                    Report1.SetFormula("AbrangDistrLotac= ''", 4)
                End If
                If sCodCargo <> "" Then
                    Report1.SetFormula("AbrangDistrCargo= 'Cargo: " & txCargo.Text & "'", 5)
                Else
                    Report1.SetFormula("AbrangDistrCargo= ''", 5)
                End If

                ' These totals come from the last MostraDistribuicao run; before any generation
                ' they keep their default value of zero.
                Report1.SetFormula("Frequencia= " & CStr(FreqTotal), 6)

                Report1.SetFormula("Massa= '" & Format6(VlrAcum, "#,##0.00", 0, 0) & "'", 7)
                ' Mean per person is the value sum divided by the total frequency, for example
                ' 8000 / 5 = 1600. When the frequency is 0, 0 is printed instead of dividing.
                If FreqTotal > 0 Then
                    Report1.SetFormula("MAP= '" & Format6(VlrAcum / FreqTotal, "#,##0.00", 0, 0) & "'", 8)
                Else
                    Report1.SetFormula("MAP= '" & Format6(0, "#,##0.00", 0, 0) & "'", 8)
                End If
                Report1.SetFormula("Moda= '" & Format6(moda, "#,##0.00", 0, 0) & "'", 9)

                Report1.ReportFileName = CR_f76MontaNomeExterno("rcdslv", False, 0)
                If Not Report1.Action(1) Then
                    oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If
        End Select
L2:     MousePointer = 0
        Exit Sub

L3:     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L2
    End Sub
#End Region

#Region " FORM - RECURSOS "
    ''' <summary>
    ''' Order matters here: oDstSal and PL1 need the connection before any picklist or generation.
    ''' Both selectors are loaded and then disabled until their checkboxes are ticked.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Top = (45)
        Left = (45)
        Icon = FMDI.Icon

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        CR_s77SetRPreviewDim(Report1, Caption)

        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0000002")

        ' Starts in salary mode.
        optCalculo(0).Value = True
        lblNomeFolha.Caption = ""
        oDstSal = New o76DistribSalarial
        With oDstSal
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With
        With CRFILIAL1 'Filiais
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_UsrNome = HSIS.UsrNome
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.CR_Normal
            .CR_TipoRestricao = oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa)
            .CR_Carrega()
            .CR_Habilita = False
        End With
        With CRLOT1 'Lotação
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_CodigoEstruturado = False
            .CR_IncluiMsgSelecao = True
            .CR_Formato = ""
            .CR_OrdemExibicao = 0
            .CR_SelecaoTipo = 0 'Uma só
            .CR_UsrNivel = 0
            .CR_Inicializa()
            .CR_Habilita = False
        End With
        With Me.txQHAjuste
            .Text = 220
        End With
        With Grid1
            ' The number of grid rows is derived from the control height, with one header row and
            ' two more columns.
            .Rows = Grid1.Height / 285
            .Cols = 3
            .set_FixedAlignment(0, 4) 'flxAlignCenterCenter
            .set_FixedAlignment(1, 4) 'flxAlignCenterCenter
            .set_FixedAlignment(2, 4) 'flxAlignCenterCenter
            .set_ColWidth(0, 450)
            .set_ColWidth(1, 2400)
            .set_ColWidth(2, 3030)

            .Row = 0
            .Col = 0
            .Text = "#"
            .Col = 1
            .Text = "Valor"
            .Col = 2
            .Text = "Frequência"
        End With

        Me.Show(0, Nothing)
        Me.Refresh()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Setting Rows to 1 drops every data row but keeps the header; the grid is then refilled with
    ''' empty rows sized from its height.
    ''' </summary>
    Private Sub sLimpaTela()
        With Grid1
            .Rows = 1
            .Rows = Grid1.Height / 235
        End With
    End Sub
#End Region

#Region " MOSTRA DISTRIBUIÇÃO POR CARGOS "
    ''' <summary>
    ''' Reads the result set and fills Grid1 one row per value. After the last record it adds four
    ''' summary rows: Frequência, Massa, M.A.P. and MODA. The stack emulates a subroutine call: each
    ''' step pushes a return code and jumps to ProximaLinha, which advances the row, grows the grid
    ''' if needed, pops the code and jumps back to the matching label.
    ''' </summary>
    Private Sub MostraDistribuicao()
        Dim pilhaRetorno As New System.Collections.Generic.Stack(Of Integer)
        On Error GoTo L9

        MousePointer = 11
        Call sLimpaTela()

        ' Totals are reset so that printing after a new generation never mixes in earlier results.
        moda = 0
        FreqModa = 0
        VlrAcum = 0
        FreqTotal = 0

        oDstSal.MontaSet(1)
        ' Row 0 is the header, so data starts at row 1.
        Dim i As Short = 1
        GoTo TestaFim
MostraLinha:
        Grid1.Row = i
        Grid1.Col = 0
        Grid1.set_ColAlignment(0, 4) 'flxAlignCenterCenter
        Grid1.Text = i
        Grid1.Col = 1
        Grid1.set_ColAlignment(1, 7) 'flxAlignRightCenter
        Grid1.Text = Format6(oDstSal.VALOR, "#,##0.00", 0, 0)
        Grid1.Col = 2
        Grid1.set_ColAlignment(2, 7) 'flxAlignRightCenter
        Grid1.Text = oDstSal.Frequencia
        ' Strict ">" keeps the first value met among equal top frequencies.
        If oDstSal.Frequencia > FreqModa Then
            FreqModa = oDstSal.Frequencia
            moda = oDstSal.VALOR
        End If

        FreqTotal += oDstSal.Frequencia
        ' Massa adds value times frequency, not the value alone.
        VlrAcum += (oDstSal.VALOR * oDstSal.Frequencia)
        pilhaRetorno.Push(1)
        GoTo ProximaLinha
RetLinha:
        oDstSal.LeProximo()

        ' Lets the interface process events between records.
        DoEvents6()
TestaFim:
        ' The loop runs while the object reports Retorno 0; with no records, only the four summary
        ' rows are written.
        If oDstSal.Retorno = 0 Then GoTo MostraLinha
        pilhaRetorno.Push(2)
        GoTo ProximaLinha
RetFrequencia:
        With Grid1
            .Row = i
            .Col = 1
            .set_ColAlignment(1, 2)
            .Text = "Frequência"
            .Col = 2
            .set_ColAlignment(2, 7) 'flxAlignRightCenter
            .Text = FreqTotal
        End With
        pilhaRetorno.Push(3)
        GoTo ProximaLinha
RetMassa:
        With Grid1
            .Row = i
            .Col = 1
            .set_ColAlignment(1, 2)
            .Text = "Massa"
            .Col = 2
            .set_ColAlignment(2, 7) 'flxAlignRightCenter
            .Text = Format6(VlrAcum, "#,##0.00", 0, 0)
        End With
        pilhaRetorno.Push(4)
        GoTo ProximaLinha
RetMAP:
        With Grid1
            .Row = i
            .Col = 1
            .set_ColAlignment(1, 2)
            .Text = "M.A.P."

            .Col = 2
            .set_ColAlignment(2, 7) 'flxAlignRightCenter
            ' Same zero-frequency guard as in the printed report.
            If FreqTotal > 0 Then .Text = Format6(VlrAcum / FreqTotal, "#,##0.00", 0, 0) Else .Text = 0
        End With
        pilhaRetorno.Push(5)
        GoTo ProximaLinha
RetModa:
        With Grid1
            .Row = i
            .Col = 1
            .set_ColAlignment(1, 2)
            .Text = "MODA"

            .Col = 2
            .set_ColAlignment(2, 7) 'flxAlignRightCenter
            .Text = Format6(moda, "#,##0.00", 0, 0)
        End With

L8:     MousePointer = 0
        Exit Sub

L9:     oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Distribuição Salarial", 0)
        Resume L8
        Resume

ProximaLinha:
        i = i + 1
        With Grid1
            ' When the row counter passes the last grid row, the grid gains exactly one row.
            If i > .Rows - 1 Then .Rows = i + 1
        End With
        ' An empty stack here raises error 3, which the active handler sends to L9.
        If pilhaRetorno.Count = 0 Then Err.Raise(3)
        Select Case pilhaRetorno.Pop()
            Case 1
                GoTo RetLinha
            Case 2
                GoTo RetFrequencia
            Case 3
                GoTo RetMassa
            Case 4
                GoTo RetMAP
            Case 5
                GoTo RetModa
        End Select
    End Sub
#End Region

#Region " DESTRINCHAMENTO DA DISTRIBUIÇÃO "
    ''' <summary>
    ''' Passes the percentage to the progress window and returns its answer as the cancel flag.
    ''' Interruption is allowed when generation starts.
    ''' </summary>
    Private Sub oDstSal_Progresso(ByVal pFlood As Short, ByRef Cancela As Boolean) Handles oDstSal.Progresso
        Cancela = oProgresso.CR_SetProgresso("", pFlood)
    End Sub
#End Region

#Region " OPTION BUTTON "
    ''' <summary>
    ''' Salary mode empties the group fields and disables the group picklist; remuneration mode
    ''' enables both again.
    ''' </summary>
    Private Sub optCalculo_Click(ByRef Index As Short)
        If optCalculo(0).Value = True Then
            Label12.Enabled = False
            txGrupoRemun.Text = ""
            txSubGrupoRemun.Text = ""
            cmdPList(1).Enabled = False
        Else
            Label12.Enabled = True
            cmdPList(1).Enabled = True
        End If
    End Sub
#End Region

#Region " PL1 "
    ''' <summary>
    ''' Indice matches the button index set in cmdPlist_Click; index 2 and any other index fall into
    ''' the last branch. A False Status leaves every field unchanged.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            If Indice = 0 Then
                sCodCargo = PL1.Retorno1
                ' Only the code is kept in sCodCargo; the text box shows "code-denomination" for
                ' display.
                txCargo.Text = sCodCargo & "-" & PL1.Retorno2
            ElseIf Indice = 1 Then
                txGrupoRemun.Text = PL1.Retorno1
                txSubGrupoRemun.Text = PL1.Retorno2
            Else
                lblFolha.Caption = PL1.Retorno1
                lblNomeFolha.Caption = PL1.Retorno2
                lblIniVigencia.Caption = PL1.Retorno3
                lblFimVigencia.Caption = PL1.Retorno4
            End If
        End If
        MousePointer = 0
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = 0
    End Sub
#End Region

#Region " TEXT - COMPETÊNCIA "
    ''' <summary>
    ''' The payroll sheet list is filtered by competence, so any change discards the chosen sheet. A
    ''' six-character value switches to the second tab, and an empty value disables generation and
    ''' the sheet picklist.
    ''' </summary>
    Private Sub txeCompet_Change() Handles txeCompet.Change
        lblFolha.Caption = ""
        lblIniVigencia.Caption = ""
        lblFimVigencia.Caption = ""

        If Len(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) = 6 Then SSTab1.Tab = 1

        If CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet) = "" Then
            cmdGeraDistribuicao.Enabled = False
            cmdPList(2).Enabled = False
        Else
            cmdGeraDistribuicao.Enabled = True
            cmdPList(2).Enabled = True
        End If
    End Sub
#End Region

End Class
