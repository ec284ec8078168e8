' Event handlers for the f77QLPlanejado form, which edits planned quantity and budget values per
' cargo for a competence month. Option buttons set shared state (fInformado, fValorMedio,
' nEncargos, ValorFixoEncargos, iOpcaoGeracao) that the Enter-key handlers in txValorCargo and
' txQuantidade read to recompute budget, charges and total. Grid clicks split the row key held in
' vChave into the filial, lotacao and tipo de pessoa selectors. On unload the encargos parameters
' are written back to oQLP and saved before oQLP is released.
Imports CRLib80
Imports CRToolBar80
Imports VBLibrary.VBRUN
Imports VB = Microsoft.VisualBasic

Partial Friend Class f77QLPlanejado
    Inherits VBLibrary.VB6Form

    Private sCodLotacao As String = ""
    Private sTpPessoa As String = ""
    Private sCodCargo As String = ""
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Private lsUsrPrivInd As String = ""

    'Obrigatório para o Windows Form Designer

    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents lblCargo As VBLibrary.VB6Label

    ''' <summary>
    ''' Builds the control arrays after the designer controls exist, so the handlers that take an
    ''' Index can resolve it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opRel = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRel_000, opRel_001})
        opTpEncargo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpEncargo_001, opTpEncargo_000})
        optOrcam = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrcam_000, optOrcam_001})
        optValor = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optValor_000, optValor_001})
        optGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optGeracao_000, optGeracao_001, optGeracao_002})
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the grid and, through pModo, enables or disables every filter and search control
    ''' together.
    ''' </summary>
    Private Sub sLimpaTela(ByVal pModo As Boolean)
        Dim f As VBLibrary.VB6MSFlexGrid = grQLP
        With f
            ' Dropping to the header row first discards the old data rows before the grid is
            ' refilled.
            .Rows = 1
            ' Fills the visible area with blank rows, for example a height of 2300 gives 10 rows.
            .Rows = .Height / 230
            .Enabled = pModo
        End With
        chkConsolidado.Enabled = pModo
        cmdBusca.Enabled = pModo
        cmdParametros.Enabled = pModo
        CRFILIAL1.CR_Habilita = pModo
        CRTPES1.CR_Habilita = pModo
        CRLOT1.CR_Habilita = pModo
        chkPorFilial.Enabled = pModo
        chkPorLotacao.Enabled = pModo
        chkPorTpPessoa.Enabled = pModo
    End Sub

    ''' <summary>
    ''' Touches only the three grouping checkboxes, leaving the grid and the search buttons as they
    ''' are.
    ''' </summary>
    Private Sub sSetSelecao(ByVal pModo As Boolean)

        On Error Resume Next

        chkPorFilial.Enabled = pModo
        chkPorLotacao.Enabled = pModo
        chkPorTpPessoa.Enabled = pModo

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = MousePointerConstants.vbHourglass

        ' With On Error Resume Next, a failing conversion such as an empty txPercEncargos skips
        ' only that assignment and saving still happens.
        With oQLP
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            ' When values come from the budget, all four parameters are stored as zero; otherwise
            ' PARInformado is 1 with the typed percentage, or 2 with a zero percentage.
            If fInformado Then
                .PARInformado = 0
                .PARPercEncargos = 0
                .PARValorMedio = 0
                .PARQHAjuste = 0
            Else
                If opTpEncargo(0).Value = True Then
                    .PARInformado = 1
                    .PARPercEncargos = CDbl(txPercEncargos.Text)
                Else
                    .PARInformado = 2
                    .PARPercEncargos = 0
                End If

                If optValor(0).Value = True Then
                    .PARValorMedio = 0
                Else
                    .PARValorMedio = 1
                End If

                .PARQHAjuste = CDbl(Format6(txQHAjuste.Text, "#,##0.00", 0, 0))
            End If

            .PAR_SalvaParametros()
        End With

        oQLP = Nothing
        MousePointer = MousePointerConstants.vbDefault

        ' Lowers the shared counter I_ProcGeracaoAtivo as the form closes.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub

    Private Sub grQLP_Click() Handles grQLP.Click
        On Error Resume Next
        Dim di As Short
        Dim df As Short

        ' Consolidated rows carry no editable key, so clicks are ignored in that mode.
        If chkConsolidado.Value = CheckBoxConstants.vbChecked Then Exit Sub

        With grQLP
            .Col = 1
            ' An empty cargo cell marks a blank row, so clicking it starts a new entry.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crToolNovo)
            Else
                ' Kept in the form so later handlers know which cargo the selected grid row refers
                ' to.
                sCodCargo = .Text
                ' The key has the form filial@lotacao@tipo; for example "01@005@F" sets filial 01,
                ' lotacao 005 and tipo F, each trimmed.
                If vChave(.Row) <> "" Then
                    di = VB.InStr(vChave(.Row), "@")
                    Me.CRFILIAL1.CR_SetFilial(Trim(VB.Left(vChave(.Row), di - 1)))
                    df = di + 1
                    di = VB.InStr(df, vChave(.Row), "@")
                    Me.CRLOT1.CR_SetLotacao(Trim(Mid(vChave(.Row), df, di - df)))
                    df = di + 1
                    Me.CRTPES1.CR_SetTipoPessoa(Trim(Mid(vChave(.Row), df)))
                    Me.CRTBAR1.CR_SetBarra("2112101")
                End If
                ' Extends the selection to the last column so the whole row is highlighted.
                .ColSel = .Cols - 1
            End If
        End With
    End Sub

    Private Sub grQLP_DblClick() Handles grQLP.DblClick

        On Error Resume Next

        If chkConsolidado.Value = CheckBoxConstants.vbChecked Then Exit Sub
        With grQLP
            .Col = 1
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crToolNovo)
                Exit Sub
            End If
        End With
        ' A double click on a filled row opens it for changing; on a blank row it starts a new
        ' entry instead.
        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crToolAlterar)

    End Sub

    Private Sub List1_Click() Handles List1.Click

        If List1.ListCount > 0 Then
            ' Takes the first seven characters of the chosen entry as the competence and then runs
            ' the search.
            txeCompet.Text = VB.Left(List1.Text, 7)
            Call cmdBusca_Click()
        End If

    End Sub

    Private Sub optGeracao_Click(ByRef Index As Short)

        chkQtdeQuadroVagas.Enabled = True
        If optGeracao(0).Value = True Then
            iOpcaoGeracao = 0
        ElseIf optGeracao(1).Value = True Then
            iOpcaoGeracao = 1

        Else
            chkQtdeQuadroVagas.Value = 0
            chkQtdeQuadroVagas.Enabled = False
            If oLib.CR_fValidaCompetencia(txeCompet.FormattedText) <> 0 Then
                oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
            Else
                Dim iMes As Short = Microsoft.VisualBasic.Right(txeCompet.FormattedText, 2)
                Dim iAno As Short = Microsoft.VisualBasic.Left(txeCompet.FormattedText, 4)
                ' Steps back one month with year rollover, so month 07 gives 06 of the same year
                ' and month 01 gives 12 of the year before.
                iMes = iMes - 1
                If iMes = 0 Then
                    iMes = 12
                    iAno = iAno - 1
                End If

                txeCompetGeracao.Text = CStr(iAno) & Format6(iMes, "0#", 0, 0)
                iOpcaoGeracao = 2
            End If
        End If

    End Sub

    Private Sub optOrcam_Click(ByRef Index As Short)
        On Error Resume Next

        ' The first option takes values from the budget: fInformado is set, charge rates are
        ' zeroed and every charge and average-value control is disabled.
        If optOrcam(0).Value = True Then

            frEncargos.Enabled = False
            opTpEncargo(0).Enabled = False
            opTpEncargo(1).Enabled = False
            optValor(1).Enabled = False
            txEncargos.Enabled = False
            frValor.Enabled = False
            cmdCompEncargos.Enabled = False
            fInformado = True
            nEncargos = 0
            ValorFixoEncargos = 0
            fValorMedio = False
            optValor(0).Enabled = False
            optValor(1).Enabled = False

        Else

            frEncargos.Enabled = True
            opTpEncargo(0).Enabled = True
            opTpEncargo(1).Enabled = True

            With oQLP
                ' Restores the charge type saved in oQLP, where 1 selects the first option and any
                ' other value selects the second.
                If .PARInformado = 1 Then
                    opTpEncargo(0).Value = True
                Else
                    opTpEncargo(1).Value = True
                End If
            End With

            txEncargos.Enabled = True
            frValor.Enabled = True
            fInformado = False
            nEncargos = 0
            ValorFixoEncargos = 0
            optValor(0).Enabled = True
            optValor(1).Enabled = True
            optValor(1).Value = True
        End If

    End Sub

    Private Sub opTpEncargo_Click(ByRef Index As Short)

        ' Index 0 means a typed percentage; the other option clears that percentage and enables
        ' the button that computes charges instead.
        If Index = 0 Then
            txEncargos.Enabled = True
            cmdCompEncargos.Enabled = False
        Else
            txPercEncargos.Text = ""
            txEncargos.Enabled = False
            cmdCompEncargos.Enabled = True
        End If

    End Sub

    Private Sub optRelatorio_Click(ByRef Index As Short)

    End Sub

    Private Sub optValor_Click(ByRef Index As Short)

        If optValor(0).Value = True Then
            fValorMedio = False
        Else
            fValorMedio = True
        End If

    End Sub

    ''' <summary>
    ''' The progress dialog's result is passed back through Cancela, letting the user stop the
    ''' running oQLP process.
    ''' </summary>
    Private Sub oQLP_Progresso(ByVal pFlood As Short, ByRef Cancela As Boolean) Handles oQLP.Progresso
        Cancela = oProgresso.CR_SetProgresso("", pFlood)
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Only a successful pick from picklist 0 fills the cargo code and name.
        If Status AndAlso Indice = 0 Then
            txCodCargo.Text = PL1.Retorno1
            lblCargo.Caption = PL1.Retorno2

            If fInformado = False Then
                With oQLP
                    ' The competence, hour adjustment and average-value flag are set on oQLP
                    ' before it is asked for the cargo value.
                    .Competencia = CRBiblioteca.GetTextBoxValue(txeCompet)
                    .PARQHAjuste = CDbl(txQHAjuste.Text)
                    .PARValorMedio = If(fValorMedio, 1, 0)
                    nValorOrc = .QLP_BuscaValorCargo(txCodCargo.Text)
                    txValorCargo.Text = Format6(nValorOrc, "#,##0.00", 0, 0)
                End With
            End If

        End If
        ' The pointer is reset whether or not a cargo was picked.
        MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = MousePointerConstants.vbDefault

    End Sub

    Private Sub txeCompet_Change() Handles txeCompet.Change

        ' An empty competence disables searching, generation and parameters and clears the grid;
        ' any value enables them.
        If CRBiblioteca.GetTextBoxValue(txeCompet) = "" Then
            CRTBAR1.CR_SetBarra("2222202")
            cmdBusca.Enabled = False
            chkConsolidado.Enabled = False
            cmdGeraQL.Enabled = False
            cmdParametros.Enabled = False
            sLimpaTela(False)
        Else
            CRTBAR1.CR_SetBarra("1222201")
            cmdBusca.Enabled = True
            chkConsolidado.Enabled = True
            cmdGeraQL.Enabled = True
            cmdParametros.Enabled = True
            sLimpaTela(True)
        End If

    End Sub

    Private Sub txEncargos_KeyPress(ByRef KeyAscii As Short) Handles txEncargos.KeyPress
        ' Enter is swallowed, and comma (44) and period (46) are blocked, so only whole numbers
        ' can be typed here.
        If KeyAscii = System.Windows.Forms.Keys.Enter Then KeyAscii = 0
        If KeyAscii = 44 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 0
    End Sub

    Private Sub txMeses_KeyPress(ByRef KeyAscii As Short) Handles txMeses.KeyPress
        If KeyAscii = System.Windows.Forms.Keys.Enter Then KeyAscii = 0
        ' A period is turned into a comma, so either key enters the decimal separator.
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txNroMesesAvante_KeyPress(ByRef KeyAscii As Short) Handles txNroMesesAvante.KeyPress
        If KeyAscii = System.Windows.Forms.Keys.Enter Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txPercEncargos_KeyPress(ByRef KeyAscii As Short) Handles txPercEncargos.KeyPress
        If KeyAscii = System.Windows.Forms.Keys.Enter Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txQHAjuste_KeyPress(ByRef KeyAscii As Short) Handles txQHAjuste.KeyPress
        If KeyAscii = System.Windows.Forms.Keys.Enter Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub

    Private Sub txQuantidade_Change() Handles txQuantidade.Change

        ' Changes made while fLoading is set come from filling the form, so only user edits
        ' re-enable New and Include.
        If Not fLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crToolNovo, crEnumTBBotaoStatus.crBotaoNormal)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crToolIncluir, crEnumTBBotaoStatus.crBotaoNormal)
        End If

    End Sub

    Private Sub txQuantidade_KeyPress(ByRef KeyAscii As Short) Handles txQuantidade.KeyPress

        ' Enter recomputes the totals; non-numeric value or quantity text is first replaced with 0
        ' so CDbl cannot fail.
        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            KeyAscii = 0

            If IsNumeric6(txValorCargo.Text) = False Then
                txValorCargo.Text = 0
            End If
            If IsNumeric6(txQuantidade.Text) = False Then
                txQuantidade.Text = 0
            End If

            ' For example value 1000, quantity 3, nEncargos 0.2 and ValorFixoEncargos 50 give
            ' budget 3000, charges 600 + 150 = 750 and a total of 3750.
            txOrcamento.Text = Format6(CDbl(txValorCargo.Text) * CDbl(txQuantidade.Text), "#,##0.00", 0, 0)
            txEncargos.Text = Format6(CDbl(txOrcamento.Text) * nEncargos, "#,##0.00", 0, 0)

            txEncargos.Text = Format6(CDbl(txEncargos.Text) + (ValorFixoEncargos * CDbl(txQuantidade.Text)), "#,##0.00", 0, 0)

            Dim total1 As Double = CDbl(txValorCargo.Text) * CDbl(txQuantidade.Text)
            Dim total2 As Double = CDbl(txOrcamento.Text) * nEncargos
            total2 = total2 + (ValorFixoEncargos * CDbl(txQuantidade.Text))

            lblTotal.Caption = Format6(total1 + total2, "#,##0.00", 0, 0)
        End If
        ' The quantity field accepts no decimal separator.
        If KeyAscii = 44 Then KeyAscii = 0
        If KeyAscii = 46 Then KeyAscii = 0
    End Sub

    Private Sub txValorCargo_Change() Handles txValorCargo.Change

        If Not fLoading Then
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crToolNovo, crEnumTBBotaoStatus.crBotaoNormal)
            Me.CRTBAR1.CR_SetBotao(crEnumTBBotoes.crToolIncluir, crEnumTBBotaoStatus.crBotaoNormal)
        End If

    End Sub

    Private Sub txValorCargo_KeyPress(ByRef KeyAscii As Short) Handles txValorCargo.KeyPress

        If KeyAscii = System.Windows.Forms.Keys.Enter Then
            KeyAscii = 0

            If IsNumeric6(txValorCargo.Text) = False Then
                txValorCargo.Text = 0
            End If
            If IsNumeric6(txQuantidade.Text) = False Then
                txQuantidade.Text = 0
            End If
            ' The typed value also becomes nValorOrc, the same field PL1_Change fills from oQLP.
            nValorOrc = CDbl(txValorCargo.Text)
            txOrcamento.Text = Format6(nValorOrc * CDbl(txQuantidade.Text), "#,##0.00", 0, 0)
            txEncargos.Text = Format6(CDbl(txOrcamento.Text) * nEncargos, "#,##0.00", 0, 0)
            txEncargos.Text = Format6(CDbl(txEncargos.Text) + (ValorFixoEncargos * CDbl(txQuantidade.Text)), "#,##0.00", 0, 0)

            Dim total1 As Double = CDbl(txValorCargo.Text) * CDbl(txQuantidade.Text)
            Dim total2 As Double = CDbl(txOrcamento.Text) * nEncargos
            total2 = total2 + (ValorFixoEncargos * CDbl(txQuantidade.Text))

            lblTotal.Caption = Format6(total1 + total2, "#,##0.00", 0, 0)
        End If
        ' Unlike the quantity field, a period here is turned into a comma so decimal values are
        ' allowed.
        If KeyAscii = 46 Then KeyAscii = 44
    End Sub
End Class
