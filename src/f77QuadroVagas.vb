' Lists the vacancy table (CES_QL_VAGA) in a flex grid and lets the user add, edit, delete and
' print vacancies through a toolbar. The filter controls fill form fields for filial, tipo de
' pessoa, lotação, cargo, competência and vacancy number. sBuscaQuadro copies these fields into
' oQdrVag to read the vacancy set, and into oOcpVag to read the occupants of occupied vacancies.
' It writes one grid row per vacancy or occupant and keeps the row's keys in hidden columns. A
' grid click copies those keys into the form fields that Edita, Salva and Exclui use, and
' sMostraVaga and fSalvaVaga move the edit frame to and from the two objects. fLoading is held
' True while code fills controls, so the fill does not unlock Salvar and Desfazer through the
' controls' change handlers.
Imports ADODB
Imports VBLibrary.VB6Methods
Imports VBLibrary.VBRUN.CheckBoxConstants
Imports VBLibrary.VBRUN.MousePointerConstants
Imports VBLibrary.MSFlexGridLib.AlignmentSettings
Imports CRLib80
Imports CRSelMat80
Imports CRToolBar80.crEnumTBBotoes
Imports CRToolBar80.crEnumTBBotaoStatus

Partial Friend Class f77QuadroVagas
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Vacancy record object: it carries the filter for MontaSet and the current record after each
    ''' MontaSet or LeProximo, with Retorno 0 while a record is current. It also holds the fields
    ''' that Salva and Exclui write.
    ''' </summary>
    Dim oQdrVag As New o77QuadroVagas
    ''' <summary>
    ''' Occupation record object for one vacancy. It also hands out new vacancy numbers through
    ''' GeraVaga when a vacancy is added.
    ''' </summary>
    Dim oOcpVag As New o77OcupacaoVagas

    ''' <summary>
    ''' True while code, not the user, fills controls. The click and change handlers check it before
    ''' unlocking Salvar and Desfazer.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' Set to 1 while a new vacancy is being added (Inclui) and to 2 while an existing one is
    ''' edited. The Salva button and fSalvaVaga pick the required privilege and insert or update
    ''' from it.
    ''' </summary>
    Dim iModoEdicao As Short
    ''' <summary>
    ''' Current filter selections, set by the combo and picklist handlers. sBuscaQuadro applies each
    ''' one only when its check box is ticked, while Inclui requires all four and copies them into
    ''' the new vacancy.
    ''' </summary>
    Dim iNroFilial As Short
    Dim sCodLotacao As String = ""
    Dim sTpPessoa As String = ""
    Dim sCodCargo As String = ""

    ''' <summary>
    ''' Vacancy number of the selected grid row, or of the vacancy being added, filled by
    ''' grQdrVag_Click and Inclui. A value of 0 means no vacancy is selected, and Edita and Exclui
    ''' then do nothing.
    ''' </summary>
    Dim lNroVaga As Integer
    ''' <summary>
    ''' Occupant read from the selected row or picked in CRMATR1. fSalvaVaga compares it with
    ''' lCodPessoaAnt to tell a new occupant from the row's existing one.
    ''' </summary>
    Dim lCodPessoa As Integer
    ''' <summary>
    ''' Approver picked in CRMATR2, written to CodAprovador on save.
    ''' </summary>
    Dim lCodAprovador As Integer
    Dim lCodPessoaAnt As Integer
    ''' <summary>
    ''' Requisitante picked in CRMATR3 or read from column 16 of the selected row.
    ''' </summary>
    Dim lCodRequisitante As Integer
    ''' <summary>
    ''' Competência of the selected row's occupation. In Inclui it holds the filter competência
    ''' instead, which fSalvaVaga uses as the creation competência.
    ''' </summary>
    Dim lCompetOcup As Integer
    ''' <summary>
    ''' Occupation date text of the selected row (column 15). sMostraVaga shows this value rather
    ''' than a date read from oQdrVag.
    ''' </summary>
    Dim dtDataOcup

    ''' <summary>
    ''' Report manager, configured in Form_Load with the form's caption.
    ''' </summary>
    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    ''' <summary>
    ''' Privilege descriptor for this screen, loaded in Form_Load. It is passed to
    ''' CR_f76ChecaUsrPriv before each guarded toolbar action.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
        ' The grid click and toolbar handlers have no Handles clause, so they are wired here once
        ' the components exist.
        AddHandler grQdrVag.Click, AddressOf grQdrVag_Click
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_001, cmdPList_000})
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub cbFilial_Click() Handles cbFilial.Click
        ' ItemData holds the filial number for each entry, so the number is read by list position
        ' rather than parsed from the text.
        iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
    End Sub

    Private Sub cbTpPess_Click() Handles cbTpPess.Click

        On Error Resume Next

        ' Keeps the code before the first "-": for the text "AB-Name", InStr gives 3 and Left
        ' takes 2 characters, giving "AB". With no "-", Left gets -1 and raises an error, which On
        ' Error Resume Next swallows, so sTpPessoa keeps its previous value.
        sTpPessoa = Strings.Left(CStr(cbTpPess.Text), InStr(CStr(cbTpPess.Text), "-") - 1)
    End Sub

    ''' <summary>
    ''' Aprovada and Reprovada exclude each other: checking one unchecks the other, whose handler
    ''' then sees the first box still checked and leaves the date and approver enabled. The approval
    ''' date is cleared and the approver picker reset and blocked only when both boxes end
    ''' unchecked.
    ''' </summary>
    Private Sub chkAprovada_Click() Handles chkAprovada.Click

        If chkAprovada.Value = vbChecked Then

            txDataAprovacao.Enabled = True
            CRMATR2.CR_iBloqueado = False
            chkReprovada.Value = vbUnchecked
        Else

            If chkReprovada.Value = vbUnchecked Then

                txDataAprovacao.Enabled = False
                txDataAprovacao.Text = ""
                CRMATR2.CR_Reset()
                CRMATR2.CR_iBloqueado = True
            End If
        End If

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of chkAprovada_Click with the two boxes swapped.
    ''' </summary>
    Private Sub chkReprovada_Click() Handles chkReprovada.Click

        If chkReprovada.Value = vbChecked Then

            txDataAprovacao.Enabled = True
            CRMATR2.CR_iBloqueado = False
            chkAprovada.Value = vbUnchecked
        Else

            If chkAprovada.Value = vbUnchecked Then

                txDataAprovacao.Enabled = False
                txDataAprovacao.Text = ""
                CRMATR2.CR_Reset()
                CRMATR2.CR_iBloqueado = True
            End If
        End If

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub chkDesabilitada_Click() Handles chkDesabilitada.Click

        If chkDesabilitada.Value = vbChecked Then

            txeDataDesabilitacao.Enabled = True
        Else

            ' Cleared so that fSalvaVaga stores an empty disabling date and, from it, a
            ' CompetDesabilitacao of 0.
            txeDataDesabilitacao.Text = ""
            txeDataDesabilitacao.Enabled = False
        End If

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub chkOcupada_Click() Handles chkOcupada.Click

        If chkOcupada.Value = vbUnchecked Then

            ' Unchecking drops the occupation date and the occupant picker. fSalvaVaga then writes
            ' no occupation, because it requires chkOcupada to be ticked.
            txeDataOcupacao.Text = ""
            CRMATR1.CR_Reset()
        End If

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub cmdBusca_Click() Handles cmdBusca.Click

        On Error Resume Next

        'Competencia valida?
        If CRBiblioteca.GetTextBoxValue(txeCompet) <> "" Then
            ' A True result from CR_fValidaCompetencia stops the search with error 535 and returns
            ' focus to the box. An empty box skips the check, and the list is then not limited by
            ' competência.
            If CR77Lib.oLib.CR_fValidaCompetencia(txeCompet.FormattedText) Then
                CR77Lib.oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
                txeCompet.SetFocus()
                Exit Sub
            End If
        End If

        sBuscaQuadro()
    End Sub

    ''' <summary>
    ''' Loads the same grid through one joined SQL query instead of through oQdrVag and oOcpVag. The
    ''' LEFT JOINs to the occupation and person tables give one result row per occupation, and a
    ''' vacancy with no occupation still yields one row with empty occupant fields.
    ''' </summary>
    Private Sub sBuscaQuadro_Alex()

        On Error GoTo sBuscaQuadro_Erro

        Dim iNroFilialAnt As Short = 0
        Dim sCodLotacaoAnt As String = ""
        Dim sTpPessoaAnt As String = ""

        Dim sSql As String = ""
        Dim lContF As Short
        Dim lMudouQuebra As Short

        Dim oRs As New ADODB.RecordsetClass

        Me.MousePointer = vbHourglass

        Me.grQdrVag.Redraw = False
        Me.grQdrVag.Clear()

        'Monta cabecalho
        sMontaCabec()

        ' Held True until the exit label, so setting chkOcupada for each row does not unlock
        ' Salvar.
        fLoading = True

        ' An empty competência box becomes 0, which leaves out the competência conditions below.
        Dim lCompet As Integer = If(CRBiblioteca.GetTextBoxValue(txeCompet) = "", 0, CRBiblioteca.GetTextBoxValue(txeCompet))

        sSql = sSql & " SELECT * "
        sSql = sSql & " FROM (((((((CES_QL_VAGA "
        sSql = sSql & " LEFT JOIN FILIAL               ON FILIAL.filNroFilial = CES_QL_VAGA.NroFilial) "
        sSql = sSql & " LEFT JOIN LOTACAO              ON LOTACAO.lotCodLotacao = CES_QL_VAGA.CodLotacao AND LOTACAO.lotCodEmpresa = CES_QL_VAGA.CodEmpLotacao) "
        sSql = sSql & " LEFT JOIN CES_CARGO            ON CES_CARGO.CodEmpresa = CES_QL_VAGA.CodEmpCargo AND CES_CARGO.CodCargo = CES_QL_VAGA.CodCargo) "
        sSql = sSql & " LEFT JOIN TIPO_PESSOA          ON TIPO_PESSOA.tppCodTipoPessoa = CES_QL_VAGA.TipoPessoa) "
        sSql = sSql & " LEFT JOIN CES_QL_VAGA_OCUPACAO ON CES_QL_VAGA_OCUPACAO.NroVaga = CES_QL_VAGA.NroVaga AND CES_QL_VAGA.CodEmpresa = CES_QL_VAGA_OCUPACAO.CodEmpresa)"
        sSql = sSql & " LEFT JOIN PESSOA_FIS_FUNC      ON CES_QL_VAGA_OCUPACAO.CodPessoa = PESSOA_FIS_FUNC.pffCodPessoa) "
        sSql = sSql & " LEFT JOIN MATRICULA_EXTERNA    ON CES_QL_VAGA_OCUPACAO.CodPessoa = MATRICULA_EXTERNA.mteCodPessoa) "

        ' Values are written between $[ ] and % markers. CR77Lib.oSQL.CR_Traduz turns the text
        ' into CR_SQLGerado, which is executed only when the translation succeeds.
        sSql = sSql & " WHERE CES_QL_VAGA.CodEmpresa = $[" & CR77LibLogin.HSIS.CodEmpresa & "]"

        ' Each filter applies only when its box is ticked and it has a value; an unticked box
        ' lists every value of that field.
        If iNroFilial <> 0 And chkFilial.Value = vbChecked Then sSql = sSql & " AND CES_QL_VAGA.NroFilial = %" & iNroFilial

        If sTpPessoa <> "" And chkTpPessoa.Value = vbChecked Then sSql = sSql & " AND CES_QL_VAGA.TipoPessoa = $[" & sTpPessoa & "]"

        If sCodLotacao <> "" And chkLotacao.Value = vbChecked Then
            sSql = sSql & " AND CES_QL_VAGA.CodEmpLotacao = $[" & CR77Lib.P_EmpLotac & "]"
            sSql = sSql & " AND CES_QL_VAGA.CodLotacao = $[" & sCodLotacao & "]"
        End If

        If sCodCargo <> "" And chkCargo.Value = vbChecked Then
            sSql = sSql & " AND CES_QL_VAGA.CodEmpCargo = $[" & CR77Lib.P_EmpCargo & "]"
            sSql = sSql & " AND CES_QL_VAGA.CodCargo = $[" & sCodCargo & "]"
        End If

        If lCompet <> 0 Then
            sSql = sSql & " AND CompetenciaCriacao <= %" & lCompet
            sSql = sSql & " AND (CompetDesabilitacao = %0 OR CompetDesabilitacao > &" & lCompet & ")"
        End If

        ' A numeric vacancy number narrows the result to that vacancy; non-numeric text in the box
        ' is ignored.
        If IsNumeric6(txSelNroVaga.Text) Then sSql = sSql & " AND CES_QL_VAGA.NroVaga = %" & txSelNroVaga.Text

        ' Filial, lotação and tipo de pessoa come first in the order, so equal groups sit in
        ' consecutive rows for the break test in the loop.
        sSql = sSql & " ORDER BY CES_QL_VAGA.CodEmpresa ASC, CES_QL_VAGA.NroFilial ASC,CES_QL_VAGA.CodLotacao ASC, "
        sSql = sSql & " CES_QL_VAGA.TipoPessoa ASC, CES_QL_VAGA.CodCargo ASC, CES_QL_VAGA.NroVaga ASC"     '13/05/2010

        If CR77Lib.oSQL.CR_Traduz(sSql, False) Then oRs = CR77LibLogin.HSIS.BDConexao.Execute(CR77Lib.oSQL.CR_SQLGerado, , 0)

        ' Row 0 holds the headers, so data starts at row 1.
        lContF = 1

        Do While Not oRs.EOF

            grQdrVag.Row = lContF

            ' Group columns 0 to 2 are written only when filial, lotação or tipo de pessoa differs
            ' from the previous row, so each group's names appear once at its top.
            lMudouQuebra = 0

            'Filial
            If oRs.Fields("NroFilial").Value <> iNroFilialAnt Then

                iNroFilialAnt = oRs.Fields("NroFilial").Value
                lMudouQuebra = 1

            End If

            'Lotacao
            If oRs.Fields("CodLotacao").Value <> sCodLotacaoAnt Then

                sCodLotacaoAnt = oRs.Fields("CodLotacao").Value
                lMudouQuebra = 1

            End If

            'Tipo e Pessoa
            If oRs.Fields("TipoPessoa").Value <> sTpPessoaAnt Then

                sTpPessoaAnt = oRs.Fields("TipoPessoa").Value
                lMudouQuebra = 1

            End If

            'Totaliza
            If lMudouQuebra = 1 Then

                '16/04/2010
                grQdrVag.Col = 0
                grQdrVag.CellAlignment = flexAlignLeftBottom

                grQdrVag.Text = oRs.Fields("NroFilial").Value & "-" & oRs.Fields("filNomeFilial").Value

                grQdrVag.Col = 1
                grQdrVag.CellAlignment = flexAlignLeftBottom
                grQdrVag.Text = oRs.Fields("CodLotacao").Value & "-" & oRs.Fields("lotDenominacao").Value

                grQdrVag.Col = 2
                grQdrVag.CellAlignment = flexAlignLeftBottom
                grQdrVag.Text = oRs.Fields("TipoPessoa").Value & "-" & oRs.Fields("tppDenominacao").Value
            End If

            'Cargo
            grQdrVag.Col = 3
            grQdrVag.CellAlignment = flexAlignLeftBottom
            grQdrVag.Text = oRs.Fields("CodCargo").Value & "-" & oRs.Fields("Denominacao").Value

            'Nro.Vaga
            grQdrVag.Col = 4
            grQdrVag.CellAlignment = flexAlignCenterBottom
            grQdrVag.Text = oRs.Fields("NroVaga").Value

            'Desabilitada ?
            grQdrVag.Col = 5
            grQdrVag.CellAlignment = flexAlignCenterBottom
            ' Column 5 is headed "Ativa", so a Desabilitada value of 1 shows "N" and any other
            ' value shows "S".
            If oRs.Fields("Desabilitada").Value = 1 Then
                grQdrVag.Text = "N"
            Else
                grQdrVag.Text = "S"
            End If

            'Aprovada ?
            grQdrVag.Col = 6
            grQdrVag.CellAlignment = flexAlignCenterBottom
            ' Shows "S" for approved, "N" for not approved and "-" for any other situation.
            If oRs.Fields("Situacao").Value = crEnumSituacaoVaga.crVagaAprovada Then
                grQdrVag.Text = "S"
            Else : If oRs.Fields("Situacao").Value = crEnumSituacaoVaga.crVagaNaoAprovada Then
                    grQdrVag.Text = "N"
                Else
                    grQdrVag.Text = "-"
                End If
            End If

            ' chkOcupada belongs to the edit frame and is set for each row here. fLoading keeps
            ' its handler from unlocking Salvar, and after the loop the box shows the last row's
            ' status.
            If oRs.Fields("Ocupada").Value = crEnumOcupacaoVaga.crVagaOcupada Then
                chkOcupada.Value = vbChecked
            Else
                chkOcupada.Value = vbUnchecked
            End If

            'Ocupante
            grQdrVag.Col = 7
            grQdrVag.CellAlignment = flexAlignLeftBottom

            'Ocupante Atual?
            If chkTipoOcupante.Value = vbUnchecked Then
                ' With chkTipoOcupante unchecked, each name is followed by "(Desl.)" when
                ' mteUltSituacao trims to "3", and by "(Atv.)" otherwise.
                grQdrVag.Text = oRs.Fields("mteNroMatrExterno").Value & "-" & oRs.Fields("mteNomeExtenso").Value & If(Trim(oRs.Fields("mteUltSituacao").Value) = "3", "(Desl.)", "(Atv.)")
            Else
                grQdrVag.Text = oRs.Fields("mteNroMatrExterno").Value & "-" & oRs.Fields("mteNomeExtenso").Value
            End If

            ' Columns 8 to 16 have width 0 and carry the row's keys, which grQdrVag_Click reads
            ' back.
            grQdrVag.Col = 8
            grQdrVag.Text = oRs.Fields("NroFilial").Value

            grQdrVag.Col = 9
            grQdrVag.Text = oRs.Fields("CodLotacao").Value

            grQdrVag.Col = 10
            grQdrVag.Text = oRs.Fields("TipoPessoa").Value

            grQdrVag.Col = 11
            grQdrVag.Text = oRs.Fields("CodCargo").Value

            grQdrVag.Col = 12
            grQdrVag.Text = oRs.Fields("NroVaga").Value

            grQdrVag.Col = 13
            grQdrVag.Text = oRs.Fields("mteCodPessoa").Value

            grQdrVag.Col = 14
            grQdrVag.Text = oRs.Fields("CompetenciaCriacao").Value

            grQdrVag.Col = 15

            grQdrVag.Text = oRs.Fields("DataOcupacao").Value '13/05/2010

            grQdrVag.Col = 16
            grQdrVag.Text = oRs.Fields("CodRequisitante").Value

            lContF = lContF + 1

            ' Keeps a row available at lContF. For example, with Rows at 10 (rows 0 to 9), lContF
            ' reaching 10 grows the grid to 11 rows.
            If lContF > grQdrVag.Rows - 1 Then grQdrVag.Rows = lContF + 1

            oRs.MoveNext()

            ' Lets the form repaint and handle events during a long load.
            DoEvents6()
        Loop

sBuscaQuadro_Sai:

        grQdrVag.Redraw = True

        fLoading = False

        Me.MousePointer = vbDefault

        Exit Sub

' Restores redraw, shows the error and resumes at the exit label, which also clears fLoading and
' the hourglass. Without that step, fLoading would stay True and later user edits would not unlock
' Salvar.
sBuscaQuadro_Erro:

        grQdrVag.Redraw = True

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Quadro", 0)

        Resume sBuscaQuadro_Sai
        Resume
    End Sub


    ''' <summary>
    ''' Fills the grid with one row per vacancy or, for an occupied vacancy, one row per occupant;
    ''' only the first occupant is listed when chkTipoOcupante is ticked. It is called from the
    ''' search button, from Form_Load when no filter is forced, and after a successful save or
    ''' delete.
    ''' </summary>
    Private Sub sBuscaQuadro()

        On Error GoTo sBuscaQuadro_Erro

        Dim iNroFilialAnt As Short = 0
        Dim sCodLotacaoAnt As String = ""
        Dim sTpPessoaAnt As String = ""

        Dim lContF As Short
        Dim lMudouQuebra As Short

        Me.MousePointer = vbHourglass

        Me.grQdrVag.Redraw = False
        ' Clear also empties the header row, so sMontaCabec rewrites it next.
        Me.grQdrVag.Clear()

        'Monta cabecalho
        sMontaCabec()

        ' When the lotação filter is ticked, including when Form_Load forces it, a search without
        ' a chosen lotação only shows a notice and leaves the grid empty under its headers.
        If chkLotacao.Value = vbChecked And sCodLotacao = "" Then

            VBLibrary.VB6Methods.MsgBox6("Informe a lotação.", MsgBoxStyle.Information, "AVISO")

        Else

            fLoading = True

            'Define filtro
            With oQdrVag

                ' Unticked fields are passed to the set as 0 or as an empty code.
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa

                'Filial
                If chkFilial.Value = vbChecked Then
                    .NroFilial = iNroFilial
                Else
                    .NroFilial = 0
                End If

                'Tipo de Pessoa
                If chkTpPessoa.Value = vbChecked Then
                    .TipoPessoa = sTpPessoa
                Else
                    .TipoPessoa = ""
                End If

                'Lotacao
                If chkLotacao.Value = vbChecked Then

                    .CodEmpLotacao = CR77Lib.P_EmpLotac
                    .CodLotacao = sCodLotacao
                Else

                    .CodLotacao = ""
                End If

                'Cargo
                If chkCargo.Value = vbChecked Then

                    .CodEmpCargo = CR77Lib.P_EmpCargo
                    .CodCargo = sCodCargo
                Else

                    .CodCargo = ""
                End If

                'Competencia
                .Competencia = If(CRBiblioteca.GetTextBoxValue(txeCompet) = "", 0, CRBiblioteca.GetTextBoxValue(txeCompet))

                'Numero da Vaga?
                If IsNumeric6(txSelNroVaga.Text) Then

                    ' A typed number reads that single vacancy with TotalSet False, the same
                    ' pairing sMostraVaga uses. Otherwise NroVaga is 0 and TotalSet is True.
                    .NroVaga = txSelNroVaga.Text
                    .TotalSet = False
                Else

                    .NroVaga = 0
                    .TotalSet = True
                End If

                'Cria set
                .MontaSet()

                'Lista set
                lContF = 1

                ' Each pass handles the current vacancy and ends with LeProximo. The loop stops at
                ' the first nonzero Retorno, including straight after MontaSet when nothing
                ' matches.
                Do While .Retorno = 0
                    '12/04/2010
                    grQdrVag.Row = lContF

                    ' For example, the records (filial 1, lotação A), (1, A) and (1, B) write the
                    ' group columns on the first and third rows only. The first record breaks
                    ' unless its filial is 0 and both codes are empty, because the previous values
                    ' start as 0 and "".
                    lMudouQuebra = 0

                    'Filial
                    If .NroFilial <> iNroFilialAnt Then

                        iNroFilialAnt = .NroFilial
                        lMudouQuebra = 1
                    End If

                    'Lotacao
                    If .CodLotacao <> sCodLotacaoAnt Then

                        sCodLotacaoAnt = .CodLotacao
                        lMudouQuebra = 1
                    End If

                    'Tipo e Pessoa
                    If .TipoPessoa <> sTpPessoaAnt Then

                        sTpPessoaAnt = .TipoPessoa
                        lMudouQuebra = 1
                    End If

                    'Totaliza
                    If lMudouQuebra = 1 Then

                        '16/04/2010
                        grQdrVag.Col = 0
                        grQdrVag.CellAlignment = flexAlignLeftBottom
                        grQdrVag.Text = .NroFilial & "-" & .DenomFilial

                        grQdrVag.Col = 1
                        grQdrVag.CellAlignment = flexAlignLeftBottom
                        grQdrVag.Text = .CodLotacao & "-" & .DenomLotacao

                        grQdrVag.Col = 2
                        grQdrVag.CellAlignment = flexAlignLeftBottom
                        grQdrVag.Text = .TipoPessoa & "-" & .DenomTipoPessoa
                    End If

                    'Cargo
                    grQdrVag.Col = 3
                    grQdrVag.CellAlignment = flexAlignLeftBottom
                    grQdrVag.Text = .CodCargo & "-" & .DenomCargo

                    'Nro.Vaga
                    grQdrVag.Col = 4
                    grQdrVag.CellAlignment = flexAlignCenterBottom
                    grQdrVag.Text = .NroVaga

                    'Desabilitada ?
                    grQdrVag.Col = 5
                    grQdrVag.CellAlignment = flexAlignCenterBottom
                    If .Desabilitada = 1 Then

                        grQdrVag.Text = "N"
                    Else

                        grQdrVag.Text = "S"
                    End If

                    'Aprovada ?
                    grQdrVag.Col = 6
                    grQdrVag.CellAlignment = flexAlignCenterBottom
                    If .Situacao = crEnumSituacaoVaga.crVagaAprovada Then

                        grQdrVag.Text = "S"
                    Else : If .Situacao = crEnumSituacaoVaga.crVagaNaoAprovada Then

                            grQdrVag.Text = "N"
                        Else

                            grQdrVag.Text = "-"
                        End If
                    End If

                    'Ocupada ?
                    If .Ocupada = crEnumOcupacaoVaga.crVagaOcupada Then

                        chkOcupada.Value = vbChecked
                    Else

                        chkOcupada.Value = vbUnchecked
                    End If

                    'Monta set de ocupacao
                    If .Ocupada = crEnumOcupacaoVaga.crVagaOcupada Then

                        'Busca ocupantes
                        With oOcpVag

                            ' Occupants are read for each vacancy: the nested set takes the
                            ' current vacancy number and the filter competência.
                            .CodEmpresa = oQdrVag.CodEmpresa
                            .NroVaga = oQdrVag.NroVaga
                            .Competencia = If(CRBiblioteca.GetTextBoxValue(txeCompet) = "", 0, CRBiblioteca.GetTextBoxValue(txeCompet))
                            .TotalSet = True

                            .MontaSet()

                            ' A vacancy marked occupied but with no occupation in the set gets a
                            ' single row with an empty occupant and zero keys, like a free
                            ' vacancy.
                            If .Retorno <> 0 Then

                                grQdrVag.Col = 7
                                grQdrVag.Text = ""
                                grQdrVag.Col = 8
                                grQdrVag.Text = oQdrVag.NroFilial
                                grQdrVag.Col = 9
                                grQdrVag.Text = oQdrVag.CodLotacao
                                grQdrVag.Col = 10
                                grQdrVag.Text = oQdrVag.TipoPessoa
                                grQdrVag.Col = 11
                                grQdrVag.Text = oQdrVag.CodCargo
                                grQdrVag.Col = 12
                                grQdrVag.Text = oQdrVag.NroVaga
                                grQdrVag.Col = 13
                                grQdrVag.Text = 0
                                grQdrVag.Col = 14
                                grQdrVag.Text = 0
                                grQdrVag.Col = 15
                                grQdrVag.Text = ""
                                grQdrVag.Col = 16
                                grQdrVag.Text = 0
                                lContF = lContF + 1

                                If lContF > grQdrVag.Rows - 1 Then grQdrVag.Rows = lContF + 1

                            Else

                                ' Each occupant gets its own row. Vacancy columns 4 to 6 are
                                ' repeated on every occupant row, while columns 0 to 3 appear only
                                ' on the vacancy's first row.
                                Do While .Retorno = 0

                                    'Nro.Vaga 
                                    grQdrVag.Col = 4
                                    grQdrVag.CellAlignment = flexAlignCenterBottom
                                    grQdrVag.Text = oQdrVag.NroVaga

                                    grQdrVag.Col = 5
                                    grQdrVag.CellAlignment = flexAlignCenterBottom
                                    If oQdrVag.Desabilitada = 1 Then

                                        grQdrVag.Text = "N"
                                    Else

                                        grQdrVag.Text = "S"
                                    End If

                                    grQdrVag.Col = 6
                                    grQdrVag.CellAlignment = flexAlignCenterBottom
                                    If oQdrVag.Situacao = crEnumSituacaoVaga.crVagaAprovada Then

                                        grQdrVag.Text = "S"

                                    Else : If oQdrVag.Situacao = crEnumSituacaoVaga.crVagaNaoAprovada Then

                                            grQdrVag.Text = "N"
                                        Else

                                            grQdrVag.Text = "-"

                                        End If

                                    End If

                                    'Ocupante
                                    grQdrVag.Col = 7
                                    grQdrVag.CellAlignment = flexAlignLeftBottom

                                    'Ocupante Atual
                                    If chkTipoOcupante.Value = vbUnchecked Then
                                        grQdrVag.Text = .Matricula & "-" & .NomeColaborador & If(Trim(.UltSituacao) = "3", "(Desl.)", "(Atv.)")
                                    Else
                                        grQdrVag.Text = .Matricula & "-" & .NomeColaborador
                                    End If


                                    'Filial
                                    grQdrVag.Col = 8
                                    grQdrVag.Text = oQdrVag.NroFilial

                                    'Lotacao
                                    grQdrVag.Col = 9
                                    grQdrVag.Text = oQdrVag.CodLotacao

                                    'Tipo de Pessoa
                                    grQdrVag.Col = 10
                                    grQdrVag.Text = oQdrVag.TipoPessoa

                                    'Cargo
                                    grQdrVag.Col = 11
                                    grQdrVag.Text = oQdrVag.CodCargo

                                    'Nro.Vaga 
                                    grQdrVag.Col = 12
                                    grQdrVag.Text = oQdrVag.NroVaga

                                    grQdrVag.Col = 13
                                    ' Column 13 holds the occupant and column 14 the occupation's
                                    ' competência, which grQdrVag_Click loads into lCodPessoa and
                                    ' lCompetOcup.
                                    grQdrVag.Text = .CodPessoa

                                    grQdrVag.Col = 14
                                    grQdrVag.Text = .Competencia

                                    grQdrVag.Col = 15
                                    grQdrVag.Text = .DataOcupacao

                                    grQdrVag.Col = 16
                                    grQdrVag.Text = oQdrVag.CodRequisitante

                                    lContF = lContF + 1

                                    If lContF > grQdrVag.Rows - 1 Then

                                        grQdrVag.Rows = lContF + 1

                                    End If

                                    ' With chkTipoOcupante ticked, only the first occupant of the
                                    ' set is listed, and no status suffix is added.
                                    If chkTipoOcupante.Value = vbChecked Then Exit Do

                                    .LeProximo()
                                    ' The outer loop sets Row at its top, so inside the occupant
                                    ' loop the next row is selected here, and only when another
                                    ' occupant follows.
                                    If .Retorno = 0 Then grQdrVag.Row = lContF

                                Loop

                            End If
                        End With
                    Else

                        ' Free vacancy: zeros in the hidden key columns make grQdrVag_Click read
                        ' the occupant, competência and requisitante as 0.
                        grQdrVag.Col = 7
                        grQdrVag.Text = ""
                        grQdrVag.Col = 8
                        grQdrVag.Text = oQdrVag.NroFilial
                        grQdrVag.Col = 9
                        grQdrVag.Text = oQdrVag.CodLotacao
                        grQdrVag.Col = 10
                        grQdrVag.Text = oQdrVag.TipoPessoa
                        grQdrVag.Col = 11
                        grQdrVag.Text = oQdrVag.CodCargo
                        grQdrVag.Col = 12
                        grQdrVag.Text = oQdrVag.NroVaga
                        grQdrVag.Col = 13
                        grQdrVag.Text = 0
                        grQdrVag.Col = 14
                        grQdrVag.Text = 0
                        grQdrVag.Col = 15
                        grQdrVag.Text = ""
                        grQdrVag.Col = 16
                        grQdrVag.Text = 0

                        lContF = lContF + 1

                        If lContF > grQdrVag.Rows - 1 Then grQdrVag.Rows = lContF + 1

                    End If

                    ' Advances the vacancy set; its Retorno ends the outer loop.
                    .LeProximo()

                    DoEvents6()
                Loop
            End With
        End If

fecha1:


        grQdrVag.Redraw = True

        fLoading = False

        Me.MousePointer = vbDefault

        Exit Sub

' Resumes at fecha1, so fLoading and the pointer are restored just as on a normal exit.
sBuscaQuadro_Erro:

        grQdrVag.Redraw = True

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Quadro", 0)

        Resume fecha1
        Resume
    End Sub

    ''' <summary>
    ''' Writes the captions of the eight visible columns into fixed row 0; the hidden key columns 8
    ''' to 16 get none.
    ''' </summary>
    Private Sub sMontaCabec()

        'Monta cabecalho
        With grQdrVag

            .Row = 0
            .Col = 0
            .Text = "Filial"

            .Col = 1
            .Text = "Lotação"

            .Col = 2
            .Text = "Tipo Pessoa"

            .Col = 3
            .Text = "Cargo"

            .Col = 4
            .Text = "Nro.Vaga"

            .Col = 5
            .Text = "Ativa"

            .Col = 6
            .Text = "Aprov"

            .Col = 7
            .Text = "Ocupante"

        End With
    End Sub
    ''' <summary>
    ''' Opens the picklist PL1: Index 0 lists lotações and Index 1 lists cargos. PL1_Change receives
    ''' the same number as Indice and uses it to decide which field to fill.
    ''' </summary>
    Private Sub cmdPlist_Click(ByRef Index As Short)

        On Error Resume Next

        With PL1

            .Tipo = 0
            .Indice = Index
            Select Case Index

                Case 0  'Lotacao

                    ' The lotação list is a typed picklist, scoped by company, by the selected
                    ' filial and by the user's restriction type, level and name.
                    .Tipo = CRPLst80.crEnumTipoPickList.crPLstLotacao
                    .Titulo = "Lotação"
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .Restricao = CR77Lib.oModObj.CR_TipoRestricao
                    .UserGrupo = CR77LibLogin.HSIS.UsrNivel
                    .UserID = CR77LibLogin.HSIS.UsrNome

                Case 1  'Cargo

                    .Titulo = "Cargos"
                    .Campo1 = "CodCargo"
                    .Campo2 = "Denominacao"
                    ' The cargo list is a generic query on CES_CARGO for the cargo company with
                    ' Habilitado=0, showing CodCargo and Denominacao.
                    .Sql = "CES_CARGO WHERE CodEmpresa='" & CR77Lib.P_EmpCargo & "' AND Habilitado=0"

                    ' When cargo codes are numeric, ordering by code converts them to numbers, so
                    ' 2 sorts before 10 rather than after "10". The conversion syntax follows
                    ' HSIS.BDClasse: class 0 uses Val, 2 to 4 use Cast as int, and 1 or any other
                    ' class uses TO_NUMBER.
                    Dim lOK As Boolean = CR77Lib.oModObj.CR_f76CodCargoNumerico()
                    If lOK Then

                        If CR77LibLogin.HSIS.BDClasse = 0 Then

                            PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
                        ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then

                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or
                                CR77LibLogin.HSIS.BDClasse = 3 Or
                                CR77LibLogin.HSIS.BDClasse = 4 Then

                            PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
                        Else

                            PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
                        End If
                    Else

                        PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                    End If

                    PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            End Select

            .Ativa()

        End With
    End Sub
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro

        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' On success, keeps the chosen person as the occupant. On failure, clears the occupant and
    ''' restarts the picker with Candidato 0, the same MATRIC setting Form_Load starts it with.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta

        DoEvents6()
        If Status = True Then

            lCodPessoa = CRMATR1.CR_oCodPessoa
            ' Choosing an occupant ticks Ocupada, because fSalvaVaga writes the occupation only
            ' when that box is ticked and lCodPessoa is nonzero.
            chkOcupada.Value = vbChecked
            If Not fLoading Then

                CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
                CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
            End If
        Else

            lCodPessoa = 0

            CRLibMatric.MATRIC.Candidato = 0
            Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
            Me.MousePointer = vbDefault
        End If
    End Sub

    Private Sub CRMATR2_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR2.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' Same pattern as CRMATR1_Resposta, applied to the approver and without touching any check
    ''' box.
    ''' </summary>
    Private Sub CRMATR2_Resposta(ByVal Status As Boolean) Handles CRMATR2.Resposta

        DoEvents6()
        If Status = True Then
            lCodAprovador = CRMATR2.CR_oCodPessoa
            If Not fLoading Then
                CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
                CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
            End If
        Else
            lCodAprovador = 0

            CRLibMatric.MATRIC.Candidato = 0
            Call CRLibMatric.CR_fStartMATRIC(CRMATR2)
            Me.MousePointer = vbDefault
        End If

    End Sub

    Private Sub CRMATR3_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR3.Erro
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, Onde, Tipo)
    End Sub

    ''' <summary>
    ''' Same pattern again, applied to the requisitante.
    ''' </summary>
    Private Sub CRMATR3_Resposta(ByVal Status As Boolean) Handles CRMATR3.Resposta

        DoEvents6()
        If Status = True Then
            lCodRequisitante = CRMATR3.CR_oCodPessoa
            If Not fLoading Then
                CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
                CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
            End If
        Else
            lCodRequisitante = 0

            CRLibMatric.MATRIC.Candidato = 0
            Call CRLibMatric.CR_fStartMATRIC(CRMATR3)
            Me.MousePointer = vbDefault
        End If

    End Sub

    ''' <summary>
    ''' Empties the edit frame. fLoading is raised for the duration so the cleared controls do not
    ''' unlock Salvar and Desfazer; errors from the controls are ignored.
    ''' </summary>
    Private Sub sLimpaTela()

        On Error Resume Next

        fLoading = True

        txeDataCriacao.Text = ""
        txDescricao.Text = ""
        txObservacao.Text = ""

        txDataAprovacao.Text = ""
        chkAprovada.Value = vbUnchecked
        chkReprovada.Value = vbUnchecked

        chkDesabilitada.Value = vbUnchecked

        chkOcupada.Value = vbUnchecked
        txeDataOcupacao.Text = ""
        txeDataDesabilitacao.Text = ""

        CRMATR1.CR_Reset()
        CRMATR2.CR_Reset()
        CRMATR3.CR_Reset()

        fLoading = False
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)

        Me.Icon = CR77LibView.FMDI.Icon

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        Call CR77Lib.oModObj.CR_sCarregaFiliais(cbFilial, 2)
        Call CR77Lib.oModObj.CR_sCarregaTpPess(cbTpPess, 2)

        chkFilial.Value = vbUnchecked
        chkTpPessoa.Value = vbUnchecked

        lblCargo.Caption = ""
        lblLotacao.Caption = ""

        ' The data objects and the picklist share the login connection and database class. They
        ' are set before the first sBuscaQuadro call below can use them.
        oQdrVag.BDClasse = CR77LibLogin.HSIS.BDClasse
        oQdrVag.BDConexao = CR77LibLogin.HSIS.BDConexao

        oOcpVag.BDClasse = CR77LibLogin.HSIS.BDClasse
        oOcpVag.BDConexao = CR77LibLogin.HSIS.BDConexao

        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        PL1.DBConexao = CR77LibLogin.HSIS.BDConexao

        ' CR_fStartMATRIC is called after these shared MATRIC fields are set, for each of the
        ' three pickers. The Resposta handlers restart a picker after setting Candidato back to 0.
        CRLibMatric.MATRIC.Cadastro = crEnumTipoCadastro.crCadNenhum
        CRLibMatric.MATRIC.Pessoa = crEnumTipoPessoa.crPesNenhum
        CRLibMatric.MATRIC.Situacao = crEnumUltimaSituacao.crAtiNenhuma
        CRLibMatric.MATRIC.PermiteSelecao = True

        CRLibMatric.MATRIC.Candidato = 0

        Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
        Call CRLibMatric.CR_fStartMATRIC(CRMATR2)
        Call CRLibMatric.CR_fStartMATRIC(CRMATR3)

        'Privilegios
        '===========
        lsUsrPrivInd = D_DES.D_Priv.QuadroVagas

        With grQdrVag

            ' Seventeen columns: eight visible ones (0 to 7) and nine zero-width key columns (8 to
            ' 16) that grQdrVag_Click reads.
            .Cols = 17
            ' The starting row count comes from the grid's height; the load loops add rows beyond
            ' it as needed.
            .Rows = .Height / 230

            .FixedAlignment(0) = flexAlignCenterCenter
            .FixedAlignment(1) = flexAlignCenterCenter
            .FixedAlignment(2) = flexAlignCenterCenter
            .FixedAlignment(3) = flexAlignCenterCenter
            .FixedAlignment(4) = flexAlignCenterCenter
            .FixedAlignment(5) = flexAlignCenterCenter
            .FixedAlignment(6) = flexAlignCenterCenter
            .FixedAlignment(7) = flexAlignCenterCenter
            .FixedAlignment(8) = flexAlignCenterCenter
            .FixedAlignment(9) = flexAlignCenterCenter
            .FixedAlignment(10) = flexAlignCenterCenter
            .FixedAlignment(11) = flexAlignCenterCenter
            .FixedAlignment(12) = flexAlignCenterCenter
            .FixedAlignment(13) = flexAlignCenterCenter
            .FixedAlignment(14) = flexAlignCenterCenter
            .FixedAlignment(15) = flexAlignCenterCenter
            .FixedAlignment(16) = flexAlignCenterCenter

            .ColWidth(0) = 2000 'Filial
            .ColWidth(1) = 2500 'Lotacao
            .ColWidth(2) = 1800 'Tipo de Pessoa
            .ColWidth(3) = 2500 'Cargo
            .ColWidth(4) = 900 'Nro.Vaga
            .ColWidth(6) = 600 'Aprov
            .ColWidth(7) = 3500 'Ocupante
            .ColWidth(8) = 0 'CodFilial
            .ColWidth(9) = 0 'CodLotacao
            .ColWidth(10) = 0 'CodTipoPessoa
            .ColWidth(11) = 0 'CodCargo
            .ColWidth(12) = 0 'NroVaga
            .ColWidth(13) = 0 'CodPessoa
            .ColWidth(14) = 0 'competencia
            .ColWidth(15) = 0 'DataOcupacao
            .ColWidth(16) = 0 'CodRequisitante

        End With

        ' For a user with a level above 0 and a restriction type above 1, the filial and lotação
        ' filters are ticked and locked, and the grid stays empty. The user must pick a lotação
        ' and search, since sBuscaQuadro requires a lotação when that filter is ticked.
        If CR77LibLogin.HSIS.UsrNivel > 0 And CR77Lib.oModObj.CR_TipoRestricao > 1 Then

            'Permissao de restricao por filial e lotacao
            chkFilial.Value = vbChecked
            chkFilial.Enabled = False

            chkLotacao.Value = vbChecked
            chkLotacao.Enabled = False
        Else

            'Carrega quadro
            Call sBuscaQuadro()
        End If

        'Configura barra de botoes
        CRTBAR1.CR_SetBarra("1222201")

        'Seta o form do relatorio
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        ' Errors while the form closes are ignored.
        On Error Resume Next

        Me.MousePointer = vbHourglass

        'Libera objetos da memória
        oQdrVag = Nothing

        Me.MousePointer = vbDefault

    End Sub


    ''' <summary>
    ''' A double click on a row without a vacancy number presses Salvar, and on a vacancy row it
    ''' presses Consultar.
    ''' </summary>
    Private Sub grQdrVag_DblClick() Handles grQdrVag.DblClick

        On Error Resume Next

        With grQdrVag

            .Col = 4
            If .Text = "" Then

                CRTBAR1.CR_ClicaBotao(crBTNSalvar)
                Exit Sub
            Else

                CRTBAR1.CR_ClicaBotao(crBTNConsultar)
            End If

        End With
    End Sub
    ''' <summary>
    ''' Status False means nothing was chosen, so only the pointer is restored. Retorno1 is the code
    ''' kept in the filter field and its text box, and Retorno2 is the description shown in the
    ''' label.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Not Status Then
            Me.MousePointer = vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 0  'Lotacao

                txLotac.Text = PL1.Retorno1
                lblLotacao.Caption = PL1.Retorno2
                sCodLotacao = PL1.Retorno1

            Case 1  'Cargo

                txCodCargo.Text = PL1.Retorno1
                lblCargo.Caption = PL1.Retorno2
                sCodCargo = PL1.Retorno1

        End Select

        Me.MousePointer = vbDefault

    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        Me.MousePointer = vbDefault
    End Sub

    ''' <summary>
    ''' Each edit-frame text box follows this pattern: a user change unlocks Salvar and Desfazer,
    ''' while fLoading stops code-driven changes from doing so.
    ''' </summary>
    Private Sub txDataAprovacao_Change() Handles txDataAprovacao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub txeDataOcupacao_Change() Handles txeDataOcupacao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub txeDataCriacao_Change() Handles txeDataCriacao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub txeDataDesabilitacao_Change() Handles txeDataDesabilitacao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub txDescricao_Change() Handles txDescricao.Change

        If Not fLoading Then

            CRTBAR1.CR_SetBotao(crBTNSalvar, crDesbloqueado)
            CRTBAR1.CR_SetBotao(crBTNDesfazer, crDesbloqueado)
        End If
    End Sub

    Private Sub grQdrVag_Click()
        ' Keeps the keys of the clicked row (hidden columns 12 to 16) for Consultar and Excluir.
        With grQdrVag
            ' The vacancy being edited stays the one the frame saves.
            If .Row < 1 Or frEdicao.Visible Then Exit Sub
            lNroVaga = Val(.TextMatrix(.Row, 12))
            lCodPessoa = Val(.TextMatrix(.Row, 13))
            ' lCodPessoaAnt keeps the occupant the row had, so fSalvaVaga can tell when a
            ' different person is picked.
            lCodPessoaAnt = lCodPessoa
            lCompetOcup = Val(.TextMatrix(.Row, 14))
            dtDataOcup = .TextMatrix(.Row, 15)
            lCodRequisitante = Val(.TextMatrix(.Row, 16))
        End With
        ' Val of an empty cell is 0, so clicking an empty row leaves lNroVaga at 0 and sets the
        ' same bar as when nothing is selected.
        CRTBAR1.CR_SetBarra(If(lNroVaga = 0, "1222201", "1112201"))
    End Sub

    ''' <summary>
    ''' Dispatches on the button key. Inclui and Edita open frEdicao and switch the bar; Salva and
    ''' Exclui reload the grid and reset the bar on success; Cancela hides the frame and restores
    ''' the bar for the current selection.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)

        Select Case Button.Key

            Case "SAI"
                Unload6(Me)

            Case "INCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
                ' A new vacancy takes the filial, lotação, tipo de pessoa and cargo of the filters.
                If iNroFilial = 0 Then
                    ' Each missing filter stops Inclui with its own message, checked in the order
                    ' filial, lotação, tipo de pessoa, cargo.
                    CR77Lib.oErr.CR_ExibeErros(577, "", 16, "Critica", 1) : Exit Sub
                ElseIf sCodLotacao = "" Then
                    CR77Lib.oErr.CR_ExibeErros(698, "", 16, "Critica", 1) : Exit Sub
                ElseIf sTpPessoa = "" Then
                    CR77Lib.oErr.CR_ExibeErros(700, "", 16, "Critica", 1) : Exit Sub
                ElseIf sCodCargo = "" Then
                    CR77Lib.oErr.CR_ExibeErros(699, "", 16, "Critica", 1) : Exit Sub
                End If
                sLimpaTela()
                iModoEdicao = 1
                ' The new number is generated through oOcpVag when Inclui starts, and shown in
                ' txNroVaga before anything is saved.
                lNroVaga = oOcpVag.GeraVaga(CR77LibLogin.HSIS.CodEmpresa)
                lCodPessoa = 0 : lCodPessoaAnt = 0 : lCodAprovador = 0 : lCodRequisitante = 0
                ' Takes the filter competência, which fSalvaVaga uses as the new vacancy's
                ' CompetenciaCriacao; 0 makes it count from the creation date instead.
                lCompetOcup = If(CRBiblioteca.GetTextBoxValue(txeCompet) = "", 0, CRBiblioteca.GetTextBoxValue(txeCompet))
                ' Setting these boxes would otherwise unlock Salvar through their change handlers.
                fLoading = True
                txNroVaga.Text = lNroVaga
                txeDataCriacao.Text = Format6(Today, "dd/mm/yyyy")
                fLoading = False
                frEdicao.Visible = True
                CRTBAR1.CR_SetBarra("2222101")

            Case "EDITA"
                ' Needs a vacancy row picked through grQdrVag_Click.
                If lNroVaga = 0 Then Exit Sub
                iModoEdicao = 2
                sMostraVaga()
                frEdicao.Visible = True
                CRTBAR1.CR_SetBarra("2222101")

            Case "SALVA"
                ' Requires the inclusion privilege for a new vacancy and the alteration privilege
                ' for an edit.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, If(iModoEdicao = 1, CRSegMgr80.crEnumPrivilegios.crPrivInclusao, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao), 0) Then Exit Sub
                If fSalvaVaga() Then
                    ' Written only when fSalvaVaga returns True, that is when the vacancy and any
                    ' occupation both saved with Retorno 0.
                    CR77Lib.oAudit.CR_Registra("Quadro de Vagas/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Vaga:" & lNroVaga)
                    frEdicao.Visible = False
                    ' Reloading the grid also replaces the record oQdrVag holds.
                    sBuscaQuadro()
                    CRTBAR1.CR_SetBarra("1222201")
                End If

            Case "CANCELA"
                frEdicao.Visible = False
                sLimpaTela()
                CRTBAR1.CR_SetBarra(If(lNroVaga = 0, "1222201", "1112201"))

            Case "EXCLUI"
                If lNroVaga = 0 Then Exit Sub
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
                If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
                ' Its occupations go with it, so the number, handed out again, brings no occupant.
                With oOcpVag
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .NroVaga = lNroVaga
                    .Competencia = 0
                    ' Competencia 0 is the value sBuscaQuadro sends for an empty competência
                    ' filter. Every occupation in the resulting set is deleted before the vacancy.
                    .TotalSet = True
                    .MontaSet()
                    Do While .Retorno = 0
                        .Exclui()
                        .LeProximo()
                    Loop
                End With
                oQdrVag.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                oQdrVag.NroVaga = lNroVaga
                oQdrVag.Exclui()
                ' If the delete fails, the selection, the frame and the grid are left as they
                ' were.
                If oQdrVag.Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("Quadro de Vagas/Exclui/Vaga:" & lNroVaga)
                    lNroVaga = 0
                    frEdicao.Visible = False
                    sBuscaQuadro()
                    CRTBAR1.CR_SetBarra("1222201")
                End If

            Case "IMPRIME"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivImpressao, 0) Then Exit Sub
                ' Printing opens a separate form, shown modeless.
                f77QuadroVagaImp.Show(0, Nothing)

        End Select
    End Sub

    ''' <summary>
    ''' Reads the vacancy lNroVaga and shows it in the edit frame.
    ''' </summary>
    Private Sub sMostraVaga()
        ' The row's occupant, which sLimpaTela clears.
        Dim lOcupante As Integer = lCodPessoa
        sLimpaTela()
        ' Held True while the frame is filled, so the loaded values do not unlock Salvar. The
        ' check box handlers still run and enable or disable their date boxes.
        fLoading = True
        With oQdrVag
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroVaga = lNroVaga
            ' TotalSet False with a vacancy number reads just that vacancy, as sBuscaQuadro does
            ' when a number is typed.
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                txNroVaga.Text = .NroVaga
                txeDataCriacao.Text = Format6(.DataCriacao, "dd/mm/yyyy")
                ' The four description parts and four observation parts are joined back into one
                ' text each, reversing the split in fSalvaVaga.
                txDescricao.Text = .Descricao1Vaga & .Descricao2Vaga & .Descricao3Vaga & .Descricao4Vaga
                txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
                chkDesabilitada.Value = If(.Desabilitada = 1, vbChecked, vbUnchecked)
                txeDataDesabilitacao.Text = Format6(.DataDesabilitacao, "dd/mm/yyyy")
                chkAprovada.Value = If(.Situacao = crEnumSituacaoVaga.crVagaAprovada, vbChecked, vbUnchecked)
                chkReprovada.Value = If(.Situacao = crEnumSituacaoVaga.crVagaNaoAprovada, vbChecked, vbUnchecked)
                txDataAprovacao.Text = Format6(.DataAprovacao, "dd/mm/yyyy")
                ' The occupant shown is the one from the clicked row. When a vacancy has several
                ' occupants, the row picked decides which one appears.
                CRMATR1.CR_SetPessoa(lOcupante)
                CRMATR2.CR_SetPessoa(.CodAprovador)
                CRMATR3.CR_SetPessoa(.CodRequisitante)
                chkOcupada.Value = If(.Ocupada = crEnumOcupacaoVaga.crVagaOcupada, vbChecked, vbUnchecked)
                ' The occupation date also comes from the row (column 15), paired with that
                ' occupant.
                txeDataOcupacao.Text = Format6(dtDataOcup, "dd/mm/yyyy")
            End If
        End With
        fLoading = False
    End Sub

    ''' <summary>
    ''' Saves the edit frame into CES_QL_VAGA and, when an occupant is chosen, its occupation.
    ''' </summary>
    Private Function fSalvaVaga() As Boolean
        Dim sDescr As String = txDescricao.Text
        Dim sObs As String = txObservacao.Text
        With oQdrVag
            ' Dates go through fDataTela, so an empty box is stored as "".
            .DataCriacao = fDataTela(txeDataCriacao)
            ' Only a new vacancy takes the filter's filial, lotação, tipo de pessoa and cargo.
            ' When editing, those fields keep what oQdrVag already holds, which sMostraVaga read
            ' for this vacancy.
            If iModoEdicao = 1 Then
                .NroFilial = iNroFilial
                .CodEmpLotacao = CR77Lib.P_EmpLotac
                .CodLotacao = sCodLotacao
                .TipoPessoa = sTpPessoa
                .CodEmpCargo = CR77Lib.P_EmpCargo
                .CodCargo = sCodCargo
                ' With no competência in the filter it counts from the month of its creation date.
                .CompetenciaCriacao = If(lCompetOcup = 0, fCompetData(.DataCriacao), lCompetOcup)
            End If
            .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
            .NroVaga = lNroVaga
            ' Each text is stored in four 245-character parts. A 600-character description fills
            ' parts 1 and 2 with 245 characters each and part 3 with 110, leaving part 4 empty;
            ' characters past 980 are not stored.
            .Descricao1Vaga = Mid(sDescr, 1, 245) : .Descricao2Vaga = Mid(sDescr, 246, 245)
            .Descricao3Vaga = Mid(sDescr, 491, 245) : .Descricao4Vaga = Mid(sDescr, 736, 245)
            .Observacao1 = Mid(sObs, 1, 245) : .Observacao2 = Mid(sObs, 246, 245)
            .Observacao3 = Mid(sObs, 491, 245) : .Observacao4 = Mid(sObs, 736, 245)
            .Desabilitada = If(chkDesabilitada.Value = vbChecked, 1, 0)
            .DataDesabilitacao = fDataTela(txeDataDesabilitacao)
            ' CompetDesabilitacao is the yyyymm of the disabling date, or 0 when no date is typed.
            .CompetDesabilitacao = If(.DataDesabilitacao = "", 0, CInt(Format6(CDate(.DataDesabilitacao), "yyyymm")))
            ' With neither box ticked, the vacancy is saved as crVagaNaoAvaliada.
            If chkAprovada.Value = vbChecked Then
                .Situacao = crEnumSituacaoVaga.crVagaAprovada
            ElseIf chkReprovada.Value = vbChecked Then
                .Situacao = crEnumSituacaoVaga.crVagaNaoAprovada
            Else
                .Situacao = crEnumSituacaoVaga.crVagaNaoAvaliada
            End If
            .DataAprovacao = fDataTela(txDataAprovacao)
            .CodAprovador = lCodAprovador
            .Ocupada = If(chkOcupada.Value = vbChecked, crEnumOcupacaoVaga.crVagaOcupada, crEnumOcupacaoVaga.crVagaLivre)
            .CodRequisitante = lCodRequisitante
            .BuscaChave()
            ' Salva receives 1 in Inclui mode and 0 in Edita mode.
            .Salva(If(iModoEdicao = 1, 1, 0))
            ' A nonzero Retorno returns False before any occupation is written, so the Salva
            ' button keeps the frame open.
            If .Retorno <> 0 Then Exit Function
        End With
        ' The occupation is written only when Ocupada is ticked and a person is chosen; otherwise
        ' only the vacancy row is saved.
        If chkOcupada.Value = vbChecked And lCodPessoa <> 0 Then
            With oOcpVag
                .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .NroVaga = lNroVaga
                .DataOcupacao = fDataTela(txeDataOcupacao)
                ' The row's competência is its occupant's; a first or new occupant counts from the month of
                ' its date (today when none is typed).
                .Competencia = If(lCompetOcup = 0 Or lCodPessoa <> lCodPessoaAnt, fCompetData(.DataOcupacao), lCompetOcup)
                .CodPessoa = lCodPessoa
                ' When BuscaChave finds the occupation, Salva gets 0, the value the vacancy uses
                ' for edits; otherwise it gets 1, the value used for new records.
                .Salva(If(.BuscaChave(), 0, 1))
                If .Retorno <> 0 Then Exit Function
            End With
        End If
        ' Reached only when every write returned 0; any earlier exit leaves the result False.
        fSalvaVaga = True
    End Function

    ''' <summary>
    ''' The date typed in a dd/mm/yyyy box, or "" when the box is empty.
    ''' </summary>
    Private Function fDataTela(ByVal tx As VBLibrary.VB6MaskEdBox) As String
        ' An empty value from GetTextBoxValue yields ""; otherwise the box's FormattedText, in its
        ' dd/mm/yyyy form, is returned.
        fDataTela = If(CRBiblioteca.GetTextBoxValue(tx) = "", "", tx.FormattedText)
    End Function

    ''' <summary>
    ''' The competência (yyyymm) of a date from fDataTela; today's when none is typed.
    ''' </summary>
    Private Function fCompetData(ByVal sData As String) As Integer
        ' CDate parses the text, Format6 with "yyyymm" puts the year before the month, and CInt
        ' turns that into a six-digit integer whose numeric order follows the calendar order.
        fCompetData = CInt(Format6(If(sData = "", Today, CDate(sData)), "yyyymm"))
    End Function

End Class
