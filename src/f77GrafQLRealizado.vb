' Lets the user pick a competency range (month/year) or a year range, plus optional filters on
' branch, lotação, cargo and person type, and then prints a Crystal report over the
' CES_QL_TEMPORARIO table. Form_Load fills the four filter lists from the database, creates the
' o76QuadroLotacao object and sets the company-scope options from the user's restriction. The
' toolbar's IMPRIME button calls sImprime. sImprime first validates the range. When the update
' checkbox is ticked and a criterion has changed since the last preparation, it asks oQLP to
' prepare the tables for each company and competency. It then builds the selection formula and the
' positional report formulas and runs the report. Every handler that edits the range or company
' scope sets bAltGeracao, and sImprime clears it after preparing.
Partial Friend Class f77GrafQLRealizado
    
    Dim lsDtCompet As String = ""
    Dim llCompetencia As Integer
    Dim sLotac As String = ""
    Dim nroPrm As Short
    ''' <summary>
    ''' Report manager used for every print; Form_Load replaces this instance with a new one and
    ''' applies the preview settings to it.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Filter values taken from the checked list items; element 0 is left unused, so an upper bound
    ''' of 0 means nothing was checked and that filter is left out of the selection formula.
    ''' </summary>
    Dim vtFilial() As Short, vtLotacao() As String, vtCargo() As String, vtTpPess() As String
    ''' <summary>
    ''' Result of QLP_BuscaUltimoPlanejado for the company and competency being prepared, passed
    ''' straight on to QLE_PreparaQuadro.
    ''' </summary>
    Dim lUltQLPlanejado As Integer
    ''' <summary>
    ''' Prepares the tables the report reads; it is created and connected in Form_Load before any
    ''' print can call it.
    ''' </summary>
    Dim WithEvents oQLP As o76QuadroLotacao
    ''' <summary>
    ''' Dirty flag: set by any change to the range or company-scope options and cleared once
    ''' sImprime has prepared the tables, so printing again with unchanged criteria skips the
    ''' preparation.
    ''' </summary>
    Dim bAltGeracao As Boolean

    ''' <summary>
    ''' Builds the designer controls, then groups the option buttons, mask boxes and mark/unmark
    ''' buttons into indexed control arrays, so one handler per group receives an Index.
    ''' ObjectIsInitializing stays True while the arrays are built.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        Me.opCriAbr = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opCriAbr_002, Me.opCriAbr_000, Me.opCriAbr_001})
        Me.optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optOpc_003, Me.optOpc_002, Me.optOpc_001, Me.optOpc_000})
        Me.optOpcEmis = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.optOpcEmis_002, Me.optOpcEmis_001, Me.optOpcEmis_000})
        Me.opGeracao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opGeracao_000, Me.opGeracao_001})
        Me.opTpAbrang = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opTpAbrang_001, Me.opTpAbrang_000})
        Me.txeCompet = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)(New VBLibrary.VB6MaskEdBox() {Me.txeCompet_000, Me.txeCompet_001})
        Me.cmdDesmarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdDesmarca_006, Me.cmdDesmarca_002, Me.cmdDesmarca_003, Me.cmdDesmarca_004})
        Me.cmdMarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdMarca_006, Me.cmdMarca_002, Me.cmdMarca_003, Me.cmdMarca_004})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Fills the cargo list with the enabled cargos (Habilitado = 0) of the company in
    ''' CR77Lib.P_EmpCargo, ordered by code.
    ''' </summary>
    Private Sub sCarregaCargos(ByRef pLstCargo As VBLibrary.VB6CheckedListBox)

        On Error GoTo TrataErro

        Dim sSql As String
        Dim RdoCargos As ADODB.Recordset
        Dim cmdSql As New ADODB.Command

        sSql = "SELECT CodCargo, Denominacao From CES_CARGO"
        ' The company code is bound as an ADO parameter, not concatenated into the SQL text.
        sSql = sSql & " WHERE CodEmpresa = ? AND Habilitado=0"
        sSql = sSql & " Order by CodCargo ASC"

        cmdSql.ActiveConnection = HSIS.BDConexao
        cmdSql.CommandText = sSql
        cmdSql.Parameters.Append(cmdSql.CreateParameter("CodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CR77Lib.P_EmpCargo & ""))
        RdoCargos = cmdSql.Execute()
        pLstCargo.Clear()
        ' The list is hidden while items are added and shown again at the end.
        pLstCargo.Visible = False
        While Not RdoCargos.EOF

            ' Each item is the code padded or cut to 8 characters, then " - " and the name;
            ' sImprime recovers the code by taking the text before the first "-" and trimming it.
            pLstCargo.AddItem(Strings.Left(Trim(RdoCargos.Fields("CodCargo").Value) & Space(8), 8) & " - " & RdoCargos.Fields("Denominacao").Value)
            RdoCargos.MoveNext()

        End While

        pLstCargo.Visible = True

TrataFim:

        ' Cleanup runs on both the normal and the error path; the recordset is closed only if
        ' Execute returned one.
        If Not RdoCargos Is Nothing Then RdoCargos.Close()
        RdoCargos = Nothing

        Exit Sub


TrataErro:

        Dim I As Short
        ' The shared handler shows or logs the error; a return of 5 resumes at the statement after
        ' the failure, and any other value jumps to cleanup.
        I = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")

        If I = 5 Then
            Resume Next
        Else
            Resume TrataFim
        End If

    End Sub

    ''' <summary>
    ''' Fills the branch list with the company's branches whose filHabilitado is 0 or null, ordered
    ''' by branch number.
    ''' </summary>
    Private Sub sCarregaFiliais(ByRef pLstFilial As VBLibrary.VB6CheckedListBox)

        Dim sSql As String = ""

        On Error GoTo TrataErro

        Dim RdoFiliais As ADODB.Recordset
        Dim cmdSql As New ADODB.Command

        sSql = "SELECT filNroFilial, filNomeFilial FROM FILIAL"
        sSql = sSql & " WHERE filCodEmpresa = ?"
        sSql = sSql & " AND (filHabilitado = 0 OR filHabilitado Is Null) "
        sSql = sSql & " ORDER BY filNroFilial ASC"

        cmdSql.ActiveConnection = HSIS.BDConexao
        cmdSql.CommandText = sSql
        ' Branches are filtered by HSIS.CodEmpresa, while lotações and cargos use their own
        ' company codes from CR77Lib.
        cmdSql.Parameters.Append(cmdSql.CreateParameter("filCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, HSIS.CodEmpresa & ""))
        RdoFiliais = cmdSql.Execute()
        pLstFilial.Clear()
        pLstFilial.Visible = False
        While Not RdoFiliais.EOF

            ' The branch number is right-aligned to 4 characters so that sImprime can read it back
            ' with Mid(item, 1, 4); for example, branch 7 becomes "   7-Name" and Val gives 7.
            pLstFilial.AddItem(oLib.CR_fAjustaDireita(RdoFiliais.Fields("filNroFilial").Value, 4, "") & "-" & RdoFiliais.Fields("filNomeFilial").Value)
            RdoFiliais.MoveNext()

        End While
        pLstFilial.Visible = True

TrataFim:

        If Not RdoFiliais Is Nothing Then RdoFiliais.Close()
        RdoFiliais = Nothing
        sSql = ""

        Exit Sub

TrataErro:

        Dim I As Short
        ' Same recovery rule as the other loaders: 5 resumes next, anything else goes to cleanup.
        I = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
        If I = 5 Then
            Resume Next
        Else
            Resume TrataFim
        End If

    End Sub

    ''' <summary>
    ''' Fills the lotação list with the enabled lotações of the company in CR77Lib.P_EmpLotac,
    ''' ordered by code.
    ''' </summary>
    Private Sub sCarregaLotacoes(ByRef pLstLotac As VBLibrary.VB6CheckedListBox)

        Dim sSql As String = ""

        On Error GoTo TrataErro

        Dim RdoLotac As ADODB.Recordset
        Dim cmdSql As New ADODB.Command

        sSql = "SELECT lotCodLotacao, lotDenominacao FROM LOTACAO"
        sSql = sSql & " WHERE lotCodEmpresa = ?"
        sSql = sSql & " AND lotHabilitado=0"
        sSql = sSql & " ORDER BY lotCodLotacao ASC"
        cmdSql.ActiveConnection = HSIS.BDConexao
        cmdSql.CommandText = sSql
        cmdSql.Parameters.Append(cmdSql.CreateParameter("lotCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, CR77Lib.P_EmpLotac & ""))
        RdoLotac = cmdSql.Execute()
        pLstLotac.Clear()
        pLstLotac.Visible = False
        While Not RdoLotac.EOF

            ' Code padded or cut to 10 characters, then "-" and the name; sImprime takes the text
            ' before the first "-" and trims it to get the code back.
            pLstLotac.AddItem(Strings.Left(Trim(RdoLotac.Fields("lotCodlotacao").Value) & Space(10), 10) & "-" & RdoLotac.Fields("lotDenominacao").Value)
            RdoLotac.MoveNext()

        End While
        pLstLotac.Visible = True

TrataFim:

        If Not RdoLotac Is Nothing Then RdoLotac.Close()
        RdoLotac = Nothing
        sSql = ""
        Exit Sub

TrataErro:

        Dim I As Short
        ' Same recovery rule as the other loaders: 5 resumes next, anything else goes to cleanup.
        I = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
        If I = 5 Then
            Resume Next
        Else
            Resume TrataFim
        End If

    End Sub

    ''' <summary>
    ''' Loads every row of TIPO_PESSOA as "code-name", with no company filter and no parameters.
    ''' </summary>
    Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)

        Dim sSql As String = ""

        On Error GoTo TrataErro

        Dim RdoTPess As ADODB.Recordset

        sSql = "SELECT * FROM TIPO_PESSOA"
        sSql = sSql & " ORDER BY tppCodTipoPessoa ASC"

        RdoTPess = HSIS.BDConexao.Execute(sSql)
        pLstTpPess.Clear()

        While Not RdoTPess.EOF

            ' sImprime uses the part before the first "-" as the person-type code in the report
            ' filter.
            pLstTpPess.AddItem(RdoTPess.Fields("tppCodTipoPessoa").Value & "-" & RdoTPess.Fields("tppDenominacao").Value)
            RdoTPess.MoveNext()

        End While

TrataFim:

        If Not RdoTPess Is Nothing Then RdoTPess.Close()
        RdoTPess = Nothing
        sSql = ""

        Exit Sub

TrataErro:

        Dim I As Short

        I = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")

        If I = 5 Then
            Resume Next
        Else
            Resume TrataFim
        End If

    End Sub

    ''' <summary>
    ''' Unchecks every item of one filter list; Index picks the list (6 person type, 4 branch, 3
    ''' lotação, 2 cargo), and Index 5 does nothing.
    ''' </summary>
    Private Sub cmdDesmarca_Click(ByRef Index As Short)

        Dim I As Short

        Select Case Index

            Case 6

                ' The list is hidden during the loop and then made visible again, and the current
                ' item is moved back to the first row.
                LstTpPes.Visible = False

                For I = 0 To LstTpPes.ListCount - 1
                    LstTpPes.Selected(I) = False
                Next

                LstTpPes.Visible = True

                LstTpPes.ListIndex = 0

            Case 4

                LstFilial.Visible = False

                For I = 0 To LstFilial.ListCount - 1
                    LstFilial.Selected(I) = False
                Next

                LstFilial.Visible = True

                LstFilial.ListIndex = 0

            Case 3

                LstLotacao.Visible = False

                For I = 0 To LstLotacao.ListCount - 1
                    LstLotacao.Selected(I) = False
                Next

                LstLotacao.Visible = True
                LstLotacao.ListIndex = 0

            Case 2

                LstCargo.Visible = False

                For I = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(I) = False
                Next

                LstCargo.Visible = True
                LstCargo.ListIndex = 0

            Case 5

        End Select

    End Sub

    ''' <summary>
    ''' Validates the range, prepares the tables when needed, turns the checked list items into
    ''' filters, sets the report formulas and runs the report; any runtime error is shown and the
    ''' mouse pointer and status bar are reset at TrataFim.
    ''' </summary>
    Private Sub sImprime()

        Dim I As Short
        Dim N As Short
        Dim lCompet1 As Integer
        Dim lCompet2 As Integer
        Dim lCompetAux As Integer
        Dim lAno As Short
        Dim lMes As Short
        Dim sFormula As String = ""
        Dim sEmpresaFormula As String = ""
        Dim sEmpr As String = ""

        On Error GoTo TrataErro

        Dim nEmp As Short
        Dim nQtdeEmp As Short

        ' Option 0 of opTpAbrang means a month range from the two mask boxes; the other option
        ' means a range of whole years.
        If opTpAbrang(0).Value = True Then
            If oLib.CR_fValidaCompetencia(txeCompet(0).Text) <> 0 Then
                I = oErr.CR_Msg(535, 16, "Crítica")
                txeCompet(0).SetFocus()
                Exit Sub
            End If
            If oLib.CR_fValidaCompetencia(txeCompet(1).Text) <> 0 Then
                I = oErr.CR_Msg(535, 16, "Crítica")
                txeCompet(1).SetFocus()
                Exit Sub
            End If
            ' The mask is "####/##", so characters 1–4 are the year and 6–7 the month, skipping
            ' the slash; the result is the integer YYYYMM, which sorts and compares in time order.
            lCompet1 = Val(Mid(txeCompet(0).Text, 1, 4) & Mid(txeCompet(0).Text, 6, 2))
            lCompet2 = Val(Mid(txeCompet(1).Text, 1, 4) & Mid(txeCompet(1).Text, 6, 2))
            ' A start later than the end is rejected before the month count is taken.
            If lCompet1 > lCompet2 Then
                I = oErr.CR_Msg(283, 16, "Crítica")
                txeCompet(1).SetFocus()
                Exit Sub
            End If

            ' Verifica intervalo deve ser no máximo de 12 competências
            N = 0
            ' Counts the competencies from start to end by stepping one month at a time and
            ' rolling month 13 over to month 1 of the next year. For example, month 11 of one year
            ' to month 02 of the next gives N = 4; more than 12 is refused.
            lCompetAux = lCompet1
            Do
                N = N + 1
                lAno = Val(Strings.Left(lCompetAux, 4))
                lMes = Val(Strings.Right(lCompetAux, 2))
                lMes = lMes + 1
                If lMes = 13 Then
                    lAno = lAno + 1
                    lMes = 1
                End If
                ' The new YYYYMM text is converted back to an Integer, so the loop test compares
                ' numbers.
                lCompetAux = VBLibrary.VB6Methods.Format6(lAno, "000#") & VBLibrary.VB6Methods.Format6(lMes, "0#")
            Loop While lCompetAux <= lCompet2
            If N <= 12 Then
                GoTo TrataEmpre
            End If

            VBLibrary.VB6Methods.MsgBox6("O intervalo de seleção de competências abrange um período superior a 12 competências!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
            Exit Sub

        Else
            ' Each year box must hold at least 4 characters and be numeric; the next checks go to
            ' the final-year box.
            If VBLibrary.VB6Methods.Len6(txAnoInicial.Text) < 4 Then
                I = oErr.CR_ExibeErros(24, "", 16, "Crítica", 1)
                txAnoInicial.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(txAnoInicial.Text) Then
                I = oErr.CR_ExibeErros(24, "", 16, "Crítica", 1)
                txAnoInicial.SetFocus()
                Exit Sub
            End If
            If VBLibrary.VB6Methods.Len6(txAnoFinal.Text) < 4 Then
                I = oErr.CR_ExibeErros(24, "", 16, "Crítica", 1)
                txAnoFinal.SetFocus()
                Exit Sub
            End If
            If Not VBLibrary.VB6Methods.IsNumeric6(txAnoFinal.Text) Or VBLibrary.VB6Methods.Len6(txAnoFinal.Text) < 4 Then
                I = oErr.CR_ExibeErros(168, "", 16, "Crítica", 1)
                txAnoFinal.SetFocus()
                Exit Sub
            End If
            ' The texts are converted to numbers for the subtraction; a final year earlier than
            ' the initial one is rejected.
            If txAnoFinal.Text - txAnoInicial.Text < 0 Then
                I = oErr.CR_ExibeErros(703, "", 16, "Crítica", 1)
                txAnoInicial.SetFocus()
                Exit Sub
            End If
            ' A difference of 11 is allowed and covers 12 calendar years; a difference of 12 or
            ' more is refused.
            If txAnoFinal.Text - txAnoInicial.Text >= 12 Then
                VBLibrary.VB6Methods.MsgBox6("O intervalo de anos selecionados abrange um período superior a 12 anos!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                txAnoFinal.SetFocus()
                Exit Sub
            End If
            ' A year range is turned into competencies from month 01 of the first year to month 12
            ' of the last, for example Y01 to (Y+11)12.
            lCompet1 = Val(txAnoInicial.Text & "01")
            lCompet2 = Val(txAnoFinal.Text & "12")
        End If

TrataEmpre:

        ' Preparation runs only when the update checkbox is ticked and some criterion changed
        ' since the last preparation.
        If chkAtuBaseGraf.Value AndAlso bAltGeracao = True Then
            stBar_Panel1.Text = "Aguarde! Preparando os Quadros..."

            ' With options 1 or 2 of opCriAbr, the restriction string lists several companies. A
            ' comma is appended so that the last code also ends with a separator for the parser
            ' below.
            If opCriAbr(1).Value = True Or opCriAbr(2).Value = True Then
                sEmpresaFormula = CR77Lib.oSegMgr.CR_GetStrRestricao("")
                sEmpresaFormula = sEmpresaFormula & ","
            End If

            N = 0
            lCompetAux = lCompet1
            ' Outer loop: one pass per competency from lCompet1 to lCompet2, with the same month
            ' step and rollover as the validation loop.
            Do
                N = N + 1
                lAno = Val(Strings.Left(lCompetAux, 4))
                lMes = Val(Strings.Right(lCompetAux, 2))

                nEmp = 0
                nQtdeEmp = 0
                ' Inner loop: one pass per company. In single-company mode (opCriAbr(0)) the Until
                ' test is already true after the first pass. In the other modes the loop ends only
                ' through Exit Do, when no comma is left.
                Do
                    If opCriAbr(1).Value = True Or opCriAbr(2).Value = True Then
                        nEmp = nEmp + 1
                        ' nEmp holds the position of the last comma found, so it is moved past it
                        ' before the search. For example, with "A1,B2," the first pass cuts "A1"
                        ' (comma at 3), the second cuts "B2" (comma at 6), and the third finds no
                        ' comma and exits.
                        I = InStr(nEmp, sEmpresaFormula, ",")

                        If I = 0 Then
                            Exit Do
                        Else
                            sEmpr = Mid(sEmpresaFormula, nEmp, I - nEmp)
                            nQtdeEmp = nQtdeEmp + 1
                            nEmp = I
                        End If
                    Else
                        nQtdeEmp = nQtdeEmp + 1
                        sEmpr = HSIS.CodEmpresa
                    End If

                    ' The company must be set before QLP_BuscaUltimoPlanejado, and its result is
                    ' passed to QLE_PreparaQuadro after Competencia is set.
                    With oQLP
                        .CodEmpresa = sEmpr
                        lUltQLPlanejado = .QLP_BuscaUltimoPlanejado(lCompetAux)
                        .Competencia = lCompetAux
                        .QLE_PreparaQuadro(lUltQLPlanejado)
                    End With
                Loop Until opCriAbr(1).Value = False And opCriAbr(2).Value = False

                lMes = lMes + 1
                If lMes = 13 Then
                    lAno = lAno + 1
                    lMes = 1
                End If
                lCompetAux = VBLibrary.VB6Methods.Format6(lAno, "000#") & VBLibrary.VB6Methods.Format6(lMes, "0#")
            Loop While lCompetAux <= lCompet2
            ' Clearing the flag makes a later print with the same criteria skip this preparation.
            bAltGeracao = False
            stBar_Panel1.Text = ""
        End If

        ' Each filter array is reset to a single unused element 0, and checked items are appended
        ' from index 1 on.
        N = 0
        ReDim Preserve vtFilial(N)
        For I = 0 To LstFilial.ListCount - 1
            If LstFilial.Selected(I) = True Then
                N = N + 1
                ReDim Preserve vtFilial(N)
                ' The branch number is in the first 4 characters of the item.
                vtFilial(N) = Val(Mid(LstFilial.List(I), 1, 4))
            End If
        Next

        N = 0
        ReDim Preserve vtLotacao(N)
        For I = 0 To LstLotacao.ListCount - 1
            If LstLotacao.Selected(I) = True Then
                N = N + 1
                ReDim Preserve vtLotacao(N)
                ' The lotação code is the text before the first "-", trimmed of its padding.
                vtLotacao(N) = Trim(Mid(LstLotacao.List(I), 1, InStr(1, LstLotacao.List(I), "-") - 1))
            End If
        Next

        N = 0
        ReDim Preserve vtCargo(N)
        For I = 0 To LstCargo.ListCount - 1
            If LstCargo.Selected(I) = True Then
                N = N + 1
                ReDim Preserve vtCargo(N)
                ' Cargo items use " - ", so the text before the first "-" keeps a trailing space,
                ' and Trim removes it.
                vtCargo(N) = Trim(Mid(LstCargo.List(I), 1, InStr(1, LstCargo.List(I), "-") - 1))
            End If
        Next

        N = 0
        ReDim Preserve vtTpPess(N)
        For I = 0 To LstTpPes.ListCount - 1
            If LstTpPes.Selected(I) = True Then
                N = N + 1
                ReDim Preserve vtTpPess(N)
                vtTpPess(N) = Trim(Mid(LstTpPes.List(I), 1, InStr(1, LstTpPes.List(I), "-") - 1))
            End If
        Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        ' Preview settings are applied again each time, using the form caption, before logging on
        ' to the data source.
        CR_s77SetRPreviewDim(Report1, Me.Caption)

        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        ' The company is restricted only in single-company mode; in the other modes the prepared
        ' rows of every company are allowed through.
        If opCriAbr(0).Value = True Then
            sFormula = "{CES_QL_TEMPORARIO.CodEmpresa} = '" & HSIS.CodEmpresa & "'"
        Else
            sFormula = ""
        End If

        If sFormula <> "" Then sFormula = sFormula & " AND "
        ' Competencies are numeric YYYYMM values, so a plain range test covers both the month and
        ' the year modes.
        sFormula = sFormula & "{CES_QL_TEMPORARIO.Competencia} >= " & lCompet1 & " AND {CES_QL_TEMPORARIO.Competencia} <= " & lCompet2

        ' Branch numbers go into an unquoted Crystal list; the filters below use quoted string
        ' lists. For example, branches 1 and 3 give {CES_QL_TEMPORARIO.NroFilial} In [1,3].
        If VBLibrary.VB6ArrayMethods.UBound6(vtFilial, 1) > 0 Then
            For I = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtFilial, 1)
                If I = 1 Then
                    If sFormula <> "" Then sFormula = sFormula & " AND "
                    sFormula = sFormula & " {CES_QL_TEMPORARIO.NroFilial} In [" & vtFilial(I)
                Else
                    sFormula = sFormula & "," & vtFilial(I)
                End If
            Next
            sFormula = sFormula & "]"
        End If

        ' The lotação codes are placed inside single quotes as they stand.
        If VBLibrary.VB6ArrayMethods.UBound6(vtLotacao, 1) > 0 Then
            For I = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtLotacao, 1)
                If I = 1 Then
                    If sFormula <> "" Then sFormula = sFormula & " AND "
                    sFormula = sFormula & " {CES_QL_TEMPORARIO.CodLotacao} In ['" & vtLotacao(I) & "'"
                Else
                    sFormula = sFormula & ",'" & vtLotacao(I) & "'"
                End If
            Next
            sFormula = sFormula & "]"
        End If

        ' The cargo codes are placed inside single quotes as they stand.
        If VBLibrary.VB6ArrayMethods.UBound6(vtCargo, 1) > 0 Then
            For I = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtCargo, 1)
                If I = 1 Then
                    If sFormula <> "" Then sFormula = sFormula & " AND "
                    sFormula = sFormula & " {CES_QL_TEMPORARIO.CodCargo} In ['" & vtCargo(I) & "'"
                Else
                    sFormula = sFormula & ",'" & vtCargo(I) & "'"
                End If
            Next
            sFormula = sFormula & "]"
        End If

        ' The person-type codes are placed inside single quotes as they stand.
        If VBLibrary.VB6ArrayMethods.UBound6(vtTpPess, 1) > 0 Then
            For I = 1 To VBLibrary.VB6ArrayMethods.UBound6(vtTpPess, 1)
                If I = 1 Then
                    If sFormula <> "" Then sFormula = sFormula & " AND "
                    sFormula = sFormula & " {CES_QL_TEMPORARIO.TipoPessoa} In ['" & vtTpPess(I) & "'"
                Else
                    sFormula = sFormula & ",'" & vtTpPess(I) & "'"
                End If
            Next
            sFormula = sFormula & "]"
        End If


        ' Every condition above is joined with AND; a list with nothing checked adds no condition.
        Report1.SelectionFormula = sFormula

        ' The second argument of SetFormula is a position: 0 company name, 1 period text, 2 range
        ' type, 3 company scope, 4 break, 5 subtitle.
        Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)

        If opTpAbrang(0).Value = True Then
            Report1.SetFormula("Competencia='" & txeCompet(0).Text & " a " & txeCompet(1).Text & "'", 1)
            Report1.SetFormula("TpAbrang= 1", 2)
        Else
            Report1.SetFormula("Competencia='" & txAnoInicial.Text & " a " & txAnoFinal.Text & "'", 1)
            Report1.SetFormula("TpAbrang= 2", 2)
        End If

        ' TpCriAbrang is 2 only for opCriAbr(2); options 0 and 1 both send 1.
        If opCriAbr(2).Value = True Then
            Report1.SetFormula("TpCriAbrang= 2", 3)
        Else
            Report1.SetFormula("TpCriAbrang= 1", 3)
        End If

        ' The break code is 4 × (optOpcEmis index) + (optOpc index) + 1. Company gives 1–4, branch
        ' 5–8 and lotação 9–12; for example, branch with break by cargo is 4 × 1 + 2 + 1 = 7.
        If optOpcEmis(0).Value = True Then ' Empresa
            If optOpc(0).Value = True Then
                '   Quebra de Relatório: Tp Pessoa / Cargo
                Report1.SetFormula("Quebra = 1", 4)
            Else
                If optOpc(1).Value = True Then
                    '   Quebra de Relatório: Tp Pessoa
                    Report1.SetFormula("Quebra = 2", 4)
                Else
                    If optOpc(2).Value = True Then
                        '   Quebra de Relatório:  Cargo
                        Report1.SetFormula("Quebra = 3", 4)
                    Else
                        If optOpc(3).Value = True Then
                            '   Quebra de Relatório: Consolidado
                            Report1.SetFormula("Quebra = 4", 4)
                        End If
                    End If
                End If
            End If
        ElseIf optOpcEmis(1).Value = True Then  ' Filial
            If optOpc(0).Value = True Then
                '   Quebra de Relatório: Tp Pessoa / Cargo
                Report1.SetFormula("Quebra = 5", 4)
            Else
                If optOpc(1).Value = True Then
                    '   Quebra de Relatório: Tp Pessoa
                    Report1.SetFormula("Quebra = 6", 4)
                Else
                    If optOpc(2).Value = True Then
                        '   Quebra de Relatório:  Cargo
                        Report1.SetFormula("Quebra = 7", 4)
                    Else
                        If optOpc(3).Value = True Then
                            '   Quebra de Relatório: Consolidado
                            Report1.SetFormula("Quebra = 8", 4)
                        End If
                    End If
                End If
            End If
        ElseIf optOpcEmis(2).Value = True Then  ' Lotacao
            If optOpc(0).Value = True Then
                '   Quebra de Relatório: Tp Pessoa / Cargo
                Report1.SetFormula("Quebra = 9", 4)
            Else
                If optOpc(1).Value = True Then
                    '   Quebra de Relatório: Tp Pessoa
                    Report1.SetFormula("Quebra = 10", 4)
                Else
                    If optOpc(2).Value = True Then
                        '   Quebra de Relatório:  Cargo
                        Report1.SetFormula("Quebra = 11", 4)
                    Else
                        If optOpc(3).Value = True Then
                            '   Quebra de Relatório: Consolidado
                            Report1.SetFormula("Quebra = 12", 4)
                        End If
                    End If
                End If
            End If
        End If

        '   Subtitulo
        Report1.SetFormula("Subtitulo='" & txSubTitulo.Text & "'", 5)

        '----------------------------------------------------------------------------------------------
        '   Verifica Opcao do relatorio
        '----------------------------------------------------------------------------------------------
        If opGeracao(1).Value = True Then
            ' With opGeracao(1), the report file depends on the range type; any other choice uses
            ' one report for both range types.
            If opTpAbrang(0).Value = True Then
                Report1.ReportFileName = CR_f76MontaNomeExterno("rcqegc", False)
            Else
                Report1.ReportFileName = CR_f76MontaNomeExterno("rcqega", False)
            End If
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rcqegp", False)
        End If

        ' Action(1) runs the report; on failure the manager's own error code and message are
        ' shown.
        If Not Report1.Action(1) Then
            I = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

TrataFim:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        stBar_Panel1.Text = ""

        Exit Sub

TrataErro:

        ' Runtime errors anywhere in the routine are shown and then sent to the common exit, which
        ' resets the pointer and the status bar.
        I = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume TrataFim

    End Sub

    ''' <summary>
    ''' Mirror of cmdDesmarca_Click: checks every item of the list chosen by Index (6 person type, 4
    ''' branch, 3 lotação, 2 cargo); Index 5 does nothing.
    ''' </summary>
    Private Sub cmdMarca_Click(ByRef Index As Short)

        Dim I As Short

        Select Case Index

            Case 6

                ' The list is hidden while every item is checked and shown again afterwards.
                LstTpPes.Visible = False

                For I = 0 To LstTpPes.ListCount - 1
                    LstTpPes.Selected(I) = True
                Next

                LstTpPes.Visible = True

                LstTpPes.ListIndex = 0

            Case 4

                LstFilial.Visible = False

                For I = 0 To LstFilial.ListCount - 1
                    LstFilial.Selected(I) = True
                Next

                LstFilial.Visible = True

                LstFilial.ListIndex = 0

            Case 3

                LstLotacao.Visible = False

                For I = 0 To LstLotacao.ListCount - 1
                    LstLotacao.Selected(I) = True
                Next

                LstLotacao.Visible = True
                LstLotacao.ListIndex = 0

            Case 2

                LstCargo.Visible = False

                For I = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(I) = True
                Next

                LstCargo.Visible = True
                LstCargo.ListIndex = 0

            Case 5

        End Select

    End Sub

    ''' <summary>
    ''' The toolbar key decides the action: SAI unloads the form and IMPRIME runs sImprime, which
    ''' handles its own errors.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error Resume Next

        Select Case Button.Key

            Case "SAI"

                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"

                sImprime()

        End Select

    End Sub

    ''' <summary>
    ''' The object and report manager are set up before the lists are filled, so they exist before
    ''' any print can be requested.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = FMDI.Icon

        ' Module 22 places the form at a fixed position; every other module centres it.
        If HSIS.NroModulo = 22 Then
            Me.Top = 1000
            Me.Left = 100
        Else
            CR_s76CenterForm(Me)
        End If

        ' The preparation object gets the current data class and connection so that sImprime can
        ' call it directly.
        oQLP = New o76QuadroLotacao

        With oQLP
            .BDClasse = HSIS.BDClasse
            SetaConexao(.BDConexao)
        End With

        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' A restriction value of 0 enables the multi-company options. Any other value forces
        ' single-company mode (opCriAbr(0)) and disables options 1 and 2.
        If oSegMgr.CR_Restricao = 0 Then

            opCriAbr(1).Enabled = True
            opCriAbr(2).Enabled = True

        Else

            opCriAbr(0).Value = True

            opCriAbr(1).Enabled = False
            opCriAbr(2).Enabled = False

        End If

        bAltGeracao = False

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000001")

        ' The month range is selected by default.
        opTpAbrang(0).Value = True

        sCarregaFiliais(LstFilial)
        sCarregaLotacoes(LstLotacao)
        sCarregaCargos(LstCargo)
        sCarregaTpPess(LstTpPes)

        ' Counter shared with other code, raised here and lowered in Form_Unload, so it tracks how
        ' many of these forms are open.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        ' Matches the increment in Form_Load; errors are ignored so that unloading is never
        ' blocked.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

    End Sub

    ''' <summary>
    ''' A change of company scope alters which companies must be prepared, so the next print
    ''' prepares the tables again.
    ''' </summary>
    Private Sub opCriAbr_Click(ByRef Index As Short)

        bAltGeracao = True

    End Sub

    ''' <summary>
    ''' Enables only the boxes of the chosen range type and empties the others, so sImprime never
    ''' reads stale values from the unused mode.
    ''' </summary>
    Private Sub opTpAbrang_Click(ByRef Index As Short)

        If Index = 0 Then
            txAnoInicial.Text = ""
            txAnoFinal.Text = ""

            txAnoInicial.Enabled = False
            txAnoFinal.Enabled = False

            txeCompet(0).Enabled = True
            txeCompet(1).Enabled = True
        Else
            ' The mask is removed before the text is cleared; txeCompet_GotFocus puts it back when
            ' the box is entered again.
            txeCompet(0).Mask = ""
            txeCompet(0).Text = ""
            txeCompet(1).Mask = ""
            txeCompet(1).Text = ""

            txeCompet(0).Enabled = False
            txeCompet(1).Enabled = False

            txAnoInicial.Enabled = True
            txAnoFinal.Enabled = True
        End If

        ' Changing the range type always forces a new preparation on the next print.
        bAltGeracao = True

    End Sub

    ''' <summary>
    ''' Editing either year box marks the criteria as changed.
    ''' </summary>
    Private Sub txAnoFinal_Change() Handles txAnoFinal.Change

        bAltGeracao = True

    End Sub

    Private Sub txAnoInicial_Change() Handles txAnoInicial.Change

        bAltGeracao = True

    End Sub

    ''' <summary>
    ''' Editing either competency box marks the criteria as changed.
    ''' </summary>
    Private Sub txeCompet_Change(ByRef Index As Short)

        bAltGeracao = True

    End Sub

    Private Sub txeCompet_GotFocus(ByRef Index As Short)

        ' The mask restores the YYYY/MM layout that sImprime parses at characters 1–4 and 6–7.
        txeCompet(Index).Mask = "####\/##"

    End Sub

End Class
