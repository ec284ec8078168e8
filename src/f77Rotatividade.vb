' Shows a turnover index for each branch and workplace unit over up to twelve competence months,
' with a detail panel and a printed report. sMontaGrid reads records from oQL one by one and
' writes one grid row per branch and unit, with one column per competence and a weighted totals
' row at the end. It also stores a "branch@unit" key per row in vChave, which grRot_Click uses to
' reload a single month in MostraDadosIndice. The filter fields iNroFilial and sCodLotacao are
' filled by the selector events and the checkboxes, and both the grid search and the print option
' read them. Form_Load must create oQL before any competence list or search runs, and lfLoading
' keeps option clicks from rebuilding the grid while the form loads or while a build is running.
Imports VBLibrary.VB6Methods

Partial Friend Class f77Rotatividade
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' True while Form_Load or sMontaGrid runs, so chkAdm and optQdro clicks do not start another
    ''' grid build.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' Branch filter; 0 means no branch restriction, both for the search and for the printed
    ''' report.
    ''' </summary>
    Private iNroFilial As Short
    ''' <summary>
    ''' Unit filter code; an empty string means no unit restriction.
    ''' </summary>
    Private sCodLotacao As String = ""
    Private sCompet As String = ""
    ''' <summary>
    ''' Query object for the staffing data, created in Form_Load; every search sets its key
    ''' properties before calling a QLE_ method and then reads Retorno.
    ''' </summary>
    Private oQL As o76QuadroLotacao
    ''' <summary>
    ''' Replaced by a new instance in Form_Load before the preview size is applied to it.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Row-indexed keys of the form "branch@unit"; rows that have no key (branch title rows, blank
    ''' rows) hold Nothing, which compares equal to "".
    ''' </summary>
    Private vChave() As String

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        AddHandler cmdGrafico.Click, AddressOf cmdGrafico_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optQdro = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optQdro_000, optQdro_001})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub MostraDadosIndice(ByVal pCompet As String)
        ' Any runtime error shows a message and jumps to the exit label, so the detail frame stays
        ' hidden.
        On Error GoTo LeftEsta_Err

        Dim nMov As Double
        Dim nQ1 As Double
        Dim nQ2 As Double
        Dim nN1 As Double
        ' This local shadows the field of the same name, so the field set by grRot_Click keeps its
        ' YYYY/MM form.
        Dim sCompet As String = ""


        If Trim(pCompet) = "" Then
            MsgBox6("Falta a competência!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        ' Strips the separator: a "YYYY/MM" caption becomes "YYYYMM", the form the query expects.
        sCompet = Strings.Left(pCompet, 4) & Strings.Right(pCompet, 2)
        lblCompet.Caption = pCompet
        With oQL
            .CodEmpresa = HSIS.CodEmpresa
            .Competencia = sCompet
            .NroFilial = iNroFilial
            .CodEmpresaLotacao = P_EmpLotac
            .CodLotacao = sCodLotacao
            ' Asks for one month only; a nonzero Retorno skips to the exit and the panel stays
            ' hidden.
            .QLE_BuscaRotatividade(1)
            If .Retorno Then GoTo LeftEsta_Sai
            ' Headcount at the start of the month is rebuilt from the closing one: with Quantidade
            ' 100, Admissoes 10 and Desligamentos 6, nQ1 = 96.
            nQ1 = oQL.Quantidade - oQL.Admissoes + oQL.Desligamentos
            nQ2 = oQL.Quantidade
            ' The first option averages the start and end counts ((96+100)/2 = 98); the other
            ' option uses the closing count alone.
            If optQdro(0).Value Then
                nN1 = (nQ1 + nQ2) / 2
            Else
                nN1 = oQL.Quantidade
            End If
        End With

        lblQLi.Caption = nQ1
        lblQLf.Caption = nQ2
        lblAdm.Caption = oQL.Admissoes
        lblDeslig.Caption = oQL.Desligamentos
        ' Guards the division; with a zero base the rate becomes the movement count times 100.
        If nN1 = 0 Then nN1 = 1
        ' With admissions included, (10+6)/2*100/98 gives about 8.1633; with dismissals only,
        ' 6*100/98 gives about 6.1224, before rounding.
        If chkAdm.Value = 1 Then
            nMov = (oQL.Admissoes + oQL.Desligamentos) / 2 * 100 / nN1
        Else
            nMov = oQL.Desligamentos * 100 / nN1
        End If
        ' Rounds with the mode and interval held in the globals I_ModoArredonda and
        ' I_IntervArredondam.
        nMov = D_Arredonda.D_fArredonda(nMov, I_ModoArredonda, I_IntervArredondam)

        If chkDecimais.Value = 0 Then
            lblIndice.Caption = Format6(nMov, "##0.00")
        Else
            lblIndice.Caption = Format6(nMov, "##0.0000")
        End If

        frDetalhe.Visible = True
LeftEsta_Sai:
        MousePointer = 0
        Exit Sub

LeftEsta_Err:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Detalhes do Cálculo")
        Resume LeftEsta_Sai
    End Sub

    Private Sub cmdArredondamento_Click() Handles cmdArredondamento.Click
        f76Arredondamento.Show(1)
    End Sub

    Private Sub cmdSai_Click() Handles cmdSai.Click
        frDetalhe.Visible = False
    End Sub

    Private Sub Command1_Click() Handles Command1.Click
        On Error GoTo L0_Err
        ' Prints a fixed report file from the RELATS folder under the root directory, with no
        ' selection formula.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
        Report1.SelectionFormula = ""
        Report1.ReportFileName = HSIS.DiretorioRoot & "RELATS\Report1_o.rpt"
        If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão")
L0_Sai:
        MousePointer = 0
        Exit Sub

L0_Err:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão")
        Resume L0_Sai
    End Sub

    Private Sub grRot_Click() Handles grRot.Click

        Dim vPos As Short
        Dim iLin As Short

        ' Clears both selectors first, so a click on a row without a key leaves them empty.
        CRFILIAL1.CR_ResetFilial()
        CRLOT1.CR_ResetLotacao()

        With grRot
            ' Clicks below the last keyed row, or on a title or blank row, do nothing.
            If .Row > VBLibrary.VB6ArrayMethods.UBound6(vChave, 1) Then Exit Sub
            If vChave(.Row) = "" Then Exit Sub
            vPos = InStr(vChave(.Row), "@")
            ' The text before "@" is the branch number and the text after it is the unit code.
            CRFILIAL1.CR_SetFilial(CShort(Trim(Strings.Left(vChave(.Row), vPos - 1))))
            CRLOT1.CR_SetLotacao(Trim(Mid(vChave(.Row), vPos + 1)))
            iLin = .Row
            ' Row 0 holds the competence header of the clicked column, so moving there and reading
            ' .Text gets the month for the detail panel.
            .Row = 0
            sCompet = .Text
            .Row = iLin
            .Col = 0
            ' Selects the whole clicked row as a visual highlight before the detail is computed.
            .ColSel = .Cols - 1
            MostraDadosIndice(sCompet)
        End With

    End Sub

    Private Sub List1_Click() Handles List1.Click
        If List1.ListCount <> 0 Then
            ' Takes the text before the first "-" of the list entry as the competence.
            txeCompet.Text = Trim(CStr(VBLibrary.VB6VariantMethods.Left6(List1.Text, InStr(List1.Text, "-") - 1)))
        End If
    End Sub


    Private Sub chkAdm_Click() Handles chkAdm.Click
        ' Updates the formula caption and, outside loading or a build, recomputes the grid with
        ' the new formula.
        If Me.chkAdm.Value Then
            Me.Label2.Caption = "M=(A+D)/2"
        Else
            Me.Label2.Caption = "M=D"
        End If
        If Not lfLoading Then sMontaGrid()
    End Sub


    Private Sub chkPorFilial_Click() Handles chkPorFilial.Click
        ' Unchecking disables the selector and clears iNroFilial, so later searches and prints are
        ' not limited to a branch.
        If chkPorFilial.Value = System.Windows.Forms.CheckState.Unchecked Then
            CRFILIAL1.CR_ResetFilial()
            CRFILIAL1.CR_Habilita = False
            iNroFilial = 0
        Else
            CRFILIAL1.CR_Habilita = True
            ' Checking enables the selector without a branch; iNroFilial is set only when
            ' CRFILIAL1_Resposta fires.
            CRFILIAL1.CR_SetFilial(0)
        End If
    End Sub


    Private Sub chkPorLotacao_Click() Handles chkPorLotacao.Click
        If chkPorLotacao.Value = System.Windows.Forms.CheckState.Unchecked Then
            ' Same pattern as the branch checkbox: unchecking clears sCodLotacao, and checking
            ' waits for CRLOT1_Resposta.
            CRLOT1.CR_ResetLotacao()
            CRLOT1.CR_Habilita = False
            sCodLotacao = ""
        Else
            CRLOT1.CR_Habilita = True
            CRLOT1.CR_SetLotacao("")
        End If
    End Sub

    Private Sub cmdBusca_Click() Handles cmdBusca.Click
        ' Errors are ignored here; a True result from the validator is treated as an invalid
        ' competence and stops the search after error 130.
        On Error Resume Next
        If CR77Lib.oLib.CR_fValidaCompetencia(txeCompet.FormattedText) Then CR77Lib.oErr.CR_ExibeErros(130, "", 16, "Critica", 1) : Exit Sub
        CR77Lib.oAudit.CR_Registra("Quadro Lotação/Rotatividade/Busca:" & txeCompet.FormattedText)
        sMontaGrid()
    End Sub

    Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Filial", Tipo)
        MousePointer = 0
    End Sub

    Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
        ' A False response means no branch is selected, which is stored as 0 (no filter).
        If pModo = True Then
            iNroFilial = CRFILIAL1.CR_NroFilial
        Else
            iNroFilial = 0
        End If
    End Sub

    Private Sub CRLOT1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRLOT1.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
        MousePointer = 0
    End Sub

    Private Sub CRLOT1_Resposta(ByVal pModo As Boolean) Handles CRLOT1.Resposta
        ' A False response clears the unit filter.
        If pModo = True Then
            sCodLotacao = CRLOT1.CR_CodLotacao
        Else
            sCodLotacao = ""
        End If
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L3_Err
        Dim sFormula As String = ""
        Select Case Button.Key
            Case "SAI"
                Unload6(Me)
                Exit Sub
            Case "IMPRIME"
                ' Printing needs the query privilege for this screen; without it the click is
                ' ignored silently.
                If Not CR_f76ChecaUsrPriv(D_Priv.Rotatividade, CRSegMgr80.crEnumPrivilegios.crPrivilegioConsulta, 0) Then Exit Sub
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                ' String values are wrapped in quotes with embedded single quotes doubled, so
                ' names cannot break the report formula.
                sFormula = "{CES_QL_EXISTENTE.CodEmpresa} ='" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                ' The report is filtered to the single competence typed in, not to the month range
                ' shown in the grid.
                sFormula = sFormula & " AND {CES_QL_EXISTENTE.Competencia}=" & CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)

                Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)
                Report1.SetFormula("Compet= '" & CStr(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)) & "'", 1)

                ' Formula slots 2 to 4 label the scope; the company label appears only when
                ' neither a branch nor a unit filter is set.
                If iNroFilial = 0 And Trim(sCodLotacao) = "" Then
                    Report1.SetFormula("AbrangEmpresa= 'Rotatividade Empresa'", 2)
                Else
                    Report1.SetFormula("AbrangEmpresa= ''", 2)
                End If

                If iNroFilial = 0 Then
                    Report1.SetFormula("AbrangFilial= ''", 3)
                Else
                    Report1.SetFormula("AbrangFilial= 'Filial: " & Replace(CRFILIAL1.CR_NomeFilal, "'", "''") & "'", 3)
                    sFormula = sFormula & " AND {CES_QL_EXISTENTE.NroFilial}=" & iNroFilial
                End If

                If sCodLotacao <> "" Then
                    Report1.SetFormula("AbrangLotac= 'Lotação: " & Replace(CRLOT1.CR_Denominacao, "'", "''") & "'", 4)
                    sFormula = sFormula & " AND {CES_QL_EXISTENTE.CodEmpresaLotacao}='" & Replace(P_EmpLotac, "'", "''") & "'"
                    sFormula = sFormula & " AND {CES_QL_EXISTENTE.CodLotacao}='" & Replace(sCodLotacao, "'", "''") & "'"
                Else
                    Report1.SetFormula("AbrangLotac= ''", 4)
                End If

                Report1.SelectionFormula = sFormula

                ' Slots 5 and 6 pass the base and movement choices, so the report uses the same
                ' formula as the grid.
                If optQdro(0).Value Then
                    Report1.SetFormula("OpQuadro= 0", 5)
                Else
                    Report1.SetFormula("OpQuadro= 1", 5)
                End If
                If chkAdm.Value = 1 Then
                    Report1.SetFormula("OpAdm= 1", 6)
                Else
                    Report1.SetFormula("OpAdm= 0", 6)
                End If

                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rcrrot", False, 0)


                If Not Report1.Action(1) Then CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão")
        End Select
L2_Sai:
        MousePointer = 0
        Exit Sub

L3_Err:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação")
        Resume L2_Sai
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Icon = FMDI.Icon
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR_s77SetRPreviewDim(Report1, Me.Caption)
        ' Positions and sizes are in twips, as are the grid column widths below.
        Me.Top = 45.0#
        Me.Width = 13020


        ' define a barra de botoes
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0000002")

        ' oQL must exist before sCarregaCompetencias, which fills List1 through it.
        oQL = New o76QuadroLotacao
        With oQL
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
        End With

        ' Setting chkAdm and optQdro raises their click handlers; lfLoading keeps those handlers
        ' from building the grid now.
        lfLoading = True
        Me.chkAdm.Value = 0
        Me.optQdro(0).Value = True
        I_ModoArredonda = 0
        With CRFILIAL1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_UsrNome = HSIS.UsrNome
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_TipoRestricao = oModObj.CR_TipoRestricao
            .CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.cr2Tela
            .CR_Comprimento = 5355
            .CR_Carrega()
            .CR_ResetFilial()
            .CR_Habilita = False
        End With

        With CRLOT1
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_CodigoEstruturado = False
            .CR_IncluiMsgSelecao = True
            .CR_Formato = ""
            .CR_OrdemExibicao = 0
            .CR_SelecaoTipo = 0
            .CR_UsrNivel = 0
            .CR_Inicializa()
            .CR_ResetLotacao()
            .CR_Habilita = False
        End With

        With grRot
            .Rows = Me.grRot.Height / 230
            ' Column 0 holds the branch or unit label and columns 1 to 12 hold one competence
            ' each.
            .Cols = 13

            .Row = 0
            Dim iCol As Short
            For iCol = 0 To 12
                .set_FixedAlignment(iCol, 4)
                .set_ColWidth(iCol, 850)
                .Col = iCol
                .Text = ""
            Next
            .set_ColWidth(0, 3470)
            .Col = 0
            .Text = "Controle"
        End With
        With frDetalhe
            .Left = 4620.0#
            .Top = 2880.0#
        End With

        sCarregaCompetencias()

        lfLoading = False
        ' Counted back down in Form_Unload.
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
    End Sub

    Private Sub sCarregaCompetencias()
        With oQL
            .CodEmpresa = HSIS.CodEmpresa
            .QLE_BuscaCompetencias(List1)
        End With
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        MousePointer = 11

        MousePointer = 0
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1
    End Sub

    Private Sub optQdro_Click(ByRef Index As Short)
        ' Changing the base option rebuilds the grid unless a load or build is in progress.
        If Not lfLoading Then sMontaGrid()
    End Sub

    Private Sub sLimpaTela()
        MousePointer = 11
        With grRot
            .Rows = 1
            .Rows = Me.grRot.Height / 235
        End With

        MousePointer = 0

    End Sub

    Private Sub sMontaGrid()
        ' Stands in for GoSub: a code is pushed, control jumps to a shared block, and L88_Retorna
        ' pops the code to jump back to the matching label.
        Dim oCondBREAK As New Stack(Of Integer)
        On Error GoTo L99_ERRO

        Dim Col As Short
        Dim Row As Short
        Dim Cols As Short
        Dim nFilial As Short
        Dim iQtd_A As Double
        Dim iQtd_B As Double
        Dim nRotat As Double
        Dim iQtd_C As Double

        Dim sLota As String = ""
        Dim nCompet As Integer
        Dim aTotCol() As Double
        Dim aQtdCol() As Double

        Dim iCor As Integer

        ReDim aTotCol(13)
        ReDim aQtdCol(13)

        ' Non-numeric input counts as 0 months before the range check.
        If Not IsNumeric6(txNroMeses.Text) Then txNroMeses.Text = 0
        If CShort(txNroMeses.Text) < 0 Or CShort(txNroMeses.Text) > 12 Then
            MsgBox6("Número de meses deve estar entre 1 e 12!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        MousePointer = 11
        With grRot
            ' Setting Rows to 1 drops the old data, and resizing restores the blank rows.
            .Rows = 1
            .Rows = Me.grRot.Height / 235
            .Row = 0

            For Col = 1 To 12
                .Col = Col
                .Text = ""
            Next
        End With

        ' DoEvents6 inside the loop lets click events run, so this flag stops them from starting
        ' another build.
        lfLoading = True
        ' The keys of an earlier search are dropped with its rows.
        ReDim vChave(0)
        cmdGrafico.Enabled = False

        CRTBAR1.CR_SetBarra("0000002")

        With oQL
            .CodEmpresa = HSIS.CodEmpresa
            ' The search starts at the typed competence and covers the month count from
            ' txNroMeses.
            .Competencia = CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)

            ' The checkboxes decide the filters here, while the print option reads the fields
            ' directly; unchecking also clears the fields, so both agree.
            If chkPorFilial.Value = 1 Then
                .NroFilial = iNroFilial
            Else
                .NroFilial = 0
            End If

            If chkPorLotacao.Value = 1 Then
                .CodEmpresaLotacao = P_EmpLotac
                .CodLotacao = sCodLotacao
            Else
                .CodEmpresaLotacao = ""
                .CodLotacao = ""
            End If

            .QLE_BuscaRotatividade(CShort(Me.txNroMeses.Text))
            ' A nonzero Retorno means no rows, so the grid stays empty and the graph and print
            ' states are not enabled.
            If .Retorno Then GoTo L99_BuscaRot

            Row = 0
            Cols = 0
            nFilial = 0
            sLota = ""
            nCompet = 0
        End With

        ' Records must arrive grouped by branch, then unit, then competence, because each change
        ' of value starts a new title row, row or column.
        Do While oQL.Retorno = 0

            ' A branch change first moves to a new row (code 1), writes the branch title, paints
            ' that row green (code 2), then resets sLota so a unit row always follows.
            If oQL.NroFilial <> nFilial Then
                oCondBREAK.Push(1) ' FILIAL
                GoTo L88_Segue

L1_FILIAL:
                grRot.Row = Row
                grRot.Col = 0
                grRot.set_ColAlignment(0, 2)
                grRot.Text = oQL.NroFilial & "-" & oModObj.CR_fGetNomeFilial(oQL.NroFilial)
                iCor = 65280    'Cor Verde
                oCondBREAK.Push(2)
                GoTo L88_Pinta

                'Nova Filial - inicializa controles
L2_FILIAL:
                nFilial = oQL.NroFilial
                sLota = ""
            End If

            ' Se lota diferente - quebra linha com título para a quebra
            If oQL.CodLotacao <> sLota Then

                oCondBREAK.Push(3) ' LOTACAO
                GoTo L88_Segue

L5_LOTACAO:
                grRot.Row = Row
                grRot.Col = 0
                grRot.set_ColAlignment(0, 2)
                grRot.Text = String6(5, " ") & oQL.CodLotacao & "-" & oModObj.CR_fGetNomeLotacao(P_EmpLotac, oQL.CodLotacao)

                sLota = oQL.CodLotacao
                nCompet = 0
                Cols = 0
            End If

            ' Repeated records for the same competence overwrite the same cell.
            If oQL.Competencia <> nCompet Then
                Cols = Cols + 1
                nCompet = oQL.Competencia
            End If

            grRot.Row = 0
            grRot.Col = Cols
            ' A six-digit YYYYMM number is shown as YYYY/MM in the header; it is rewritten for
            ' every record.
            grRot.Text = Format6(oQL.Competencia, "###0/0#")

            grRot.Row = Row
            With oQL
                iQtd_A = .Quantidade - .Admissoes + .Desligamentos
                iQtd_B = .Quantidade
                If optQdro(0).Value Then
                    iQtd_C = (iQtd_A + iQtd_B) / 2
                Else
                    iQtd_C = .Quantidade
                End If
            End With

            If iQtd_C = 0 Then iQtd_C = 1

            If Me.chkAdm.Value = 1 Then
                nRotat = (oQL.Admissoes + oQL.Desligamentos) / 2
                nRotat = nRotat * 100 / iQtd_C
            Else
                nRotat = oQL.Desligamentos * 100 / iQtd_C
            End If
            nRotat = D_Arredonda.D_fArredonda(nRotat, I_ModoArredonda, I_IntervArredondam)

            If chkDecimais.Value = 0 Then
                grRot.Text = Format6(nRotat, "##0.00")
            Else
                grRot.Text = Format6(nRotat, "##0.0000")
            End If

            ' Grows vChave up to this row; skipped rows (branch titles) keep Nothing.
            ReDim Preserve vChave(Row)
            vChave(Row) = oQL.NroFilial & "@" & oQL.CodLotacao

            ' Totals keep the raw movement times 100 and the base separately, giving a weighted
            ' rate: 600 over 98 and 400 over 50 total 1000/148, about 6.76.
            If Me.chkAdm.Value = 1 Then
                nRotat = (oQL.Admissoes + oQL.Desligamentos) / 2 * 100
            Else
                nRotat = oQL.Desligamentos * 100
            End If

            aTotCol(Cols) += nRotat
            aQtdCol(Cols) += iQtd_C

            oQL.QL_LeProximo(crEnumQLModoSet.cr2Rotatividade, 0)
            DoEvents6()
        Loop

        With grRot
            ' Leaves one blank row before the totals.
            Row += 2

            If Row > .Rows - 1 Then .Rows = Row + 1
            .Row = Row
            .Col = 0
            .Text = "TOTAIS"

            For Col = 1 To 12
                .Col = Col
                .set_ColAlignment(Col, 7)
                ' Months with no data avoid division by zero and show 0.
                If aQtdCol(Col) = 0 Then aQtdCol(Col) = 1
                If Me.chkAdm.Value = 1 Then
                    nRotat = aTotCol(Col) / aQtdCol(Col)
                Else
                    nRotat = aTotCol(Col) / aQtdCol(Col)
                End If
                nRotat = D_Arredonda.D_fArredonda(nRotat, I_ModoArredonda, I_IntervArredondam)
                .Text = Format6(nRotat + 0.0005, "##0.00")
                DoEvents6()
            Next

            iCor = 65535
        End With
        ' Code 4 paints the totals row and then goes to the final state, which enables the graph
        ' button and sets the other toolbar state.
        oCondBREAK.Push(4)
        GoTo L88_Pinta

L99_FIMLOTACAO:
        cmdGrafico.Enabled = True
        CRTBAR1.CR_SetBarra("0000001")

L99_BuscaRot:
        lfLoading = False
        MousePointer = 0
        Exit Sub

L99_ERRO:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela")
        Resume L99_BuscaRot

L88_Segue:
        Row += 1
        ' Grows the grid when the data needs more rows than the visible area holds.
        If Row > (grRot.Rows - 1) Then grRot.Rows = Row + 1
        GoTo L88_Retorna

L88_Pinta:
        Dim prRow As Short
        ' Paints every column of the current row, since setting Col moves the cell whose color is
        ' set.
        For prRow = 0 To grRot.Cols - 1
            grRot.Col = prRow
            grRot.CellBackColor = VBLibrary.VB6Support.FromOleColor6(iCor)
        Next

L88_Retorna:
        If oCondBREAK.Count = 0 Then
            ' An empty stack raises error 3, which the error handler shows.
            Err.Raise(3)
        End If

        Select Case oCondBREAK.Pop()
            Case 1 : GoTo L1_FILIAL
            Case 2 : GoTo L2_FILIAL
            Case 3 : GoTo L5_LOTACAO
            Case 4 : GoTo L99_FIMLOTACAO
        End Select

    End Sub

    Private Sub txeCompet_Change() Handles txeCompet.Change
        ' An empty competence disables both buttons; the toolbar state is the same in both
        ' branches.
        If CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet) = "" Then
            cmdBusca.Enabled = False
            cmdGrafico.Enabled = False
            CRTBAR1.CR_SetBarra("0000002")
        Else
            cmdBusca.Enabled = True
            cmdGrafico.Enabled = True
            CRTBAR1.CR_SetBarra("0000002")
        End If
    End Sub

    Private Sub txeCompet_GotFocus() Handles txeCompet.GotFocus
        ' Entering the competence field clears any earlier result from the grid.
        sLimpaTela()
    End Sub

    Private Sub txeCompet_KeyPress(ByRef KeyAscii As Short) Handles txeCompet.KeyPress
        If KeyAscii = 13 Then
            ' Zeroing the key stops the Enter key from reaching the text box before the search
            ' starts.
            KeyAscii = 0
            cmdBusca_Click()
        End If
    End Sub

    Private Sub cmdGrafico_Click()
        ' The chart button stays hidden (designer Visible = False); there is no turnover chart.
    End Sub

End Class
