' Maintains cargo competencies on a three-tab screen. Tab 0 lists activity groups, tab 1 lists the
' factor groups linked to the chosen activity group, and tab 2 lists the factors of the chosen
' factor group with their grade. Clicking a row stores its code and name in the form's selection
' strings, fills the next grid and enables its tab, while returning to tab 0 or 1 clears the
' selections and grids below it. The toolbar handler reads those strings to prefill the
' f77PerfilEdita editor, to delete through oCompet, or to print a report filtered by company. Both
' detail grids also query through oCompet, so each load overwrites filters left by the previous
' use and every caller sets the fields it needs before calling.
Partial Friend Class f77Competencia
    Inherits VBLibrary.VB6Form
    '=========================================================================*
    '| OBJETIVO: Tela de Manutenção de COMPETENCIAS                          |
    '|                                                                       |
    '| RETORNO   : Nenhum                                                    |
    '=========================================================================
    '----- Objetos utilizados ------------------------------------------/
    Private oGrpCrg As New o76Grupos 'Grupos
    ''' <summary>
    ''' Query and delete object shared by both grid loaders and the delete action. Each one sets
    ''' filter fields such as CodEmpresa, CodGrupo, CodGrupoFator, CodFator, pTip and pExc before
    ''' calling, and values from one use remain until they are overwritten.
    ''' </summary>
    Private oCompet As New o76CargoCompet
    Private oReqCargo As New o76CargoRequisitos
    ''' <summary>
    ''' Replaced by a fresh instance in Form_Load before its preview size is set, so the instance
    ''' created here is not the one that prints.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    '-----Variaveis globais------------------------------------

    Dim lsUsrPrivInd As String = "" 'string que armazena os privilégios de manutenção do usuário corrente para essa tela

    '------ Variáveis privativas do Form -------------------------------/

    Dim sCodGrupo As String = "" 'Cód.Gr.Atvs
    ''' <summary>
    ''' sCodGrupo and sNomeGrupo are set by grGrade_Click and cleared when tab 0 is chosen. The
    ''' factor-group strings are set by Grid1_Click, and sCodFator by GridFat_Click.
    ''' </summary>
    Dim sNomeGrupo As String = "" 'Nome do gr Atvs
    Dim sCodGrupoFator As String = "" 'Cód.Gr.Fator
    Dim sCodGrpFtNome As String = "" 'Descr.Gr.Fator
    Dim sCodFator As String = "" 'cód. fator
    ''' <summary>
    ''' True only while sMontaGridCompetencias fills Grid1. Grid1_Click ignores clicks during that
    ''' time, because DoEvents6 in the fill loop lets click events run mid-load.
    ''' </summary>
    Dim bCarregaCompet As Boolean = False 'grid de competências em carga


    ''' <summary>
    ''' Dispatches toolbar buttons by Key. Include, delete and print check the user's privileges
    ''' first, and any runtime error jumps to the handler, which also restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L_ERR_Handler

        Dim sFrmMontada As String = ""

        Select Case Button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)

            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crInclui, 0) Then
                    Exit Sub
                End If

                ' Loaded first (as VB6 does on the first reference to its controls), so its
                ' Form_Load does not clear the values set below when Show runs.
                VBLibrary.VB6Methods.Load6(f77PerfilEdita)
                ' On tab 1 with an activity group chosen, the editor is prefilled with that group
                ' only. On tab 2 it also gets the factor group, so a new entry starts under the
                ' current selection.
                If SSTab1.Tab = 1 And sCodGrupo <> "" Then
                    'Atribuindo o cód do grupo selecionado referente ao grupo de atividades
                    f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
                    'Atribuindo o nome do grupo selecionado referente ao grupo de atividades
                    f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo

                End If

                If SSTab1.Tab = 2 And sCodGrupoFator <> "" Then

                    'Cod grupo de atv e seu denominação.
                    f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
                    f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo
                    'Código Grupo fator e Denominação
                    f77PerfilEdita.lblCodGrupoFator.Caption = sCodGrupoFator
                    f77PerfilEdita.lblGrupofator.Caption = sCodGrpFtNome

                End If

                ' The editor is shown modally, so the lines below run only after it closes. They
                ' reload the grid of the current tab so new rows appear; from tab 0 the screen
                ' simply stays on tab 0.
                f77PerfilEdita.Show(1, Nothing)

                If SSTab1.Tab = 1 Then
                    Call sMontaGridCompetencias()
                ElseIf SSTab1.Tab = 2 Then
                    Call sMontaGridFatores()
                Else
                    SSTab1.Tab = 0
                End If


            Case "EXCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crExclui, 0) Then
                    Exit Sub
                End If

                ' Answering No leaves everything unchanged.
                If oErr.CR_ExibeErros(12, "", 292, "Confirmação", 1) = MsgBoxResult.No Then
                    Exit Sub
                End If
                Dim wXCompet As o76CargoCompet
                wXCompet = oCompet
                wXCompet.CodEmpresa = P_EmpCargo
                wXCompet.CodGrupo = sCodGrupo
                wXCompet.CodGrupoFator = sCodGrupoFator
                ' With pExc 0, only the group and factor-group codes are sent. pExc becomes 1,
                ' with CodFator, only on tab 2 after a factor row was clicked. GridFat_Click
                ' clears sCodFator first, so clicking an empty factor row keeps pExc at 0.
                wXCompet.pExc = 0
                If SSTab1.Tab = 2 And sCodFator <> "" Then
                    wXCompet.pExc = 1
                    wXCompet.CodFator = sCodFator
                End If
                wXCompet.Exclui()
                ' On success, the toolbar is reset through Cancel, the delete is audited with the
                ' activity group code, and the screen returns to tab 0. A nonzero Retorno does
                ' nothing further here.
                If wXCompet.Retorno = 0 Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                    oAudit.CR_Registra("Cargos-Competência/Exclui/Grupo: " & sCodGrupo)

                    SSTab1.Tab = 0
                End If
                wXCompet = Nothing


            Case "CANCELA"
                Call CRTBAR1.CR_SetBarra("1020201")

            Case "IMPRIME"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crImprime, 0) Then
                    Exit Sub
                End If


                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Logs the report manager on with the stored connection data before the filter and
                ' file name are set.
                Call Me.Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)


                ' Limits the report to the current company and to P_EmpCargo. For example, company
                ' 01 and cargo company 02 give {EMPRESA_DESCRITOR.dcrCodEmpresa} ='01' AND
                ' {EMPRESA_DESCRITOR.dcrCodEmpCargo}='02'.
                sFrmMontada = "{EMPRESA_DESCRITOR.dcrCodEmpresa} ='" & HSIS.CodEmpresa & "'"
                sFrmMontada = sFrmMontada & " AND {EMPRESA_DESCRITOR.dcrCodEmpCargo}='" & P_EmpCargo & "'"

                Me.Report1.SelectionFormula = sFrmMontada
                Me.Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)

                Me.Report1.ReportFileName = CR_f76MontaNomeExterno("rcccpt", False, 0)

                'Imprimindo o relatório
                If Not Me.Report1.Action(1) Then
                    ' When Action reports failure, the report manager's own error code and message
                    ' are shown instead of a runtime error.
                    Call oErr.CR_ExibeErros(Report1.CodErro, Me.Report1.MsgErro, CRErro80.CRIcone.ICONE_ERRO, "Impressão", 0)
                End If

                ' The error handler also resets the pointer, so a failed print does not leave the
                ' hourglass showing.
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select
        Exit Sub

L_ERR_Handler:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.CRIcone.ICONE_ERRO, "Operação", 0)

    End Sub
    Private Sub Form_Activate() Handles Me.Activate
        ' Reapplies the toolbar layout each time the form is activated.
        Call CRTBAR1.CR_SetBarra("102021")

    End Sub

    Private Sub Form_Load() Handles Me.Load
        Call setaHelpContextID(Me)

        'Usando o ícone do form MDI
        Me.Icon = CR77LibView.FMDI.Icon
        ' ALTERAR A COORDENAÇÃO DO FORM SE DIFERENTE DE 0
        Me.Top = 45
        Me.Left = 45
        Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        ' This privilege string is what CR_f76ChecaUsrPriv checks for include, delete and print.
        Me.lsUsrPrivInd = D_Priv.Competencias

        'Seta o objeto de grupo com conexão
        oCompet.BDConexao = HSIS.BDConexao
        ' oCompet and oGrpCrg need the connection before any MontaSet call, which is why these
        ' assignments come before the grid loads below.
        oCompet.BDClasse = HSIS.BDClasse

        oGrpCrg.BD = HSIS.BDConexao
        oGrpCrg.TipoBanco = HSIS.BDClasse

        ' Cria o relatório
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR_s77SetRPreviewDim(Report1, "Cargo X Competência")


        ' Headers and column layouts are built first, then sMostraGridAtv fills grGrade. Tabs 1
        ' and 2 stay disabled until a row is chosen.
        Call Me.sGrade()
        Call Me.sGrid()
        Call Me.sGridFat()
        Call sMostraGridAtv()

        Me.SSTab1.TabEnabled(1) = False
        Me.SSTab1.TabEnabled(2) = False
        Me.SSTab1.Tab = 0

    End Sub

    Private Sub sMostraGridAtv()
        On Error GoTo L_ERR_Handler
        'Parâmetros:       Nenhum
        'objetivo: MOSTRAR TODOS OS GRUPOS DE ATIVIDADE CADASTRADOS
        Dim wGrGrades As o76Grupos

        Dim nLinha As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Me.grGrade.Rows = 1
        'Calculando o Total de linhas da Grid de acordo com o tamanho dela e da fonte utilizada
        Me.grGrade.Rows = Me.grGrade.Height / 235
        wGrGrades = oGrpCrg
        wGrGrades.CodEmpresa = P_EmpCargo

        wGrGrades.TotalSet = True 'limita numero de linhas na conslta
        Call wGrGrades.MontaSet()

        ' A nonzero Retorno from MontaSet means nothing to show. The loop is skipped and the grid
        ' keeps only blank rows.
        If wGrGrades.Retorno = 0 Then
            nLinha = 1
            Do While wGrGrades.Retorno = 0
                Me.grGrade.Row = nLinha
                Me.grGrade.Col = 0
                Me.grGrade.ColAlignment(0) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
                Me.grGrade.Text = wGrGrades.CodGrupo
                Me.grGrade.Col = 1
                Me.grGrade.ColAlignment(1) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
                Me.grGrade.Text = wGrGrades.Denominacao

                nLinha = nLinha + 1
                ' Grows the grid one row at a time once data reaches the last row. With 10 rows,
                ' writing row 9 makes nLinha 10, which exceeds 9, so Rows becomes 11.
                If nLinha > grGrade.Rows - 1 Then
                    grGrade.Rows = nLinha + 1
                End If
                Call wGrGrades.LeProximo()
                Call VBLibrary.VB6Methods.DoEvents6()

            Loop
            wGrGrades = Nothing
        End If
L_EXIT:
        ' Runs on success, on an empty result and on error alike, since the handler resumes here.
        Call CRTBAR1.CR_SetBarra("1020201")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L_ERR_Handler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.CRIcone.ICONE_ERRO, "Exibição da Tela", 0)
        Resume L_EXIT

    End Sub

    Private Sub grGrade_Click() Handles grGrade.Click

        With grGrade
            .Col = 0
            ' A click on a blank row counts as deselection: the toolbar is reset through Cancel
            ' and no group is stored.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                Exit Sub

            End If

            'Exibindo o item selecionado e exibindo também o nome do grupo selecionado
            .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightAlways

            sCodGrupo = .Text
            .Col = 1
            sNomeGrupo = .Text

            Me.TxNomeGrupoAtv(0).Text = sCodGrupo & " - " & sNomeGrupo

            Me.TxNomeGrupoAtv(1).Text = sCodGrupo & " - " & sNomeGrupo
            'Montando o Grid referente ao grupo de competencia
            Call sMontaGridCompetencias()

            ' Selects the whole clicked row so the highlight spans both columns.
            .Col = 0
            .ColSel = .Cols - 1

        End With

    End Sub
    ''' <summary>
    ''' Lists the factor groups of sCodGrupo in Grid1 by querying oCompet with pTip 0. If nothing
    ''' comes back, tab 1 is disabled instead.
    ''' </summary>
    Private Sub sMontaGridCompetencias()
        On Error GoTo L_ERR_Handler

        Dim wCompet As o76CargoCompet
        Dim wNumLinha As Short

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Limpando o Grid
        Me.Grid1.Rows = 1

        'Associando a propriedade Rows da Grid Possibilitando a exibição das linhas preenchidas
        Me.Grid1.Rows = Me.Grid1.Height / 235
        'Associando CodEmpresa e CodGrupo utilizados na pesquisa
        oCompet.CodEmpresa = P_EmpCargo
        oCompet.CodGrupo = sCodGrupo
        oCompet.TotalSet = True
        oCompet.pTip = 0
        oCompet.MontaSet()
        'Verificando seTotalSet retornou vazio
        If oCompet.Retorno Then
            ' Any nonzero Retorno counts as empty. The grid stays cleared and the user cannot
            ' switch to tab 1.
            Me.SSTab1.TabEnabled(1) = False
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Me.SSTab1.TabEnabled(1) = True

        wNumLinha = 1

        wCompet = oCompet
        bCarregaCompet = True
        Do While wCompet.Retorno = 0

            Me.Grid1.Row = wNumLinha
            Me.Grid1.Col = 0
            Me.Grid1.ColAlignment(0) = VBLibrary.VBRUN.AlignmentConstants.vbCenter

            'CodGrupoFator
            Me.Grid1.Text = wCompet.CodGrupoFator
            Me.Grid1.Col = 1

            'Nomegrupo fator
            Me.Grid1.Text = oModObj.CR_f76GetNomeGrupoFator(wCompet.CodGrupoFator)

            wNumLinha = wNumLinha + 1
            If wNumLinha > Grid1.Rows - 1 Then

                Grid1.Rows = wNumLinha + 1
            End If

            'Lendo a próxima linha no set:------------------------------------------/
            Call wCompet.LeProximo()
            Call VBLibrary.VB6Methods.DoEvents6()

        Loop

        'destruido o Obj
        wCompet = Nothing
' bCarregaCompet is also cleared on the error path, so a failed load does not leave Grid1 ignoring
' clicks.
L_EXIT:
        bCarregaCompet = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L_ERR_Handler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.CRIcone.ICONE_ERRO, "Exibição da Tela", 0)
        Resume L_EXIT

    End Sub
    Private Sub Grid1_Click() Handles Grid1.Click
        If bCarregaCompet Then Exit Sub

        With Me.Grid1

            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
                Exit Sub

            End If

            'Exibindo o item selecionado e exibindo também o nome do grupo selecionado
            .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightAlways

            sCodGrupoFator = .Text 'Captura o cód grupo de fator
            .Col = 1
            sCodGrpFtNome = .Text 'captura o nome do grupo de fator.
            'Nome do Grupo do rel tela. 

            Me.TxNomeGrupoCompet.Text = sCodGrupoFator & " - " & sCodGrpFtNome

            Call sMontaGridFatores()


            Call CRTBAR1.CR_SetBarra("2010102")
            .Col = 0
            .ColSel = .Cols - 1
        End With

    End Sub

    ''' <summary>
    ''' Lists the factors of sCodGrupo and sCodGrupoFator in GridFat by querying oCompet with pTip
    ''' 1. On an empty set it returns without changing whether tab 2 is enabled.
    ''' </summary>
    Private Sub sMontaGridFatores()
        On Error GoTo L_ERR_Handler

        Dim wCompet As o76CargoCompet
        Dim wNumLinha As Short


        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        'Limpando o Grid
        Me.GridFat.Rows = 1

        'Associando a propriedade Rows da Grid Possibilitando a exibição das linhas preenchidas
        Me.GridFat.Rows = Me.GridFat.Height / 235
        'Associando CodEmpresa e CodGrupo utilizados na pesquisa
        oCompet.CodEmpresa = P_EmpCargo
        oCompet.CodGrupo = sCodGrupo
        oCompet.CodGrupoFator = sCodGrupoFator
        ' Cleared so no factor code left on oCompet by an earlier delete is passed into this
        ' query.
        oCompet.CodFator = ""

        oCompet.pTip = 1
        oCompet.MontaSet()
        'Verificando seTotalSet retornou vazio
        If oCompet.Retorno Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub

        End If

        Me.SSTab1.TabEnabled(2) = True

        wNumLinha = 1
        wCompet = oCompet
        Do While wCompet.Retorno = 0
            Me.GridFat.Row = wNumLinha
            Me.GridFat.Col = 0
            Me.GridFat.ColAlignment(0) = VBLibrary.VBRUN.AlignmentConstants.vbCenter

            'CodFator
            Me.GridFat.Text = wCompet.CodFator
            Me.GridFat.Col = 1
            ' Each row's description comes from a separate query through fGetDescrFator, and is
            ' blank when the factor is not found.
            Me.GridFat.Text = Me.fGetDescrFator(wCompet.CodGrupoFator, (wCompet.CodFator))

            Me.GridFat.Col = 2
            Me.GridFat.Text = wCompet.OrdemGrau


            wNumLinha = wNumLinha + 1


            If wNumLinha > GridFat.Rows - 1 Then

                GridFat.Rows = wNumLinha + 1
            End If
            'Lendo a próxima linha no set:------------------------------------------/

            Call wCompet.LeProximo()
            Call VBLibrary.VB6Methods.DoEvents6()

        Loop
        'destruido o Obj
        wCompet = Nothing

L_EXIT:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L_ERR_Handler:
        Call oErr.CR_ExibeErros(Err.Number, Err.Description, CRErro80.CRIcone.ICONE_ERRO, "Exibição da Tela - sMontaGridFatores", 0)
        Resume L_EXIT

    End Sub

    ''' <summary>
    ''' Reads DenominacaoFator from CAD_FATOR for one factor group and factor code through a
    ''' parameterized command. It returns an empty string when no row matches, when the column is
    ''' null, or on any error, since the handler only resumes to cleanup.
    ''' </summary>
    Public Function fGetDescrFator(ByVal pCodGrupo As String, ByVal pCdFator As String) As String
        On Error GoTo L_ERR_Handler

        Dim ws As String
        Dim rs As ADODB.Recordset
        Dim cmd As ADODB.Command
        Dim wtexto As String = ""

        fGetDescrFator = ""

        ws = "SELECT * FROM CAD_FATOR "
        ws = ws & " WHERE CodGrupoFator=?"
        ws = ws & " AND CodFator=?"

        cmd = New ADODB.Command
        cmd.ActiveConnection = HSIS.BDConexao
        cmd.CommandText = ws
        ' Concatenating an empty string turns a Nothing argument into an empty string before it is
        ' bound as a varchar parameter of up to 255 characters.
        cmd.Parameters.Append(cmd.CreateParameter("CodGrupoFator", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pCodGrupo & ""))
        cmd.Parameters.Append(cmd.CreateParameter("CodFator", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, pCdFator & ""))

        rs = cmd.Execute()

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("DenominacaoFator").Value) Then
                wtexto = rs.Fields("DenominacaoFator").Value
            End If
            fGetDescrFator = wtexto & ""
        End If
L_EXIT:
        ' The recordset is closed on both the success and error paths.
        D_FechaRecordset(rs)
        rs = Nothing
        Exit Function

L_ERR_Handler:
        Resume L_EXIT
    End Function
    ''' <summary>
    ''' Builds grGrade's two columns and header row. The later data load recomputes Rows with its
    ''' own divisor.
    ''' </summary>
    Sub sGrade()
        With Me.grGrade
            Call .Clear()
            Me.grGrade.Cols = 2
            'Calculando o número de linhas do Grid de acordo com o tamanho da propriedade Height
            Me.grGrade.Rows = Me.grGrade.Height / 230


            Me.grGrade.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            Me.grGrade.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            Me.grGrade.ColWidth(0) = 1095 'Código
            Me.grGrade.ColWidth(1) = Me.grGrade.Width - 1400 'Nome

            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Denominação"
        End With

    End Sub
    ''' <summary>
    ''' Resets Grid1 to its empty two-column layout. SSTab1_Click also calls it to clear the grid
    ''' when returning to tab 0.
    ''' </summary>
    Sub sGrid()
        With Me.Grid1
            Call Me.Grid1.Clear()
            Me.Grid1.Cols = 2
            Me.Grid1.Rows = Me.Grid1.Height / 230

            Me.Grid1.FixedAlignment(0) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
            Me.Grid1.FixedAlignment(1) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
            Me.Grid1.ColWidth(0) = 1500 'Grupo
            Me.Grid1.ColWidth(1) = 6800 'Nome

            .Row = 0
            .Col = 0
            .Text = "Grupo Atv"
            .Col = 1
            .Text = "Descr. do Fator"
        End With

    End Sub

    ''' <summary>
    ''' Resets GridFat to its empty three-column layout. It is called from Form_Load and from both
    ''' branches of SSTab1_Click.
    ''' </summary>
    Sub sGridFat()
        With Me.GridFat
            Call Me.GridFat.Clear()

            Me.GridFat.Cols = 3
            Me.GridFat.Rows = Me.GridFat.Height / 230

            Me.GridFat.FixedAlignment(0) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
            Me.GridFat.FixedAlignment(1) = VBLibrary.VBRUN.AlignmentConstants.vbCenter
            Me.GridFat.FixedAlignment(2) = VBLibrary.VBRUN.AlignmentConstants.vbCenter

            Me.GridFat.ColWidth(0) = 1200 'Código 
            Me.GridFat.ColWidth(1) = 6000 'Nome 
            Me.GridFat.ColWidth(2) = 900 'grau

            .Row = 0
            .Col = 0
            .Text = "Cód. Fator"
            .Col = 1
            .Text = "Descr. do Fator"
            .Col = 2
            .Text = "Grau"
        End With
    End Sub
    ''' <summary>
    ''' Fills the factor and grade descriptions for the selected row. Both are looked up by factor
    ''' group, factor code and the grade text in column 2.
    ''' </summary>
    Private Sub GridFat_Click() Handles GridFat.Click

        sCodFator = ""


        If GridFat.TextMatrix(GridFat.RowSel, 0) <> "" Then
            Call CRTBAR1.CR_SetBarra("2010102")

            sCodFator = GridFat.TextMatrix(GridFat.RowSel, 0)
            TxDescFator.Text = oModObj.CR_f76GetDescrFator(sCodGrupoFator, sCodFator, GridFat.TextMatrix(GridFat.RowSel, 2))
            TxDescGrau.Text = oModObj.CR_f76GetDescrGrau(sCodGrupoFator, sCodFator, GridFat.TextMatrix(GridFat.RowSel, 2))
            GridFat.Col = 0
            GridFat.ColSel = GridFat.Cols - 1
        End If
    End Sub

    ''' <summary>
    ''' Opens the editor prefilled with the double-clicked factor row and its parent groups. After
    ''' the modal editor closes, the screen goes back to tab 0 instead of refreshing the factor
    ''' grid.
    ''' </summary>
    Private Sub GridFat_DblClick() Handles GridFat.DblClick
        sCodFator = ""
        If GridFat.TextMatrix(GridFat.RowSel, 0) <> "" Then
            VBLibrary.VB6Methods.Load6(f77PerfilEdita)
            f77PerfilEdita.lblCodGrupoAtv.Caption = sCodGrupo
            f77PerfilEdita.lblGrupoAtv.Caption = sNomeGrupo
            f77PerfilEdita.lblCodGrupoFator.Caption = sCodGrupoFator
            f77PerfilEdita.lblGrupofator.Caption = sCodGrpFtNome
            f77PerfilEdita.txCdFator.Text = GridFat.TextMatrix(GridFat.RowSel, 0)
            f77PerfilEdita.lblFator.Caption = GridFat.TextMatrix(GridFat.RowSel, 1)
            f77PerfilEdita.txGrau.Text = GridFat.TextMatrix(GridFat.RowSel, 2)

            f77PerfilEdita.Show(1, Nothing)
            SSTab1.Tab = 0
        End If

    End Sub


    ''' <summary>
    ''' Choosing tab 0 clears the activity group, empties both detail grids, disables their tabs and
    ''' resets the toolbar. Choosing tab 1 clears the factor selection and its descriptions and
    ''' disables tab 2. Tab 2 needs no action here.
    ''' </summary>
    Private Sub SSTab1_Click(ByRef PreviousTab As Short) Handles SSTab1.Click

        If SSTab1.Tab = 0 Then
            sCodGrupo = ""
            sNomeGrupo = ""

            sGrid()
            sGridFat()

            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crCancela)
            Exit Sub
        End If

        If SSTab1.Tab = 1 Then
            sCodFator = ""
            TxDescGrau.Text = ""
            TxDescFator.Text = ""

            sGridFat()

            SSTab1.TabEnabled(2) = False
        End If


    End Sub

End Class
