' Windows form that collects filters for a vacancy-table report and runs it through Report1.
' Form_Load fills the branch, lotação, cargo and person-type lists from the database, and every
' loader reuses the shared dsetaux, Sql and EmpSel fields. The check boxes keep report options
' mutually consistent. The IMPRIME toolbar button validates the competence and calls sImprime,
' which parses the selected list entries into a selection formula, adds the user's restriction
' fragment, sets the numbered formulas and runs the report. chkColabsSemVaga switches both the
' tables used in the formula and the report file.
Partial Friend Class f77QuadroVagaImp
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Single recordset shared by every loader. Each loader closes it and sets it to Nothing at its
    ''' TrataErro label, which runs on both normal and error exit.
    ''' </summary>
    Dim dsetaux As ADODB.Recordset
    Dim CodPessoa As Integer
    Dim P_CodAgrupMatr As String = ""
    Dim P_TipoPessoa As String = ""
    Dim P_PesFisJur As Short
    Dim P_PesFisCadastro As Short
    Dim sLotac As String = ""
    Dim EmpSel As String = ""
    ''' <summary>
    ''' Created here and replaced by a new instance in Form_Load, so each print uses the instance
    ''' made when the form loaded.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
    ''' <summary>
    ''' Tells sImprime whether an " AND (" group has already been opened for the current list, so
    ''' later items join with " OR " and the group gets closed. It is reset to False after each
    ''' group.
    ''' </summary>
    Dim bRestr As Boolean
    ''' <summary>
    ''' The selection arrays are filled from index 1 upward. Index 0 is the slot left by the initial
    ''' ReDim to 0 and is never read by the formula builders.
    ''' </summary>
    Dim vTpPess() As Object
    Dim vEmpresa() As String
    Dim vFilial() As String
    Dim vCargo() As String
    Dim vLotacao() As String
    Dim vGPS() As String
    Dim lsDtCompet As String = ""
    Dim llCompetencia As Integer
    Dim lsDtCompetDef As String = ""
    Dim llCompetenciaDef As Integer
    ''' <summary>
    ''' Set to 1 by lstEmpresa_Click. No other code in this form reads or writes it.
    ''' </summary>
    Dim iSelEmpresa As Short
    ''' <summary>
    ''' Query text shared by all list loaders and rebuilt from scratch on each call.
    ''' </summary>
    Dim Sql As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        ' SSTab1_Click has no Handles clause, so it is attached here by hand.
        AddHandler SSTab1.Click, AddressOf SSTab1_Click
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        fraIntervaloDatas = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)(New VBLibrary.VB6Frame() {fraIntervaloDatas_000})
        lblDataIni = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {lblDataIni_000})
        ChkHabilitado = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)(New VBLibrary.VB6CheckBox() {ChkHabilitado_002, ChkHabilitado_000, ChkHabilitado_001})
        Label4 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label4_003, Label4_002, Label4_001, Label4_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The detailed option is offered only when Analítico is checked and the
    ''' collaborators-without-vacancy mode is off. Otherwise it is forced to 0, so the AnaliticoDet
    ''' formula receives 0.
    ''' </summary>
    Private Sub chkAnaliticoMA_Click() Handles chkAnaliticoMA.Click
        '-----------------------------------------------------------
        ' Habilita opção de campos do relatório.
        '----------------------------------------------------------- 
        If chkAnaliticoMA.Value = 1 Then
            ' Colaboradores-sem-vaga mode excludes the detailed layout even when Analítico is
            ' checked.
            If chkColabsSemVaga.Value = 0 Then
                chkAnaliticoDet.Enabled = True
            Else
                ' The value is cleared before the box is disabled, so a disabled box can never
                ' send 1 to the report.
                chkAnaliticoDet.Value = 0
                chkAnaliticoDet.Enabled = False
            End If
        Else
            chkAnaliticoDet.Value = 0
            chkAnaliticoDet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This mode reports collaborators instead of vacancies, so the vacancy-only filters are
    ''' cleared and locked.
    ''' </summary>
    Private Sub chkColabsSemVaga_Click() Handles chkColabsSemVaga.Click
        '-----------------------------------------------------------
        ' Habilita opção ocupante atual.
        '-----------------------------------------------------------
        If chkColabsSemVaga.Value = 1 Then
            chkTipoOcupante.Value = 0
            chkVagasAbertas.Value = 0
            chkVagasAtivas.Value = 0
            chkAnaliticoDet.Value = 0
            ' Clearing the mask first lets the text become truly empty. CRTBAR1_Clicado and
            ' sImprime then see a blank competence and skip the competence check and filter.
            mskCompet.Mask = ""
            mskCompet.Text = ""

            chkTipoOcupante.Enabled = False
            chkVagasAbertas.Enabled = False
            chkVagasAtivas.Enabled = False
            chkAnaliticoDet.Enabled = False
            mskCompet.Enabled = False
        Else
            ' Turning the mode off restores the mask and re-enables the controls (Detalhado only
            ' with Analítico), but leaves the boxes unchecked.
            mskCompet.Mask = "####\/##"
            chkTipoOcupante.Enabled = True
            chkVagasAbertas.Enabled = True
            chkVagasAtivas.Enabled = True
            ' With Analítico unchecked, Detalhado stays disabled, matching the rule in
            ' chkAnaliticoMA_Click.
            chkAnaliticoDet.Enabled = (chkAnaliticoMA.Value = 1)
            mskCompet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Grouping by branch excludes the lotação and person-type groupings. Those two can still be
    ''' combined with each other.
    ''' </summary>
    Private Sub chkQbrFilial_Click() Handles chkQbrFilial.Click
        '----------------------------------------------------------------
        ' Quebra por filial.
        '----------------------------------------------------------------
        If chkQbrFilial.Value = 1 Then
            chkQbrLot.Value = 0
            chkQbrTp.Value = 0
        End If
    End Sub


    ''' <summary>
    ''' The new-page-per-lotação option exists only while the lotação grouping is on. Either way it
    ''' ends up unchecked, so the user must choose it again.
    ''' </summary>
    Private Sub chkQbrLot_Click() Handles chkQbrLot.Click
        '----------------------------------------------------------------
        ' Quebra por Lotação
        '----------------------------------------------------------------
        If chkQbrLot.Value = 1 Then
            chkPagNovaL.Value = 0
            chkPagNovaL.Enabled = True
        Else
            chkPagNovaL.Enabled = False
            chkPagNovaL.Value = 0
        End If

        ' Lotação grouping and branch grouping cannot both be active.
        If chkQbrLot.Value = 1 Then
            chkQbrFilial.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the lotação grouping, applied to the person-type grouping and its new-page
    ''' option.
    ''' </summary>
    Private Sub chkQbrTp_Click() Handles chkQbrTp.Click
        '----------------------------------------------------------------
        ' Quebra por Tipo de Pessoa
        '----------------------------------------------------------------
        If chkQbrTp.Value = 1 Then
            chkPagNovaT.Value = 0
            chkPagNovaT.Enabled = True
        Else
            chkPagNovaT.Enabled = False
            chkPagNovaT.Value = 0
        End If

        If chkQbrTp.Value = 1 Then
            chkQbrFilial.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Choosing any vacancy filter leaves the collaborators-without-vacancy mode. The same rule
    ''' applies in the next two handlers.
    ''' </summary>
    Private Sub chkTipoOcupante_Click() Handles chkTipoOcupante.Click
        If chkTipoOcupante.Value = 1 Then
            chkColabsSemVaga.Value = 0
        End If
    End Sub

    Private Sub chkVagasAbertas_Click() Handles chkVagasAbertas.Click
        If chkVagasAbertas.Value = 1 Then
            chkColabsSemVaga.Value = 0
        End If
    End Sub

    Private Sub chkVagasAtivas_Click() Handles chkVagasAtivas.Click
        If chkVagasAtivas.Value = 1 Then
            chkColabsSemVaga.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Acts on the list of the active tab: 1 branches, 2 lotações, 3 cargos, 5 person types. Tabs 0
    ''' and 4 are hidden in Form_Load and have no list here.
    ''' </summary>
    Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click
        '----------------------------------------------------------------
        ' Desmarca todos da tabela principal do relatório, depende da pasta selecionada.
        '----------------------------------------------------------------
        Dim i As Short

        Dim nTab As Short = SSTab1.Tab
        Select Case nTab
            Case 1
                ' The list is hidden while its items change and shown again afterwards, so it is
                ' redrawn once instead of once per item.
                lstFilial.Visible = False
                For i = 0 To lstFilial.ListCount() - 1
                    lstFilial.Selected(i) = False
                Next
                lstFilial.Visible = True
            Case 2
                lstLotac.Visible = False
                For i = 0 To lstLotac.ListCount() - 1
                    lstLotac.Selected(i) = False
                Next
                lstLotac.Visible = True
            Case 3
                lstCargo.Visible = False
                For i = 0 To lstCargo.ListCount() - 1
                    lstCargo.Selected(i) = False
                Next
                lstCargo.Visible = True
            Case 0, 4
            Case 5
                lstTpPess.Visible = False
                For i = 0 To lstTpPess.ListCount() - 1
                    lstTpPess.Selected(i) = False
                Next
                lstTpPess.Visible = True

        End Select
    End Sub

    ''' <summary>
    ''' Builds the selection formula string step by step. Each block appends " AND ..." only when it
    ''' has something to add, so empty selections impose no condition except the base company
    ''' clause.
    ''' </summary>
    Private Sub sImprime()
        '----------------------------------------------------------------
        ' Gera relatório escolhido, utilizando informações já validadas
        '----------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim i As Short
        Dim sSelEmp As String = ""
        Dim sSelFilial As String = ""
        Dim sVlrItem As String = ""
        Dim iPos, iETpPess As Short
        Dim Indice As Short = 0


        ' Each fSel routine first shrinks its array to the single slot 0 and fills it from 1. The
        ' loops below then overwrite those slots with differently parsed values.
        Call fSelFilial()
        Call fSelCargo()
        Call fSelLotacao()
        Call fSelTpPess()

        'Processa seleções para montagem das Fórmulas String e o Arquivo de Dados
        '----------------------------------------------------------------
        ' Endereça Array de Filiais
        '----------------------------------------------------------------
        ' Tratar quando for selecionada todas as filiais
        ' Se o usuário não tiver seleção limitada, na hora do .Action será 
        ' enviado todas as filiais e tipo e pessoa. Caso ele tenha, irá ser verificado
        ' a partir das filiais com controle de segurança
        Dim iELot, iEcargo As Short
        ' Takes the 4 characters after the first "- " as the branch number. For "01 - 0003 -
        ' Matriz", InStr gives 4, iPos is 6, and Mid returns "0003".
        For i = 0 To lstFilial.ListCount() - 1
            If lstFilial.Selected(i) Then
                sVlrItem = lstFilial.List(i)
                iPos = InStr(sVlrItem, "- ") + 2
                sVlrItem = Mid(sVlrItem, iPos, 4)
                Indice = Indice + 1
                ReDim Preserve vFilial(Indice)
                vFilial(Indice) = sVlrItem
            End If
        Next i

        '----------------------------------------------------------------
        ' Endereça Array de Lotacao
        '----------------------------------------------------------------
        iELot = 0
        ' Keeps the text before the first hyphen. This is the lotação code only when P_EmpLotac is
        ' "000", because only then does the list entry start with the code. It is the only case
        ' where vLotacao is used below.
        For i = 0 To lstLotac.ListCount() - 1
            If lstLotac.Selected(i) Then
                sVlrItem = lstLotac.List(i)
                iPos = InStr(sVlrItem, "-")
                sVlrItem = Microsoft.VisualBasic.Left(sVlrItem, iPos - 1)

                iELot = iELot + 1
                ReDim Preserve vLotacao(iELot)
                vLotacao(iELot) = sVlrItem
            End If
        Next i


        '----------------------------------------------------------------
        ' Endereça Array de Cargo
        '----------------------------------------------------------------
        iEcargo = 0
        ' Same parsing as for lotação. The code is the first segment only when P_EmpCargo is
        ' "000".
        For i = 0 To lstCargo.ListCount() - 1
            If lstCargo.Selected(i) Then
                sVlrItem = lstCargo.List(i)
                iPos = InStr(sVlrItem, "-")
                sVlrItem = Microsoft.VisualBasic.Left(sVlrItem, iPos - 1)
                iEcargo = iEcargo + 1
                ReDim Preserve vCargo(iEcargo)
                vCargo(iEcargo) = sVlrItem
            End If
        Next i

        '----------------------------------------------------------------
        ' Endereça Array de Tipo de Pessoa
        '----------------------------------------------------------------
        iETpPess = 0
        ' Entries from sListaTpPess look like "code - denominação", so the text before the first
        ' hyphen is the person-type code.
        For i = 0 To lstTpPess.ListCount() - 1
            If lstTpPess.Selected(i) Then
                sVlrItem = lstTpPess.List(i)
                iPos = InStr(sVlrItem, "-")
                'valor a ser impresso
                sVlrItem = Microsoft.VisualBasic.Left(sVlrItem, iPos - 1)
                iETpPess = iETpPess + 1
                ReDim Preserve vTpPess(iETpPess)
                vTpPess(iETpPess) = sVlrItem
            End If
        Next i
        MousePointer = 11


        '----------------------------------------------------------------
        ' Prepara layout do relatório e critica a seleção antes de chamar relatório
        '----------------------------------------------------------------
        Call CR_s77SetRPreviewDim(Me.Report1, "Relação de Quadro de Vagas")
        ' Logs on to the report server with the connection settings before formulas are set and
        ' Action runs.
        Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

        '----------------------------------------------------------------
        ' Formula de seleção
        '----------------------------------------------------------------
        If chkColabsSemVaga.Value = 0 Then
            sSelFilial = "{CES_QL_VAGA.CodEmpresa} = '" & HSIS.CodEmpresa & "' "
        Else
            sSelFilial = "{EMPRESA.empCodEmpresa} = '" & HSIS.CodEmpresa & "' "
        End If

        ' Free vacancies only: the Ocupada flag must be 0.
        If chkVagasAbertas.Value = 1 Then
            sSelFilial = sSelFilial & " AND {CES_QL_VAGA.Ocupada} = 0 "
        End If

        ' Active vacancies only: the Desabilitada flag must be 0.
        If chkVagasAtivas.Value = 1 Then
            sSelFilial = sSelFilial & " AND {CES_QL_VAGA.Desabilitada} = 0 "
        End If

        bRestr = False
        For i = 0 To lstFilial.ListCount() - 1
            ' A branch is included when it is selected, or when nothing is selected and the
            ' restriction type is 2 or more. In that case every listed branch goes in, and
            ' sListaFilial has already limited the list to the user's profile branches.
            If lstFilial.Selected(i) Or (oModObj.CR_TipoRestricao() >= 2 And lstFilial.SelCount = 0) Then
                If Not bRestr Then
                    bRestr = True
                    sSelFilial = sSelFilial & " AND ("
                Else
                    sSelFilial = sSelFilial & " OR "
                End If
                If chkColabsSemVaga.Value = 0 Then
                    ' The company is the text before the first hyphen, trimmed. For "01 - 0003 -
                    ' Matriz" this gives '01'.
                    sSelFilial = sSelFilial & "({CES_QL_VAGA.CodEmpresa} = '" & Trim(Mid(Me.lstFilial.List(i), 1, InStr(Me.lstFilial.List(i), "-") - 1)) & "'"
                    ' The branch number lies between the first and second hyphens. For "01 - 0003
                    ' - Matriz" the hyphens are at 4 and 11, so Mid(s, 5, 6) is " 0003 " and Val
                    ' gives 3.
                    sSelFilial = sSelFilial & " AND {CES_QL_VAGA.NroFilial} = " & Val(Mid(Me.lstFilial.List(i), InStr(Me.lstFilial.List(i), "-") + 1, InStr(InStr(Me.lstFilial.List(i), "-") + 1, Me.lstFilial.List(i), "-") - (InStr(Me.lstFilial.List(i), "-") + 1))) & ")"
                Else
                    ' Collaborators mode compares only the branch number; the company is already
                    ' fixed by the base clause.
                    sSelFilial = sSelFilial & " {MATRICULA_EXTERNA.mteNroFilial} = " & Val(Mid(Me.lstFilial.List(i), InStr(Me.lstFilial.List(i), "-") + 1, InStr(InStr(Me.lstFilial.List(i), "-") + 1, Me.lstFilial.List(i), "-") - (InStr(Me.lstFilial.List(i), "-") + 1)))
                End If
            End If
        Next i
        ' Closes the group opened by the first included branch and resets bRestr for the next
        ' block.
        If bRestr Then
            sSelFilial = sSelFilial & ")"
            bRestr = False
        End If

        '----------------------------------------------------------------
        ' Aqui para Lotação
        '----------------------------------------------------------------
        If P_EmpLotac = "000" Then
            For i = 1 To iELot
                If i = 1 Then
                    If chkColabsSemVaga.Value = 0 Then
                        sSelFilial = sSelFilial & " AND {CES_QL_VAGA.CodLotacao} in [" & "'" & Trim(vLotacao(i)) & "'"
                    Else
                        sSelFilial = sSelFilial & " AND {PESSOA_FUNC.pfuCodLotacao} in [" & "'" & Trim(vLotacao(i)) & "'"
                    End If
                Else
                    sSelFilial = sSelFilial & ", " & "'" & Trim(vLotacao(i)) & "'"
                End If
            Next
            ' The bracket is closed only when the list was opened. With nothing selected there is
            ' no lotação condition.
            If iELot > 0 Then
                sSelFilial = sSelFilial & "]"
            End If
        Else
            bRestr = False
            ' Entries here look like "EMP - CODE(17 chars) - desc". Each selected entry adds a
            ' company-and-lotação pair, or in collaborators mode just the lotação code, ORed
            ' inside one group.
            For i = 0 To lstLotac.ListCount() - 1
                If lstLotac.Selected(i) Then
                    If Not bRestr Then
                        bRestr = True
                        sSelFilial = sSelFilial & " AND ("
                    Else
                        sSelFilial = sSelFilial & " OR "
                    End If
                    If chkColabsSemVaga.Value = 0 Then
                        sSelFilial = sSelFilial & "({CES_QL_VAGA.CodEmpLotacao} = '" & Trim(Mid(Me.lstLotac.List(i), 1, InStr(Me.lstLotac.List(i), "-") - 1)) & "'"
                        ' The lotação code is the trimmed text between the first and second
                        ' hyphens. The padding added by sListaLotacao is removed by Trim.
                        sSelFilial = sSelFilial & " AND {CES_QL_VAGA.CodLotacao} = '" & Trim(Mid(Me.lstLotac.List(i), InStr(Me.lstLotac.List(i), "-") + 1, InStr(InStr(Me.lstLotac.List(i), "-") + 1, Me.lstLotac.List(i), "-") - (InStr(Me.lstLotac.List(i), "-") + 1))) & "')"
                    Else
                        sSelFilial = sSelFilial & " {PESSOA_FUNC.pfuCodLotacao} = '" & Trim(Mid(Me.lstLotac.List(i), InStr(Me.lstLotac.List(i), "-") + 1, InStr(InStr(Me.lstLotac.List(i), "-") + 1, Me.lstLotac.List(i), "-") - (InStr(Me.lstLotac.List(i), "-") + 1))) & "'"

                    End If
                End If
            Next i
            If bRestr Then
                sSelFilial = sSelFilial & ")"
                bRestr = False
            End If
        End If

        ' Cargo follows the same two layouts as lotação, keyed on P_EmpCargo and the 8-character
        ' padded code.
        If P_EmpCargo = "000" Then
            For i = 1 To iEcargo
                If i = 1 Then
                    If chkColabsSemVaga.Value = 0 Then
                        sSelFilial = sSelFilial & " AND {CES_QL_VAGA.CodCargo} in " & "['" & Trim(vCargo(i)) & "'"
                    Else
                        sSelFilial = sSelFilial & " AND {PESSOA_FIS_FUNC.pffCodCargo} in [" & "'" & Trim(vCargo(i)) & "'"
                    End If
                Else
                    sSelFilial = sSelFilial & ", " & "'" & Trim(vCargo(i)) & "'"
                End If
            Next
            If iEcargo > 0 Then
                sSelFilial = sSelFilial & "]"
            End If
        Else
            bRestr = False
            For i = 0 To lstCargo.ListCount() - 1
                If lstCargo.Selected(i) Then
                    If Not bRestr Then
                        bRestr = True
                        sSelFilial = sSelFilial & " AND ("
                    Else
                        sSelFilial = sSelFilial & " OR "
                    End If
                    If chkColabsSemVaga.Value = 0 Then
                        sSelFilial = sSelFilial & "({CES_QL_VAGA.CodEmpCargo} = '" & Trim(Mid(Me.lstCargo.List(i), 1, InStr(Me.lstCargo.List(i), "-") - 1)) & "'"
                        sSelFilial = sSelFilial & " AND {CES_QL_VAGA.CodCargo} = '" & Trim(Mid(Me.lstCargo.List(i), InStr(Me.lstCargo.List(i), "-") + 1, InStr(InStr(Me.lstCargo.List(i), "-") + 1, Me.lstCargo.List(i), "-") - (InStr(Me.lstCargo.List(i), "-") + 1))) & "')"
                    Else
                        sSelFilial = sSelFilial & " {PESSOA_FIS_FUNC.pffCodCargo} = '" & Trim(Mid(Me.lstCargo.List(i), InStr(Me.lstCargo.List(i), "-") + 1, InStr(InStr(Me.lstCargo.List(i), "-") + 1, Me.lstCargo.List(i), "-") - (InStr(Me.lstCargo.List(i), "-") + 1))) & "'"
                    End If
                End If
            Next i
            If bRestr Then
                sSelFilial = sSelFilial & ")"
                bRestr = False
            End If
        End If

        ' Tipo de Pessoa
        For i = 1 To iETpPess
            If i = 1 Then
                If chkColabsSemVaga.Value = 0 Then
                    sSelFilial = sSelFilial & " AND {CES_QL_VAGA.TipoPessoa} in " & "[" & "'" & Trim(vTpPess(i)) & "'"
                Else
                    sSelFilial = sSelFilial & " AND {PESSOA_PESS.pesTipoPessoa} in " & "[" & "'" & Trim(vTpPess(i)) & "'"
                End If

            Else
                sSelFilial = sSelFilial & ", " & "'" & Trim(vTpPess(i)) & "'"
            End If
        Next
        If iETpPess > 0 Then
            sSelFilial = sSelFilial & "]"
        End If

        ' Competence applies only in vacancy mode and only when filled. A vacancy counts if it was
        ' created at or before the competence and either was never disabled (0) or was disabled in
        ' a later competence. The value is appended unquoted.
        If chkColabsSemVaga.Value = 0 Then
            If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) <> "" Then
                sSelFilial = sSelFilial & (" AND {CES_QL_VAGA.CompetenciaCriacao} <= " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet))
                sSelFilial = sSelFilial & (" AND ({CES_QL_VAGA.CompetDesabilitacao} = 0 OR {CES_QL_VAGA.CompetDesabilitacao} > " & CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet) & ")")
            End If
        End If
        bRestr = False
        If chkColabsSemVaga.Value = 0 Then
            ' The restriction fragment for the user is built on the vacancy fields. Anything from
            ' the person-type clause onward is cut off, leaving only what comes before it.
            sSelEmp = CR_GetSqlRelRestricao(HSIS.CodEmpresa, "{CES_QL_VAGA.NroFilial}", "{CES_QL_VAGA.CodLotacao}", oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa))
            If InStr(sSelEmp, "AND {PESSOA_PESS.PESTIPOPESSOA}") > 0 Then
                sSelEmp = Microsoft.VisualBasic.Left(sSelEmp, InStr(sSelEmp, "AND {PESSOA_PESS.PESTIPOPESSOA}") - 1)
            End If
            If Trim(sSelEmp) <> "" Then
                ' The fragment is appended right after the company comparison, so it must start
                ' with its own connector. The outer parenthesis opened here is closed at the
                ' bRestr check below.
                sSelFilial = sSelFilial & " AND (({CES_QL_VAGA.CodEmpresa} = '" & HSIS.CodEmpresa & "'" & sSelEmp & ")"
                bRestr = True
            End If
        Else
            ' In collaborators mode the fragment is built on the registration branch and person
            ' lotação fields, and is kept whole.
            sSelEmp = CR_GetSqlRelRestricao(HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", oSegMgr.CR_TipoRestricao(HSIS.CodEmpresa))
            If Trim(sSelEmp) <> "" Then
                sSelFilial = sSelFilial & " AND (({MATRICULA_EXTERNA.mteCodEmpresa} = '" & HSIS.CodEmpresa & "'" & sSelEmp & ")"
                bRestr = True
            End If
        End If
        If bRestr Then
            sSelFilial = sSelFilial & ") "
        End If


        '----------------------------------------------------------------
        ' Determina as formulas do relatório
        '----------------------------------------------------------------
        Report1.SelectionFormula = sSelFilial
        ' Formulas 0 to 7 receive the raw 0/1 check box values, so the report decides grouping,
        ' page breaks and layout from these flags.
        Report1.SetFormula("QbrFilial= " & chkQbrFilial.Value, 0)
        Report1.SetFormula("QbrLot= " & chkQbrLot.Value, 1)
        Report1.SetFormula("PagNovaL= " & chkPagNovaL.Value, 2)
        Report1.SetFormula("QbrTipoPes= " & chkQbrTp.Value, 3)
        Report1.SetFormula("PagNovaT= " & chkPagNovaT.Value, 4)
        Report1.SetFormula("Analitico= " & chkAnaliticoMA.Value, 5)
        Report1.SetFormula("AnaliticoDet= " & chkAnaliticoDet.Value, 6)
        Report1.SetFormula("TipoOcup= " & chkTipoOcupante.Value, 7)

        ' The subtitle (formula 8) is set only when at least one of the free or active filters is
        ' on. The text names whichever filters are active.
        If (chkVagasAbertas.Value = 1) Then
            If chkVagasAtivas.Value = 1 Then
                Report1.SetFormula("SubTitulo= '(Somente Ativas / Livres)'", 8)
            Else
                Report1.SetFormula("SubTitulo= '(Somente Livres)'", 8)
            End If
        Else
            If (chkVagasAtivas.Value = 1) Then
                Report1.SetFormula("SubTitulo= '(Somente Ativas)'", 8)
            End If
        End If

        ' Collaborators mode and vacancy mode use different report files, matching the different
        ' tables used in the formula.
        If chkColabsSemVaga.Value = 1 Then
            Report1.ReportFileName = CR_f76MontaNomeExterno("rccova", False, 0)
        Else
            Report1.ReportFileName = CR_f76MontaNomeExterno("rcquva", False, 0)
        End If

        ' On success, control falls through to TrataErro. On failure, the report's own error code
        ' and message are shown.
        If Report1.Action(1) Then
        Else
            i = oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, MsgBoxStyle.Critical, "Impressão", 0)
            GoTo TrataErro
        End If
' Common exit point that restores the mouse pointer. It is reached after success, after a report
' error, and after Resume from NoHabilitado.
TrataErro:
        MousePointer = 0
        Exit Sub

NoHabilitado:
        i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Impressão", 0)
        ' Resume clears the error state and continues at TrataErro, so the error handler ends
        ' there.
        Resume TrataErro
        Resume
    End Sub

    ''' <summary>
    ''' Mirror of cmdDesmTodos_Click that selects every item of the active tab's list.
    ''' </summary>
    Private Sub cmdSelTodos_Click() Handles cmdSelTodos.Click
        '-----------------------------------------------------------------
        ' Seleciona todos da tabela principal do relatório, depende da pasta selecionada.
        '-----------------------------------------------------------------
        Dim i As Short

        Dim nTab As Short = SSTab1.Tab
        Select Case nTab
            Case 1
                lstFilial.Visible = False
                For i = 0 To lstFilial.ListCount() - 1
                    lstFilial.Selected(i) = True
                Next
                lstFilial.Visible = True
            Case 2
                lstLotac.Visible = False
                For i = 0 To lstLotac.ListCount() - 1
                    lstLotac.Selected(i) = True
                Next
                lstLotac.Visible = True
            Case 3
                lstCargo.Visible = False
                For i = 0 To lstCargo.ListCount() - 1
                    lstCargo.Selected(i) = True
                Next
                lstCargo.Visible = True
            Case 0, 4
            Case 5
                lstTpPess.Visible = False
                For i = 0 To lstTpPess.ListCount() - 1
                    lstTpPess.Selected(i) = True
                Next
                lstTpPess.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher. SAI closes the form; IMPRIME validates and prints. Other keys do
    ''' nothing.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '----------------------------------------------------------------
        ' Não tem muito o que comentar aqui. É a rotina que roda com o click da barra de botão.
        '----------------------------------------------------------------
        On Error GoTo TrataErro
        Dim i As Short

        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "IMPRIME"
                ' A blank competence skips validation, which is always the case in collaborators
                ' mode because that mode clears the field. A True result from
                ' CR_fValidaCompetencia is treated as an invalid value, and printing stops with
                ' focus back on the field.
                If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(mskCompet)) <> "" Then
                    If oLib.CR_fValidaCompetencia(mskCompet.Text) Then
                        VBLibrary.VB6Methods.MsgBox6("Competência inválida!", MsgBoxStyle.Critical, "Crítica")
                        mskCompet.SetFocus()
                        Exit Sub
                    End If
                End If

                Call sImprime()

        End Select

        Exit Sub

TrataErro:

        i = oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical, "Operação", 0)
        Exit Sub

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        '----------------------------------------------------------------
        ' Configura o Layout do Form, Posição da Toolbar, ícone e título
        '----------------------------------------------------------------
        Call setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        Me.Top = 100
        Me.Left = 100
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        Call CRTBAR1.CR_SetBarra("0000001")
        ' The form opens on the branch tab. Tabs 0 and 4 are hidden, matching the select-all and
        ' clear-all handlers, which ignore them.
        SSTab1.Tab = 1
        SSTab1.TabVisible(0) = False
        SSTab1.TabVisible(4) = False

        ' Alimenta os combos das abas
        Call sListaFilial()
        ' A pHab of 0 makes the loaders list only enabled lotações and cargos. The variable is
        ' passed ByRef, so it is set to 0 again before the second call.
        Dim iHab As Short = 0
        Call sListaLotacao(iHab)
        iHab = 0
        Call sListaCargo(iHab)
        Call sListaTpPess()

        ' The fresh report manager gets the preview settings with the form caption. sImprime
        ' applies them again with its own title before each print.
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Me.Report1, Me.Caption)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        'vazio, quando o form é fechado
    End Sub

    ''' <summary>
    ''' Only records the click; the flag has no other effect in this form.
    ''' </summary>
    Private Sub lstEmpresa_Click() Handles lstEmpresa.Click
        iSelEmpresa = 1
    End Sub


    ''' <summary>
    ''' Reapplies the competence mask that chkColabsSemVaga_Click removes, each time the field gets
    ''' focus.
    ''' </summary>
    Private Sub mskCompet_GotFocus() Handles mskCompet.GotFocus
        '----------------------------------------------------------------
        ' Aplica mascara no campo
        '----------------------------------------------------------------
        mskCompet.Mask = "####\/##"
    End Sub

    ''' <summary>
    ''' Loads every person type ordered by code as "code - denominação". fSelTpPess and sImprime
    ''' rely on the first hyphen to split this format.
    ''' </summary>
    Private Sub sListaTpPess()
        '---------------------------------------------------------------
        ' Carrega os Tipos de Pessoa para o combo
        '---------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim nQtdReg As Short

        lstTpPess.Clear()

        ' No company filter: person types are loaded for all companies.
        Sql = "Select * from TIPO_PESSOA Order by tppCodTipoPessoa ASC"

        dsetaux = HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            lstTpPess.AddItem((dsetaux.Fields("tppCodTipoPessoa").Value & " - ") & dsetaux.Fields("tppDenominacao").Value)
            dsetaux.MoveNext()

        Loop

' Reached both after the loop ends and from the error handler, so the shared recordset is always
' closed and released.
TrataErro:
        'UPGRADE_NOTE: Object dsetaux may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

NoHabilitado:

        ' When CR_TrataErros returns 5, execution continues at the statement after the failing
        ' one. Any other result abandons the load and goes to cleanup.
        nQtdReg = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoas")
        If nQtdReg = 5 Then
            Resume Next
        Else
            Resume TrataErro
        End If

    End Sub

    ''' <summary>
    ''' Loads lotações for one company code. pHab 0 keeps only enabled rows (lotHabilitado 0 or
    ''' Null); any other value loads disabled ones too. The value comes from ChkHabilitado on
    ''' reload.
    ''' </summary>
    Private Sub sListaLotacao(ByRef pHab As Short)
        '---------------------------------------------------------------
        ' Carrega as Lotações para o combo, filtra restrição de empresa (lotacao)
        ' deixando seleção sempre dentro da empresa.
        '---------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim nQtdReg As Short

        ' When P_EmpLotac is not "000", the current company is used, with single quotes doubled,
        ' and entries are prefixed by the company. Otherwise the literal company '000' is used and
        ' entries start with the code.
        If P_EmpLotac <> "000" Then
            EmpSel = "'" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
            LblLotacao.Caption = "Empresa - Código - Descrição"
        Else
            LblLotacao.Caption = "Código - Descrição"
            EmpSel = "'" & P_EmpLotac & "'"
        End If

        lstLotac.Clear()

        Sql = "SELECT lotCodEmpresa, lotCodlotacao, lotDenominacao FROM LOTACAO"
        Sql = Sql & " WHERE lotCodEmpresa IN (" & EmpSel & ")"
        If pHab = 0 Then
            Sql = Sql & " And (lotHabilitado = 0 or lotHabilitado is Null)"
        End If
        Sql = Sql & " ORDER BY lotCodEmpresa, lotCodLotacao ASC"

        dsetaux = HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            If P_EmpLotac <> "000" Then
                ' The code is trimmed, then padded or truncated to 17 characters: "A1" becomes
                ' "A1" plus 15 spaces. This keeps descriptions aligned, and sImprime removes the
                ' padding with Trim.
                lstLotac.AddItem(dsetaux.Fields("lotCodEmpresa").Value & " - " & Microsoft.VisualBasic.Left(Trim(dsetaux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dsetaux.Fields("lotDenominacao").Value)
            Else
                lstLotac.AddItem(Microsoft.VisualBasic.Left(Trim(dsetaux.Fields("lotCodlotacao").Value) & Space(17), 17) & " - " & dsetaux.Fields("lotDenominacao").Value)
            End If
            dsetaux.MoveNext()

        Loop

TrataErro:
        'UPGRADE_NOTE: Object dsetaux may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

NoHabilitado:

        nQtdReg = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Lotações")
        If nQtdReg = 5 Then
            ' A return of 5 from CR_TrataErros resumes after the failing statement. Any other
            ' value ends at cleanup.
            Resume Next
        Else
            Resume TrataErro
        End If

    End Sub

    ''' <summary>
    ''' Same scheme as sListaLotacao for cargos: P_EmpCargo picks the company and entry layout, and
    ''' pHab 0 limits the list to enabled cargos.
    ''' </summary>
    Private Sub sListaCargo(ByRef pHab As Short)
        '---------------------------------------------------------------
        ' Carrega os Cargos para o combo, filtra restrição de empresa (lotacao)
        ' deixando seleção sempre dentro da empresa.
        '---------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim nQtdReg As Short

        If P_EmpCargo <> "000" Then
            EmpSel = "'" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
            LblCargos.Caption = "Empresa - Código - Descrição"
        Else
            LblCargos.Caption = "Código - Descrição"
            EmpSel = "'" & P_EmpCargo & "'"
        End If
        lstCargo.Clear()

        Sql = "Select CodEmpresa, CodCargo, Denominacao From CES_CARGO"
        Sql = Sql & " Where CodEmpresa in (" & EmpSel & ") "
        If pHab = 0 Then
            Sql = Sql & " AND (Habilitado = 0 or Habilitado is Null)"
        End If
        Sql = Sql & " Order by CodEmpresa, CodCargo ASC"

        dsetaux = HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            If P_EmpCargo <> "000" Then
                ' The cargo code is trimmed, then padded or truncated to 8 characters, so "C7"
                ' becomes "C7" plus 6 spaces.
                lstCargo.AddItem((dsetaux.Fields("CodEmpresa").Value & " - ") & Microsoft.VisualBasic.Left(Trim(dsetaux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dsetaux.Fields("Denominacao").Value)
            Else
                lstCargo.AddItem(Microsoft.VisualBasic.Left(Trim(dsetaux.Fields("CodCargo").Value) & Space(8), 8) & " - " & dsetaux.Fields("Denominacao").Value)
            End If
            dsetaux.MoveNext()

        Loop

TrataErro:
        'UPGRADE_NOTE: Object dsetaux may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

NoHabilitado:

        nQtdReg = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Cargos")
        If nQtdReg = 5 Then
            Resume Next
        Else
            Resume TrataErro
        End If

    End Sub

    ''' <summary>
    ''' Loads the current company's enabled branches. For a user with level above 0 and restriction
    ''' type above 1, only branches linked to one of the user's profiles are loaded.
    ''' </summary>
    Private Sub sListaFilial()
        '---------------------------------------------------------------
        ' Carrega as Filiais para o combo, filtra restrição de empresa (filial)
        ' deixando seleção sempre dentro da empresa.
        '---------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim nQtdReg As Short

        EmpSel = "'" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        lstFilial.Clear()

        Sql = "SELECT DISTINCT F.filCodEmpresa,F.filNroFilial,F.filNomeFilial "
        ' The user name is uppercased and its quotes doubled before being compared with
        ' CodUsuario. DISTINCT stops a branch granted by several profiles from appearing twice.
        If (HSIS.UsrNivel > 0 And oModObj.CR_TipoRestricao > 1) Then
            Sql = Sql & " FROM FILIAL F,SIS_PERFIL_FILIAL PF"
            Sql = Sql & " WHERE F.filCodEmpresa = PF.CodEmpresa"
            Sql = Sql & " AND F.filNroFilial = PF.NroFilial"
            Sql = Sql & " AND F.filCodEmpresa  in (" & EmpSel & ")"
            Sql = Sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
            Sql = Sql & " AND PF.CodPerfil IN "
            Sql = Sql & " (SELECT UP.CodPerfil FROM SIS_USUARIO_PERFIL UP"
            Sql = Sql & " WHERE UP.CodUsuario='" & Replace(UCase(HSIS.UsrNome), "'", "''") & "')"
        Else
            Sql = Sql & " FROM FILIAL F"
            Sql = Sql & " WHERE F.filCodEmpresa  in (" & EmpSel & ")"
            Sql = Sql & " AND (F.filHabilitado = 0 OR F.filHabilitado Is Null) "
        End If
        Sql = Sql & " ORDER BY F.filCodEmpresa, F.filNroFilial ASC"

        dsetaux = HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            ' The branch number is left-padded to 4 digits, so 3 becomes "0003". sImprime reads
            ' exactly these 4 characters after the first "- ". A number longer than 4 digits keeps
            ' only its last 4.
            lstFilial.AddItem((dsetaux.Fields("filCodEmpresa").Value & " - ") & Microsoft.VisualBasic.Right("0000" & dsetaux.Fields("filNroFilial").Value, 4) & " - " & dsetaux.Fields("filNomeFilial").Value)
            dsetaux.MoveNext()

        Loop
TrataErro:
        'UPGRADE_NOTE: Object dsetaux may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

NoHabilitado:

        nQtdReg = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Filiais")
        If nQtdReg = 5 Then
            Resume Next
        Else
            Resume TrataErro
        End If

    End Sub

    ''' <summary>
    ''' Loads the current company's GPRS rows, enabled only when pHab is 0. Entries use "EMP-CODE -
    ''' desc", with no spaces around the first hyphen.
    ''' </summary>
    Public Sub sListaGPS(ByRef pHab As Short)
        '---------------------------------------------------------------
        ' Carrega as GPS para o combo, filtra restrição de empresa (filial)
        ' deixando seleção sempre dentro da empresa.
        '---------------------------------------------------------------
        On Error GoTo NoHabilitado
        Dim nQtdReg As Short

        EmpSel = "'" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
        lstGPS.Clear()

        Sql = "Select * from GPRS "
        If pHab = 0 Then
            Sql = Sql & " Where (grpHabilitado = 0 or grpHabilitado is Null)"
            Sql = Sql & " AND grpCodEmpresa  in (" & EmpSel & ")"
        Else
            Sql = Sql & " Where grpCodEmpresa  in (" & EmpSel & ")"
        End If
        Sql = Sql & " Order by grpCodEmpresa, grpCodGRPS ASC"

        dsetaux = HSIS.BDConexao.Execute(Sql)
        Do While Not dsetaux.EOF
            lstGPS.AddItem(dsetaux.Fields("grpCodEmpresa").Value & "-" & dsetaux.Fields("GrpCodGRPS").Value & " - " & dsetaux.Fields("grpDenominacao").Value)
            dsetaux.MoveNext()

        Loop

TrataErro:
        'UPGRADE_NOTE: Object dsetaux may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
        If Not dsetaux Is Nothing Then
            dsetaux.Close()
        End If
        dsetaux = Nothing
        Exit Sub

NoHabilitado:

        nQtdReg = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega GPS")
        If nQtdReg = 5 Then
            Resume Next
        Else
            Resume TrataErro
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds vTpPess from the list: slot 0 stays empty and each selected entry's trimmed code
    ''' fills slots 1 to n in list order. With nothing selected, only slot 0 remains.
    ''' </summary>
    Private Function fSelTpPess()
        '---------------------------------------------------------------
        ' Carrega para o array os códigos marcados na seleção.
        '---------------------------------------------------------------
        Dim i, Indice As Short

        'Endereça Array de Tipo de Pessoa
        Indice = 0

        ' ReDim Preserve to 0 discards all entries from a previous print before the array is
        ' refilled.
        ReDim Preserve vTpPess(Indice)
        If lstTpPess.SelCount > 0 Then
            For i = 0 To lstTpPess.ListCount() - 1
                If lstTpPess.Selected(i) Then
                    Indice = Indice + 1
                    ReDim Preserve vTpPess(Indice)
                    vTpPess(Indice) = Trim(Mid(lstTpPess.List(i), 1, InStr(lstTpPess.List(i), "-") - 1))
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Same procedure for lotações. The stored value is the first segment of the entry, which is
    ''' the company or the code depending on P_EmpLotac.
    ''' </summary>
    Private Function fSelLotacao()
        '---------------------------------------------------------------
        ' Carrega para o array os códigos marcados na seleção.
        '---------------------------------------------------------------
        Dim i, Indice As Short

        Indice = 0
        'Endereça Array da Lotações
        ReDim Preserve vLotacao(Indice)
        If lstLotac.SelCount > 0 Then
            For i = 0 To lstLotac.ListCount() - 1
                If lstLotac.Selected(i) Then
                    Indice = Indice + 1
                    ReDim Preserve vLotacao(Indice)
                    vLotacao(Indice) = Trim(Mid(lstLotac.List(i), 1, InStr(lstLotac.List(i), "-") - 1))
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Same procedure for cargos, with the layout chosen by P_EmpCargo.
    ''' </summary>
    Private Function fSelCargo()
        '---------------------------------------------------------------
        ' Carrega para o array os códigos marcados na seleção.
        '---------------------------------------------------------------
        Dim i, Indice As Short

        Indice = 0
        'Endereça Array de Cargos
        ReDim Preserve vCargo(Indice)
        If lstCargo.SelCount > 0 Then
            For i = 0 To lstCargo.ListCount() - 1
                If lstCargo.Selected(i) Then
                    Indice = Indice + 1
                    ReDim Preserve vCargo(Indice)
                    vCargo(Indice) = Trim(Mid(lstCargo.List(i), 1, InStr(lstCargo.List(i), "-") - 1))
                End If
            Next i
        End If
    End Function

    ''' <summary>
    ''' Fills vFilial with the company part of each entry, which is not trimmed, unlike the other
    ''' fSel routines.
    ''' </summary>
    Private Function fSelFilial()
        '---------------------------------------------------------------
        ' Carrega para o array os códigos marcados na seleção.
        '---------------------------------------------------------------
        Dim i, Indice As Short

        '---------------------------------------------------------------
        ' Tratar quando for selecionada todas as filiais
        ' Se o usuário não tiver seleção limitada, na hora do .Action será 
        ' enviado todas as filiais e tipo e pessoa. Caso ele tenha, irá ser verificado
        ' a partir das filiais com controle de segurança
        ' Endereça Array de Filiais
        '---------------------------------------------------------------
        Indice = 0

        ReDim Preserve vFilial(Indice)
        If lstFilial.SelCount > 0 Then
            For i = 0 To lstFilial.ListCount() - 1
                If lstFilial.Selected(i) Then
                    Indice = Indice + 1
                    ReDim Preserve vFilial(Indice)
                    vFilial(Indice) = Mid(lstFilial.List(i), 1, InStr(lstFilial.List(i), "-") - 1)
                End If
            Next i
        Else
            ' With no selection and restriction type 2 or more, every listed branch is taken. This
            ' matches the implicit all-branches condition built in sImprime.
            If oModObj.CR_TipoRestricao() >= 2 Then
                For i = 0 To lstFilial.ListCount() - 1
                    Indice = Indice + 1
                    ReDim Preserve vFilial(Indice)
                    vFilial(Indice) = Mid(lstFilial.List(i), 1, InStr(lstFilial.List(i), "-") - 1)
                Next i

            End If
        End If
    End Function

    ''' <summary>
    ''' Stores the company code before the first hyphen of each selected GPRS entry, in slots 1 to
    ''' n.
    ''' </summary>
    Public Function fSelGPS()
        '---------------------------------------------------------------
        ' Carrega para o array os códigos marcados na seleção.
        '---------------------------------------------------------------
        Dim i, Indice As Short

        Indice = 0
        'Endereça Array de GPS
        ReDim Preserve vGPS(Indice)
        If lstGPS.SelCount > 0 Then
            For i = 0 To lstGPS.ListCount() - 1
                If lstGPS.Selected(i) Then
                    Indice = Indice + 1
                    ReDim Preserve vGPS(Indice)
                    vGPS(Indice) = Trim(Mid(lstGPS.List(i), 1, InStr(lstGPS.List(i), "-") - 1))
                End If
            Next i
        End If
    End Function

    Private Sub SSTab1_Click(ByRef PreviousTab As Short)
        ' Select-all and clear-all read SSTab1.Tab themselves; changing tab needs nothing more.
    End Sub

    ''' <summary>
    ''' Index 0 reloads lotações, 1 cargos and 2 GPRS. Since the list is cleared before reloading,
    ''' any selections in it are lost.
    ''' </summary>
    Private Sub ChkHabilitado_Click(ByRef Index As Short)
        ' Reloads the list of its tab, with the disabled entries when the box is checked.
        Dim iHab As Short = ChkHabilitado(Index).Value
        Select Case Index
            Case 0 : Call sListaLotacao(iHab)
            Case 1 : Call sListaCargo(iHab)
            Case 2 : Call sListaGPS(iHab)
        End Select
    End Sub

End Class
