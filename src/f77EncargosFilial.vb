' Maintains the per-branch charge settings (percentage and fixed value) for the current company
' through one shared o77CesQLPFilEncargo object that both lists rows and saves them. Form_Load
' connects that object, sets up an eight-column grid and fills it through sMostraGrid, which reads
' the set record by record and runs again after each save and whenever the check box changes.
' Clicking a grid row copies it into the edit fields and enables the maintenance frame, and the
' picklist can replace the charge code and name. The SALVA toolbar key validates the fields,
' inserts or updates through the same object, and refreshes the grid. The lfLoading flag must be
' raised while code fills the fields, so the Change handlers do not mark the record as edited.
Option Explicit On
Option Strict Off

Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports VBLibrary.VBRUN
Imports VBLibrary.MSFlexGridLib
Imports CRFatorMgr80
Partial Friend Class f77EncargosFilial
	Inherits VB6Form
	
	' ------------------------------------------------------------------
	' Variaveis de uso interno
	' ------------------------------------------------------------------
	Private oFil As New o77CesQLPFilEncargo
	Private lsUsrPrivInd As String = ""
	Private iNroFilial As String = ""
    ''' <summary>
    ''' Raised only while grCot_Click copies a row into the text boxes; each Change handler checks
    ''' it, so filling the fields from code does not turn on the save and delete buttons.
    ''' </summary>
    Private lfLoading As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Any toggle rebuilds the whole grid, because sMostraGrid takes its Habilitado filter from
    ''' this box.
    ''' </summary>
    Private Sub chkHabilitadas_Click() Handles chkHabilitadas.Click
        Call sMostraGrid()
    End Sub

    ''' <summary>
    ''' The chosen code and name come back later through PL1_Change, which is also where the
    ''' hourglass set here is cleared when a choice is made.
    ''' </summary>
    Private Sub cmdPLst_Click() Handles cmdPLst.Click

        Me.MousePointer = MousePointerConstants.vbHourglass

        PL1.DBClasse = HSIS.BDClasse
        PL1.DBConexao = HSIS.BDConexao
        PL1.Tipo = CRPLst80.crEnumTipoPickList.Dados
        PL1.Titulo = "Encargos"
        PL1.Sql = "ENCARGOS"
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Any runtime error in a branch is shown through oErr and falls through to TrataSaida, which
    ''' restores the cursor.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim x As Short

        On Error GoTo TrataErro

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "SALVA"
                ' Code and name are both filled only through the picklist, so focus returns to the
                ' picklist button on either failure.
                If Trim(txCodigo.Text) = "" Then
                    x = oErr.CR_ExibeErros(13, "", 16, "Crítica", 1)
                    cmdPLst.SetFocus()
                    Exit Sub
                End If

                If Trim(txDenomEncargo.Text) = "" Then
                    x = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
                    cmdPLst.SetFocus()
                    Exit Sub
                End If

                ' A blank numeric field becomes zero before the numeric check, so an empty
                ' percentage or value is saved as 0 instead of being rejected.
                If Trim(txPercentual.Text) = "" Then
                    txPercentual.Text = 0
                End If

                If Not VB6Methods.IsNumeric6(txPercentual.Text) Then
                    x = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
                    txPercentual.SetFocus()
                    Exit Sub
                End If

                If Trim(txValorEncargo.Text) = "" Then
                    txValorEncargo.Text = 0
                End If

                If Not VB6Methods.IsNumeric6(txValorEncargo.Text) Then
                    x = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
                    txValorEncargo.SetFocus()
                    Exit Sub
                End If

                ' The key is company, branch and charge code; the branch comes from txCodLotacao,
                ' which only a grid click fills, so a row must have been clicked first.
                With oFil
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = txCodLotacao.Text
                    .CodEncargo = txCodigo.Text

                    .PercEncargo = CDbl(txPercentual.Text)
                    .VlrEncargo1 = CDbl(txValorEncargo.Text)

                    ' BuscaChave chooses mode 2 when the key already exists and mode 1 otherwise,
                    ' so the same button both updates and inserts.
                    If .BuscaChave Then
                        .Salva(2)
                    Else
                        .Salva(1)
                    End If

                    ' Return codes up to 2 count as success; anything above 2 is shown as an error
                    ' and leaves the fields and grid untouched.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, 16, "Salva")
                    Else
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC)
                        Call sMostraGrid()
                    End If

                End With

            ' Clears every edit field, disables the frame and restores the toolbar pattern set in
            ' Form_Load.
            Case "CANCELA"
                frManut.Enabled = False
                txCodLotacao.Text = ""
                txDenominacao.Text = ""
                txCodigo.Text = ""
                txDenomEncargo.Text = ""
                txPercentual.Text = ""
                txValorEncargo.Text = ""
                CRTBAR1.CR_SetBarra("0002200")

        End Select

TrataSaida:

        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        x = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume TrataSaida

    End Sub

	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		
		' Posiciona a janela
		Me.Top = 45
		Me.Left = 45
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0002200")
		
		' Passa a Conexao
		oFil.BD = CR77LibLogin.HSIS.BDConexao
		oFil.TipoBanco = HSIS.BDClasse
		
		' Permissoes de Acesso do Usuarios ao Modulo
		lsUsrPrivInd = D_DES.D_Priv.QLPlanejado
		
        ' Columns 6 and 7 have zero width: they are hidden copies of the branch number and name,
        ' written on every row and read back by grCot_Click.
        With grCot
            .Cols = 8
            .Rows = 40
            .FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(5) = AlignmentSettings.flexAlignCenterCenter
            .ColWidth(0) = 1500
            .ColWidth(1) = 3800
            .ColWidth(2) = 1200
            .ColWidth(3) = 2000
            .ColWidth(4) = 1300
            .ColWidth(5) = 1500
            .ColWidth(6) = 0
            .ColWidth(7) = 0
        End With

        Call sMostraGrid()
    End Sub
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        Me.MousePointer = MousePointerConstants.vbHourglass

        ' Libera os objetos globais utilizados pelo form

        On Error Resume Next

        ' Clearing the My.Forms default instance makes the next reference to the form create a
        ' fresh one with reloaded data.
        My.Forms.f77EncargosFilial = Nothing

        Me.MousePointer = MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Column 6 is read first because it holds the branch on every data row. An empty value means a
    ''' row below the data, and then only the EXC toolbar click is issued and nothing is loaded.
    ''' </summary>
    Private Sub grCot_Click() Handles grCot.Click
        With grCot
            .Col = 6
            If Trim(.Text) = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC)
                Exit Sub
            End If

            lfLoading = True

            txCodLotacao.Text = .Text

            .Col = 7
            txDenominacao.Text = .Text

            .Col = 2
            txCodigo.Text = .Text

            .Col = 3
            txDenomEncargo.Text = .Text

            .Col = 4
            ' The grid holds display text, so the value is reformatted: the percentage keeps four
            ' decimals and the value keeps two, matching sMostraGrid.
            txPercentual.Text = VB6Methods.Format6(.Text, "#,##0.0000", 0, 0)

            .Col = 5
            txValorEncargo.Text = VB6Methods.Format6(.Text, "#,##0.00", 0, 0)

            frManut.Enabled = True

            .Col = 0
            .ColSel = .Cols - 1

            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC, CRToolBar80.crEnumTBBotaoStatus.Ativar)

            ' When the percentage has text, it is selected and focused for overtyping; otherwise
            ' focus goes to the picklist button.
            If Trim(txPercentual.Text) <> "" Then
                txPercentual.SelStart = 0
                txPercentual.SelLength = VB6Methods.Len6(txPercentual.Text)
                txPercentual.SetFocus()
            Else
                cmdPLst.SetFocus()
            End If

            lfLoading = False

        End With

    End Sub
    Private Sub sMostraGrid()
        ' ------------------------------------------------------------------
        ' Funcao.....: sMostraGrid
        ' Parametros.: Nenhum
        ' Retorno....: Nenhum
        ' Objetivo...: Monta o grid
        ' ------------------------------------------------------------------
        On Error GoTo TrataErro

        Dim iLin As Short
        Dim sFilial As String = ""

        Me.MousePointer = MousePointerConstants.vbHourglass
        ' Redraw is turned back on at TrataSaida on every exit path, including errors and an empty
        ' set.
        grCot.Redraw = False
        grCot.Clear()

        ' Monta cabecalho
        Call sMontaCabec()

        With oFil
            .CodEmpresa = HSIS.CodEmpresa
            .TotalSet = True

            ' A check box value of 1 sends Habilitado 0 to the query, and any other value sends 1.
            If chkHabilitadas.Value = 1 Then
                .Habilitado = 0
            Else
                .Habilitado = 1
            End If

            .MontaSet()

            ' A nonzero Retorno right after MontaSet means there is no first record, so the grid
            ' keeps only the header.
            If .Retorno <> 0 Then
                GoTo TrataSaida
            End If

            sFilial = ""
            iLin = 1
            Do While .Retorno = 0

                grCot.Row = iLin

                ' The branch is written only when it differs from the previous row's. For example,
                ' branch 10 with charges A and B gives row 1 showing "10" and its name, and row 2
                ' blank in columns 0 and 1. Columns 6 and 7 still hold "10" on both rows.
                If .NroFilial <> sFilial Then
                    grCot.Col = 0
                    grCot.ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = .NroFilial

                    grCot.Col = 1
                    grCot.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = .Denominacao

                    sFilial = .NroFilial
                Else
                    grCot.Col = 0
                    grCot.ColAlignment(0) = AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = ""

                    grCot.Col = 1
                    grCot.ColAlignment(1) = AlignmentSettings.flexAlignLeftBottom
                    grCot.Text = ""

                End If

                grCot.Col = 2
                grCot.ColAlignment(2) = AlignmentSettings.flexAlignCenterBottom
                grCot.Text = .CodEncargo

                grCot.Col = 3
                grCot.ColAlignment(3) = AlignmentSettings.flexAlignLeftBottom
                grCot.Text = .DenomEncargo

                grCot.Col = 4
                grCot.ColAlignment(4) = AlignmentSettings.flexAlignRightCenter
                ' A row with an empty charge code leaves the percentage and value cells blank
                ' instead of showing formatted zeros.
                If Trim(.CodEncargo) <> "" Then
                    grCot.Text = VB6Methods.Format6(.PercEncargo, "#,##0.0000", 0, 0)
                Else
                    grCot.Text = ""
                End If

                grCot.Col = 5
                grCot.ColAlignment(5) = AlignmentSettings.flexAlignRightCenter
                If Trim(.CodEncargo) <> "" Then
                    grCot.Text = VB6Methods.Format6(.VlrEncargo1, "#,##0.00", 0, 0)
                Else
                    grCot.Text = ""
                End If

                grCot.Col = 6
                grCot.Text = .NroFilial

                grCot.Col = 7
                grCot.Text = .Denominacao

                ' Keeps one spare row after the last one written. With the initial 40 rows,
                ' writing row 39 makes iLin 40, which exceeds 39, so Rows becomes 41.
                iLin = iLin + 1
                If iLin > (grCot.Rows - 1) Then
                    grCot.Rows = iLin + 1
                End If

                .LeProximo()
                ' Lets the window repaint and respond between records during a long read.
                VB6Methods.DoEvents6()

            Loop

        End With

TrataSaida:
        grCot.Redraw = True
        Me.MousePointer = MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela")
        Resume TrataSaida
        Resume

    End Sub

    ''' <summary>
    ''' Writes the header texts into fixed row 0, leaving the hidden columns 6 and 7 empty; it must
    ''' run after Clear, which also wipes the header.
    ''' </summary>
    Private Sub sMontaCabec()
        ' ------------------------------------------------------------------
        ' Funcao.....: sMontaCabec
        ' Parametros.: Nenhum
        ' Retorno....: Nenhum
        ' Objetivo...: Monta o cabecalho
        ' ------------------------------------------------------------------

        grCot.Row = 0

        ' Nro. Filial
        grCot.Col = 0
        grCot.Text = "Nro. Filial"

        ' Nome Filial
        grCot.Col = 1
        grCot.Text = "Denominação"

        ' Codigo Encargo
        grCot.Col = 2
        grCot.Text = "Cód. Encargo"

        ' Denominação
        grCot.Col = 3
        grCot.Text = "Denominação"

        ' Percentual
        grCot.Col = 4
        grCot.Text = "Percentual"

        ' Valor Fixo
        grCot.Col = 5
        grCot.Text = "Valor Fixo"

        ' Informações Ocultas
        grCot.Col = 6
        grCot.Text = ""

        ' Informações Ocultas
        grCot.Col = 7
        grCot.Text = ""

    End Sub
    ''' <summary>
    ''' Status True means a charge was chosen. Filling txCodigo fires its Change handler, which
    ''' enables saving.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status = True Then
            txCodigo.Text = PL1.Retorno1
            txDenomEncargo.Text = PL1.Retorno2

            txPercentual.SetFocus()

            Me.MousePointer = MousePointerConstants.vbDefault
        End If

    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")

    End Sub

    ''' <summary>
    ''' A user edit to any of the four fields enables the save and delete buttons; the same pattern
    ''' repeats in each Change handler below.
    ''' </summary>
    Private Sub txCodigo_Change() Handles txCodigo.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.Ativar)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC, CRToolBar80.crEnumTBBotaoStatus.Ativar)
        End If

    End Sub

    Private Sub txCodLotacao_Change() Handles txCodLotacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.Ativar)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC, CRToolBar80.crEnumTBBotaoStatus.Ativar)
        End If

    End Sub

    Private Sub txPercentual_Change() Handles txPercentual.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.Ativar)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC, CRToolBar80.crEnumTBBotaoStatus.Ativar)
        End If

    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets a typed value replace the old one.
    ''' </summary>
    Private Sub txPercentual_GotFocus() Handles txPercentual.GotFocus
        txPercentual.SelStart = 0
        txPercentual.SelLength = VB6Methods.Len6(txPercentual.Text)

    End Sub
    ''' <summary>
    ''' Key 46 (period) becomes 44 (comma), so the decimal separator typed is a comma. Enter (13)
    ''' replaces non-numeric text with 0, formats to four decimals and clicks the save toolbar
    ''' button.
    ''' </summary>
    Private Sub txPercentual_KeyPress(ByRef KeyAscii As Short) Handles txPercentual.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
        If KeyAscii = 13 Then
            If Not VB6Methods.IsNumeric6(txPercentual.Text) Then
                txPercentual.Text = 0
            End If
            txPercentual.Text = VB6Methods.Format6(txPercentual.Text, "#,##0.0000", 0, 0)
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA)
        End If

    End Sub

    ''' <summary>
    ''' On leaving the field, the percentage is reformatted without the thousands separator, unlike
    ''' the format used on Enter and in the grid.
    ''' </summary>
    Private Sub txPercentual_LostFocus() Handles txPercentual.LostFocus
        txPercentual.Text = VB6Methods.Format6(txPercentual.Text, "##0.0000", 0, 0)

    End Sub
    Private Sub txValorEncargo_Change() Handles txValorEncargo.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA, CRToolBar80.crEnumTBBotaoStatus.Ativar)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_EXC, CRToolBar80.crEnumTBBotaoStatus.Ativar)
        End If

    End Sub

    Private Sub txValorEncargo_GotFocus() Handles txValorEncargo.GotFocus
        txValorEncargo.SelStart = 0
        txValorEncargo.SelLength = VB6Methods.Len6(txValorEncargo.Text)

    End Sub

    ''' <summary>
    ''' Same handling as the percentage key press, but with two decimals.
    ''' </summary>
    Private Sub txValorEncargo_KeyPress(ByRef KeyAscii As Short) Handles txValorEncargo.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
        If KeyAscii = 13 Then
            If Not IsNumeric(txValorEncargo.Text) Then
                txValorEncargo.Text = 0
            End If
            txValorEncargo.Text = VB6Methods.Format6(txValorEncargo.Text, "#,##0.00", 0, 0)
            CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBAR_GRAVA)
        End If

    End Sub

    Private Sub txValorEncargo_LostFocus() Handles txValorEncargo.LostFocus
        txValorEncargo.Text = VB6Methods.Format6(txValorEncargo.Text, "##0.00", 0, 0)

    End Sub
End Class
