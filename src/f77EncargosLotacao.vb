' A form that lists the encargos of each lotação in the grid grCot and lets the user edit the
' percentage and fixed value of one row, reading and writing through the shared object oLot.
' Form_Load points oLot at the session connection and calls sMostraGrid, which fills the grid with
' MontaSet and LeProximo until Retorno is nonzero. A grid click copies a row into the text boxes
' while lfLoading is set, so the Change handlers do not enable toolbar buttons 6 and 7 during the
' copy. Saving validates the fields, then updates or inserts depending on BuscaChave. On success
' it triggers toolbar button 7, which clears the form, and reloads the grid. The picklist PL1
' fills the encargo code and name.
Imports VBLibrary

Friend Class f77EncargosLotacao
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Shared by sMostraGrid, which iterates its result set, and the save path, which overwrites
    ''' its key fields before BuscaChave; both set CodEmpresa again on each use.
    ''' </summary>
    Dim oLot As AdmAvc.o77CesQLPLotEncargo = New o77CesQLPLotEncargo()

    Dim lsUsrPrivInd As String = ""
    Dim slotCodLotac As String = ""
    ''' <summary>
    ''' True only while grCot_Click copies a row into the text boxes, so their Change handlers skip
    ''' enabling toolbar buttons 6 and 7.
    ''' </summary>
    Private lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Reloads the grid because the checkbox drives the Habilitado filter inside sMostraGrid.
    ''' </summary>
    Private Sub chkHabilitadas_Click() Handles chkHabilitadas.Click

        sMostraGrid()
    End Sub

    ''' <summary>
    ''' Reconfigures PL1 on every click. The hourglass set here is restored by PL1_Change only when
    ''' a selection comes back with Status True.
    ''' </summary>
    Private Sub cmdPLst_Click() Handles cmdPLst.Click
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLst_ListaDAO
        PL1.Titulo = "Encargos"
        PL1.Sql = "ENCARGOS"
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Dispatches on the button key: SAI unloads the form, SALVA and CANCELA jump to their labels,
    ''' and any other key falls through to Sai. Runtime errors show a message and resume at Sai,
    ''' which restores the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim CR_Err As Short
        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI" : VB6Methods.Unload6(Me) : Exit Sub
            Case "SALVA" : GoTo cmdSalva
            Case "CANCELA" : GoTo cmdCancela
        End Select

Sai:
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

cmdSalva:
        ' Each failed check shows an error through CR_ExibeErros and leaves at once. An empty code
        ' or denomination sends focus to the picklist button.
        If Trim(txCodigo.Text) = "" Then
            CR_Err = CR77Lib.oErr.CR_ExibeErros(13, "", 16, "Crítica", 1)
            cmdPLst.SetFocus()
            Exit Sub
        End If
        If Trim(txDenomEncargo.Text) = "" Then
            CR_Err = CR77Lib.oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
            cmdPLst.SetFocus()
            Exit Sub
        End If
        ' A blank field becomes 0 before the numeric test, so an empty percentage saves as 0. Text
        ' that is not numeric reports the same error code 14 as an empty denomination.
        If Trim(txPercentual.Text) = "" Then txPercentual.Text = 0
        If Not VB6Methods.IsNumeric6(txPercentual.Text) Then
            CR_Err = CR77Lib.oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
            txPercentual.SetFocus()
            Exit Sub
        End If
        If Trim(txValorEncargo.Text) = "" Then txValorEncargo.Text = 0
        If Not VB6Methods.IsNumeric6(txValorEncargo.Text) Then
            CR_Err = CR77Lib.oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
            txValorEncargo.SetFocus()
            Exit Sub
        End If

        ' grava dados na classe
        With oLot
            ' The lotação comes from txCodLotacao, which only grCot_Click fills, so a save uses
            ' the lotação of the last clicked row.
            .CodEmpresa = CR77Lib.P_EmpLotac
            .CodLotacao = txCodLotacao.Text
            .CodEncargo = txCodigo.Text
            .PercEncargo = CDbl(txPercentual.Text)
            .VlrEncargo1 = CDbl(txValorEncargo.Text)

            ' When the key already exists, Salva(2) updates the record; otherwise Salva(1) inserts
            ' it.
            If .BuscaChave Then
                .Salva(2)   ' atualiza
            Else
                .Salva(1)   ' inclui
            End If
            ' Only a Retorno above 2 counts as a failure. Values 0 to 2 clear the form through
            ' button 7 and refresh the grid.
            If .Retorno > 2 Then
                CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
            Else
                CRTBAR1.CR_ClicaBotao(7) ' clica o botao cancela
                sMostraGrid()
            End If
        End With

        GoTo Sai
' Clears every field and disables frManut, then reapplies the same toolbar pattern that Form_Load
' sets.
cmdCancela:
        frManut.Enabled = False
        txCodLotacao.Text = ""
        txDenominacao.Text = ""
        txCodigo.Text = ""
        txDenomEncargo.Text = ""
        txPercentual.Text = ""
        txValorEncargo.Text = ""
        CRTBAR1.CR_SetBarra("0002200")
        GoTo Sai
TrataErro:
        CR_Err = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai
    End Sub

    ''' <summary>
    ''' oLot needs BD and TipoBanco before sMostraGrid runs, because MontaSet there reads through
    ''' them.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        Top = 45 : Left = 45
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0002200")
        oLot.BD = CR77LibLogin.HSIS.BDConexao
        oLot.TipoBanco = CR77LibLogin.HSIS.BDClasse

        ' busca a autorização para habilitar o form
        lsUsrPrivInd = D_DES.D_Priv.QLPlanejado

        ' Eight columns are used. Columns 6 and 7 have width 0 and hold the lotação code and name
        ' on every row, so grCot_Click can read them even where columns 0 and 1 are blank. The
        ' grid starts with 40 rows, and sMostraGrid adds more as needed.
        With grCot
            .Cols = 8
            .Rows = 40
            .FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1500
            .ColWidth(1) = 3800
            .ColWidth(2) = 1200
            .ColWidth(3) = 2000
            .ColWidth(4) = 1300
            .ColWidth(5) = 1500
            .ColWidth(6) = 0
            .ColWidth(7) = 0
        End With
        sMostraGrid()
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' An empty hidden column 6 marks a row without data, such as the header row 0 or the blank
    ''' rows after the data. A click there triggers button 7 and clears the form instead of loading
    ''' it.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 6
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(7)
            Else
                lfLoading = True
                txCodLotacao.Text = .Text
                .Col = 7    : txDenominacao.Text = .Text
                .Col = 2    : txCodigo.Text = .Text
                .Col = 3    : txDenomEncargo.Text = .Text
                ' The percentage is shown with four decimals and the value with two, matching the
                ' grid formats.
                .Col = 4    : txPercentual.Text = VB6Methods.Format6(.Text, "#,##0.0000", 0, 0)
                .Col = 5    : txValorEncargo.Text = VB6Methods.Format6(.Text, "#,##0.00", 0, 0)
                frManut.Enabled = True
                ' Setting Col to 0 and ColSel to the last column highlights the whole clicked row.
                .Col = 0 : .ColSel = .Cols - 1
                CRTBAR1.CR_SetBotao(7, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
                If Trim(txPercentual.Text) <> "" Then
                    txPercentual.SelStart = 0 : txPercentual.SelLength = VB6Methods.Len6(txPercentual.Text)
                    txPercentual.SetFocus()
                Else
                    cmdPLst.SetFocus()
                End If
                lfLoading = False
            End If
        End With
    End Sub


    ''' <summary>
    ''' Clears the grid, rewrites the header and reloads every row from oLot. Redraw stays off until
    ''' Sai, so the grid repaints once.
    ''' </summary>
    Private Sub sMostraGrid()   ' carrega o grid com as informacoes
        On Error GoTo TrataErro

        Dim lsLotac As String = ""
        Dim liRow As Short

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        grCot.Redraw = False
        grCot.Clear()

        sMontaCabec()

        With oLot
            .CodEmpresa = CR77Lib.P_EmpLotac
            .TotalSet = True
            ' A checked box sends Habilitado 0 and an unchecked box sends 1.
            .Habilitado = If(chkHabilitadas.Value = VBRUN.CheckBoxConstants.vbChecked, 0, 1)

            .MontaSet()
            ' A nonzero Retorno right after MontaSet leaves only the header in the grid.
            If .Retorno <> 0 Then
                GoTo Sai
            End If

            lsLotac = ""
            liRow = 1

            Do While .Retorno = 0

                grCot.Row = liRow

                ' Within a run of consecutive records with the same CodLotacao, the code and name
                ' appear only on the first row. For example, lotações A, A, B fill rows 1 to 3 as
                ' A, blank, B.
                If .CodLotacao <> lsLotac Then
                    grCot.Col = 0
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = .CodLotacao
                    grCot.Col = 1
                    grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = .Denominacao
                    lsLotac = .CodLotacao
                Else
                    grCot.Col = 0
                    grCot.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = ""
                    grCot.Col = 1
                    grCot.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = ""
                End If

                grCot.Col = 2
                grCot.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodEncargo
                grCot.Col = 3
                grCot.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomEncargo
                grCot.Col = 4
                grCot.ColAlignment(4) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                ' A record with an empty CodEncargo leaves the numeric cells blank instead of
                ' showing zeros.
                If Trim(.CodEncargo) <> "" Then
                    grCot.Text = VB6Methods.Format6(.PercEncargo, "#,##0.0000", 0, 0)
                Else
                    grCot.Text = ""
                End If
                grCot.Col = 5
                grCot.ColAlignment(5) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
                If Trim(.CodEncargo) <> "" Then
                    grCot.Text = VB6Methods.Format6(.VlrEncargo1, "#,##0.00", 0, 0)
                Else
                    grCot.Text = ""
                End If
                grCot.Col = 6 : grCot.Text = .CodLotacao
                grCot.Col = 7 : grCot.Text = .Denominacao

                liRow = liRow + 1
                ' The grid grows one row at a time and always keeps a spare row. For example, with
                ' Rows = 40, after row 39 is filled liRow becomes 40, which is greater than 39, so
                ' Rows becomes 41.
                If liRow > grCot.Rows - 1 Then
                    grCot.Rows = liRow + 1
                End If
                .LeProximo()
                ' Lets the window process pending messages during a long load.
                VB6Methods.DoEvents6()
            Loop
        End With
Sai:
        grCot.Redraw = True
        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Shows the error, then resumes at Sai so Redraw and the cursor are restored.
TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume Sai
        Resume
    End Sub

    ''' <summary>
    ''' Columns 6 and 7 of the header row stay empty, which is why a click on the header clears the
    ''' form in grCot_Click.
    ''' </summary>
    Private Sub sMontaCabec()
        grCot.Row = 0

        grCot.Col = 0
        grCot.Text = "Cód. Lotação"
        grCot.Col = 1
        grCot.Text = "Denominação"
        grCot.Col = 2
        grCot.Text = "Cód. Encargo"
        grCot.Col = 3
        grCot.Text = "Denominação"
        grCot.Col = 4
        grCot.Text = "Percentual"
        grCot.Col = 5
        grCot.Text = "Valor Fixo"
        grCot.Col = 6
        grCot.Text = ""
        grCot.Col = 7
        grCot.Text = ""

    End Sub

    ''' <summary>
    ''' Only a successful pick (Status True) copies PL1.Retorno1 and PL1.Retorno2 into the encargo
    ''' code and name.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then
            txCodigo.Text = PL1.Retorno1
            txDenomEncargo.Text = PL1.Retorno2
            txPercentual.SetFocus()
            MousePointer = VBRUN.MousePointerConstants.vbDefault
        End If
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
    End Sub

    ''' <summary>
    ''' A user edit enables toolbar buttons 6 and 7; a row load skips this through lfLoading. The
    ''' other field Change handlers below follow the same rule.
    ''' </summary>
    Private Sub txCodigo_Change() Handles txCodigo.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(7, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub


    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(7, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    Private Sub txPercentual_Change() Handles txPercentual.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(7, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub

    Private Sub txPercentual_GotFocus() Handles txPercentual.GotFocus
        txPercentual.SelStart = 0
        txPercentual.SelLength = VB6Methods.Len6(txPercentual.Text)
    End Sub

    ''' <summary>
    ''' A typed dot is turned into a comma. Enter replaces text that is not numeric, such as "abc",
    ''' with "0", formats it to four decimals and clicks toolbar button 6.
    ''' </summary>
    Private Sub txPercentual_KeyPress(ByRef KeyAscii As Short) Handles txPercentual.KeyPress
        If KeyAscii = Asc(".") Then KeyAscii = Asc(",")
        If KeyAscii = 13 Then
            If Not VB6Methods.IsNumeric6(txPercentual.Text) Then
                txPercentual.Text = "0"
            End If
            txPercentual.Text = VB6Methods.Format6(txPercentual.Text, "#,##0.0000", 0, 0)
            CRTBAR1.CR_ClicaBotao(6)
        End If
    End Sub

    ''' <summary>
    ''' Unlike KeyPress and the grid, this format has no thousands grouping, so the field loses its
    ''' separators when focus leaves.
    ''' </summary>
    Private Sub txPercentual_LostFocus() Handles txPercentual.LostFocus
        txPercentual.Text = VB6Methods.Format6(txPercentual.Text, "##0.0000", 0, 0)
    End Sub


    Private Sub txValorEncargo_Change() Handles txValorEncargo.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(6, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
            CRTBAR1.CR_SetBotao(7, CRToolBar80.crEnumTBBotaoStatus.crHabilitado)
        End If
    End Sub


    Private Sub txValorEncargo_GotFocus() Handles txValorEncargo.GotFocus
        txValorEncargo.SelStart = 0
        txValorEncargo.SelLength = VB6Methods.Len6(txValorEncargo.Text)
    End Sub

    ''' <summary>
    ''' Same handling as txPercentual_KeyPress, but formats to two decimals.
    ''' </summary>
    Private Sub txValorEncargo_KeyPress(ByRef KeyAscii As Short) Handles txValorEncargo.KeyPress
        If KeyAscii = Asc(".") Then KeyAscii = Asc(",")
        If KeyAscii = 13 Then
            If Not VB6Methods.IsNumeric6(txValorEncargo.Text) Then
                txValorEncargo.Text = "0"
            End If
            txValorEncargo.Text = VB6Methods.Format6(txValorEncargo.Text, "#,##0.00", 0, 0)
            CRTBAR1.CR_ClicaBotao(6)
        End If
    End Sub

    ''' <summary>
    ''' Reformats to two decimals without thousands grouping, unlike the Enter path.
    ''' </summary>
    Private Sub txValorEncargo_LostFocus() Handles txValorEncargo.LostFocus
        txValorEncargo.Text = VB6Methods.Format6(txValorEncargo.Text, "##0.00", 0, 0)
    End Sub


End Class
