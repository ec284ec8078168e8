Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB

Partial Friend Class f77CargoDescricaoNovo
    Inherits VBLibrary.VB6Form

    Private Sub CRTBAR2_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR2.Clicado

        ' Any failure in the steps below jumps to L6. The message is shown there, then L5 puts the
        ' mouse pointer back.
        On Error GoTo L6

        Select Case button.Key
            Case "SAI"
                ' This leaves before L5, so the pointer is not reset here.
                SSTab1.Tab = 0
                Exit Sub
            Case "INCLUI"
                'Check access rights of the current user
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_INC, 0) Then
                    Exit Sub
                End If
                'habitlita Tela de Lotacao/Local
                'prioridade maax pra digitacao
                frUnidade.Enabled = True
                cbFilial.Enabled = True
                cmdPList(2).Enabled = True
                txCodLotacao.Text = ""
                lblNomeLotacao.Caption = ""
                txDescrLocal.Text = ""
                txCodLotacao.Enabled = True
                'posiciona cursor na 1a UI (campo filial)
                cbFilial.SetFocus()
                ' Mode 1 marks an inclusion. SALVA and CANCELA both check it.
                lfModoEdicaoL = 1
                sSetBotoesEdit(True)
            Case "SALVA"
                'Check access rights of the current user
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, If(lfModoEdicaoL = 1, PRIV_INC, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao), 0) Then
                    Exit Sub
                End If

                ' The lotação code, its name and the local text are checked only when including.
                ' When editing, the save reuses sCodLotacao from the record last shown.
                If lfModoEdicaoL = 1 Then
                    If Trim(txCodLotacao.Text) = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        cmdPList(2).SetFocus()
                        Exit Sub
                    End If

                    ' An empty name means the lotação code was not found.
                    lblNomeLotacao.Caption = oModObj.CR_fGetNomeLotacao(P_EmpLotac, txCodLotacao.Text)

                    If lblNomeLotacao.Caption = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        cmdPList(2).SetFocus()
                        Exit Sub
                    End If

                    sCodLotacao = txCodLotacao.Text

                    'Code to check whether the mandatory field has been filled or not
                    If Trim(txDescrLocal.Text) = "" Then
                        oErr.CR_Msg(24, 16, "Crítica")
                        txDescrLocal.SetFocus()
                        Exit Sub
                    End If
                End If
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oCesLtLoc
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .CodCargo = txCodigo.Text
                    ' The text is stored as nine 250-character slices, so anything past 2,250
                    ' characters is dropped. Mid returns an empty string once the start passes the
                    ' end, so a 600-character text fills slice 1 (1–250), slice 2 (251–500) and
                    ' slice 3 (501–600), and slices 4 to 9 stay empty.
                    .DescricaoLocal1 = VB.Left(txDescrLocal.Text, 250)
                    .DescricaoLocal2 = Mid(txDescrLocal.Text, 251, 250)
                    .DescricaoLocal3 = Mid(txDescrLocal.Text, 501, 250)
                    .DescricaoLocal4 = Mid(txDescrLocal.Text, 751, 250)
                    .DescricaoLocal5 = Mid(txDescrLocal.Text, 1001, 250)
                    .DescricaoLocal6 = Mid(txDescrLocal.Text, 1251, 250)
                    .DescricaoLocal7 = Mid(txDescrLocal.Text, 1501, 250)
                    .DescricaoLocal8 = Mid(txDescrLocal.Text, 1751, 250)
                    .DescricaoLocal9 = Mid(txDescrLocal.Text, 2001, 250)
                    .BuscaChave()
                    .Salva(lfModoEdicaoL)
                    ' Return codes above 2 show the message for that code. Codes 1 and 2 show
                    ' nothing and are not audited. Only 0 audits and reloads the grid and screen.
                    Select Case .Retorno
                        Case Is > 2
                            oErr.CR_Msg(.Retorno, 16, "Inclusão")
                        Case 0
                            ' With mode 1, branch 3 and lotação A10 this records "Descrição
                            ' Lotações/IncluiFilial/Lotac.:3/A10". Any other mode writes "Edita"
                            ' in place of "Inclui".
                            oAudit.CR_Registra("Descrição Lotações/" + If(lfModoEdicaoL = 1, "Inclui", "Edita") + "Filial/Lotac.:" + CStr(iNroFilial) + "/" + sCodLotacao)

                            'recarrega Grid e show Tela
                            sCarregaUnidades()
                            ' The grid is reloaded before the screen so that both show the saved
                            ' record.
                            sMostraTelaL()
                            ' Edit mode on the toolbar ends only when the save succeeded.
                            sSetBotoesEdit(False)

                    End Select
                End With
            Case "EXCLUI"
                'Check access rights of the current user
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_EXC, 0) Then
                    Exit Sub
                End If
                'Display a confirmation message
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                CRTBAR2.CR_SetBotao(CRTB_EXCLUI, CRTB_DESAB)
                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oCesLtLoc
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodLotacao = sCodLotacao
                    .CodCargo = txCodigo.Text
                    .Exclui()
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Descrição Lotações/Exclui/Filial/Lotac.:" + CStr(iNroFilial) + "/" + sCodLotacao)
                        sCarregaUnidades()
                        sLimpaTelaL()
                    End If
                End With
            Case "CANCELA"
                'pra nao apagar nada, no modo Inclus N mostra a tela INICIAL
                If lfModoEdicaoL <> 1 Then
                    sMostraTelaL()
                Else
                    sLimpaTelaL()
                End If
                sSetBotoesEdit(False)
                ' Leaving mode 1 means the next SALVA skips the lotação checks until INCLUI sets
                ' it again.
                lfModoEdicaoL = False
        End Select

L5:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L6:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L5

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Dim lConn As Connection

        'Used to show the help file during runtime of application
        setaHelpContextID(Me)

        Icon = FMDI.Icon

        Top = 45
        Left = 45

        'Specify to the CRTBAR control the title to be displayed
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0")

        CRTBAR2.CR_SetBotao(CRTB_SAI, CRTB_PADRAO)


        'Check access rights of the current user
        'Get user's privilege indicator for the form's resources from the db
        If HSIS.NroModulo = 15 Then
            lsUsrPrivInd = D_DES.D_Priv.CargoDescr
        Else
            lsUsrPrivInd = ""
        End If

        frEdicao.Top = 5500
        frEdicao.Left = 2700
        SSTab1.Tab = 0
        SSTab1.Enabled = False

        iOperacao = 0

        'Code to initialize the label with space in the beginning of the form
        lblGrupoFatores.Caption = ""

        'inicializa objeto de BD
        With oCrgDesc
            .TipoBanco = HSIS.BDClasse
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
        End With

        'init objeto COMPET
        With oCrgCompet
            .BDClasse = HSIS.BDClasse
            lConn = .BDConexao
            SetaConexao(lConn)
            .BDConexao = lConn
        End With

        'init objeto REQUIS
        With oReqCargo
            .BDClasse = HSIS.BDClasse
            lConn = .BDConexao
            SetaConexao(lConn)
            .BDConexao = lConn
        End With

        'init objeto HABIL POR CARGO
        With oHabil
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
            .TipoBanco = HSIS.BDClasse
        End With

        'DO AGORA EM DIANTE, INIC OBJS P L DE LOTACOES
        'init objeto COMPET
        With oCompet
            lConn = .BDConexao
            SetaConexao(lConn)
            .BDConexao = lConn
            .BDClasse = HSIS.BDClasse
        End With

        With PL1
            .DBClasse = HSIS.BDClasse
            lConn = .DBConexao
            SetaConexao(lConn)
            .DBConexao = lConn
        End With

        oModObj.CR_fGetMascEdicao(11, "global", sCBOmask, sCBOFormat)
        D_DES.D_crgCboFormat = sCBOFormat

        opDescr(0).Value = True

        'Grid para Descricao Detalhada pra Customer CST0015
        'caso especial
        If HSIS.CustomID = "CST0015" Then
            'Para CST0015, exibe as opcoes de descricao
            'O padrao eh Detalhada
            opDescr(0).Visible = True
            opDescr(1).Visible = True
        Else
            opDescr(0).Visible = False
            opDescr(1).Visible = False
        End If

        'chamada pra criar cabec GRID
        sGridEssenciais()

        'chamada pra criar cabec Grid 1 fatores especificos
        sGridEspecificas()

        'init TB2
        'Specify to the CRTBAR control the title to be displayed
        CRTBAR2.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR2.CR_SetBarra("1222200")

        'SEGUNDA PARTE - EMPRESA/LOTACAO
        With oCesLtLoc
            lConn = .BD
            SetaConexao(lConn)
            .BD = lConn
            .TipoBanco = HSIS.BDClasse
        End With

        lblNomeLotacao.Caption = ""
        ' This is raised while the branch combo is filled and lowered after.
        lfLoadingL = True
        lfModoEdicaoL = False

        oModObj.CR_sCarregaFiliais(cbFilial, 2)

        lfLoadingL = False

        'Code to set the visibility of the knowledge tab based on custom ID
        Select Case HSIS.CustomID
            Case "CST0074"
                SSTab1.TabVisible(4) = True
                'A aba de conhecimento somente deve ser liberada atraves dos botoes na consulta
                SSTab1.TabEnabled(4) = False
            Case Else
                SSTab1.TabVisible(4) = False
                'A aba de conhecimento somente deve ser liberada atraves dos botoes na consulta
                SSTab1.TabEnabled(4) = False
        End Select

        'Code to check whether the label has to be visible or not based on the customid
        Select Case HSIS.CustomID
            Case "CST0086"
                lblPapel.Visible = True
                txPapel.Visible = True
            Case Else
                lblPapel.Visible = False
                txPapel.Visible = False
        End Select

        ZOrder(0)

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        On Error Resume Next

        ' Save is enabled only while there are unsaved changes. A Yes answer cancels the unload
        ' and triggers Save. Any other answer lets the form close without saving.
        If CRTBAR1.CR_BotaoAtivo(CRTB_SALVA) Then

            If oErr.CR_ExibeErros(1, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
                Cancel = True : CRTBAR1.CR_ClicaBotao(CRTB_SALVA)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload

        On Error Resume Next

    End Sub

    Private Sub sMostraTela()

        On Error GoTo L4

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        sLimpaTela()

        ' In consult mode the job picker and date stay disabled.
        If mModoConsulta = True Then
            cmdPList(0).Enabled = False
            txeData.Enabled = False
        End If

        SSTab1.Enabled = True

        sBuscaDadosCargo()

        lfLoading = True

        With oCrgDesc
            .CodEmpresa = P_EmpCargo
            .CodCargo = txCodigo.Text
            .MontaSet()
            Select Case .Retorno
                Case 0
                    'CPCargo encontrado, Exibe Dados encontrados
                    txeData.Text = VBLibrary.VB6Methods.Format6(.DataDescricao, "dd/mm/yyyy", 0, 0)
                    ' The summary is held in seven fields and the requirements in four. They are
                    ' joined in field order.
                    txDescrSum.Text = .DescrSumaria & .DescrSumaria1 & .DescrSumaria2 & .DescrSumaria3 & .DescrSumaria4 & .DescrSumaria5 & .DescrSumaria6
                    txPapel.Text = .Papel
                    'Requisitos
                    txDescrReq.Text = .DescrRequis1 & .DescrRequis2 & .DescrRequis3 & .DescrRequis4
                    txDescrDet.Text = .DescrDetalhada
                    'Grid Fatores
                    TxPontosEsp.Text = CStr(.Pontuacao)
                    TxPontosEssen.Text = CStr(.Pontuacao)

                    sGrupoFatores = .GrupoFatores
                    ' When the description row has no factor group, the group is taken from the
                    ' competence record of sGrupo. If that lookup fails too, the group stays
                    ' empty.
                    If sGrupoFatores = "" Then
                        'SE esta vazio na tabela de DESCR sacar pela tabela COMPqUE
                        'proc de Competencia por sGrupo
                        With oCompet
                            .CodEmpresa = P_EmpCargo
                            .CodGrupo = sGrupo
                            .TotalSet = True
                            .pTip = 0
                            .MontaSet()
                            If .Retorno = 0 Then
                                sGrupoFatores = .CodGrupoFator
                            End If
                        End With
                    End If

                    SSTab1.TabEnabled(1) = True
                    SSTab1.TabEnabled(2) = True
                    SSTab1.TabEnabled(3) = True

                    'Code to display the details of knowledge
                    If SSTab1.TabVisible(4) Then
                        ' A new object is created on every display, so no result set from an
                        ' earlier job is reused.
                        Me.o77CES_CONHECIMENTO = New o77CES_CONHECIMENTO()
                        With Me.o77CES_CONHECIMENTO
                            'inicializa conexao BD
                            SetaConexao(.BDConexao)
                            .BDClasse = HSIS.BDClasse

                            'Seta valores de busca
                            .P_EmpCargo = P_EmpCargo
                            .CodCargo = txCodigo.Text

                            .MontaSet()

                            'Verifica resultado (caso nao exista, permanecera tela branco)
                            Select Case .Retorno
                                Case 0
                                    'entra no Loop de carregagmento da msg descritiva
                                    Do Until .Retorno <> 0
                                        txtTipoConhecimento(.TipoConhecimento).AppendText(.TextoSequencia)
                                        .LeProximo()
                                    Loop
                            End Select
                        End With
                        'SeTa abas para conhecimentos
                        SSTab1.TabEnabled(4) = True
                    End If
                    'Seta botoes pra modo Consulta e sai!
                    'boto de modo de edicao flag
                    liModoEdicao = 0
                    'sets TB1 mas nao tora bottao salva
                    CRTBAR1.CR_SetBarra("0002201")

                Case 1
                    'SE cargo nao encontrato em cpcargo, entao nao existe em crgdescr
                    'boto de modo de edicao flag
                    liModoEdicao = 1
                    ' Nothing of the previous job's factors carries over to this one.
                    sGrupoFatores = ""
                    txCodGrupoFatores.Text = ""
                    lblGrupoFatores.Caption = ""
                    TxPontosEsp.Text = ""
                    TxPontosEssen.Text = ""
                    SSTab1.TabEnabled(1) = False
                    SSTab1.TabEnabled(2) = False
                    SSTab1.TabEnabled(3) = False
                    'Code to check whether the tabs have to be enabled or disabled based on the customid
                    If SSTab1.TabVisible(4) Then
                        SSTab1.TabEnabled(4) = False
                    End If

                    'sets TB1
                    CRTBAR1.CR_SetBarra("0002201")

            End Select
        End With

        SSTab1.Tab = 0

L3:

        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
L4:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L3

    End Sub

    Private Sub sMostraTelaL()

        On Error Resume Next

        Dim liloop As Short

        With oCesLtLoc
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = iNroFilial
            .CodLotacao = sCodLotacao
            .CodCargo = txCodigo.Text
            .TotalSet = False
            .MontaSet(P_EmpLotac)
            Select Case .Retorno
                Case 0

                    'lock events mientras estoy mostrando Tela
                    lfLoadingL = True
                    'habilita/armenta Tela DETALHADA
                    'seleciona papeis (na ListBox)
                    frUnidade.Enabled = True

                    ' If no branch matches iNroFilial, the combo keeps its current selection.
                    For liloop = 0 To cbFilial.ListCount - 1
                        If CShort(cbFilial.ItemData(liloop)) = iNroFilial Then
                            cbFilial.ListIndex = liloop
                            Exit For
                        End If
                    Next liloop

                    txCodLotacao.Text = sCodLotacao
                    lblNomeLotacao.Caption = .LDenominacao
                    ' The nine slices are joined back in the same order they were cut in SALVA.
                    ' Both places must keep the same field order or the text comes back shuffled.
                    txDescrLocal.Text = .DescricaoLocal1 & .DescricaoLocal2 & .DescricaoLocal3
                    txDescrLocal.AppendText(.DescricaoLocal4 & .DescricaoLocal5 & .DescricaoLocal6 & .DescricaoLocal7)
                    txDescrLocal.AppendText(.DescricaoLocal8 & .DescricaoLocal9)
                    'aterra cursor
                    cbFilial.Enabled = False
                    cmdPList(2).Enabled = False
                    txCodLotacao.Enabled = False
                    'sets botao de modo EDICAO
                    CRTBAR2.CR_SetBotao(CRTB_EXCLUI, CRTB_ENAB)
                    'reativa eventos
                    lfLoadingL = False
                Case Else
                    'caso nao tenha lotac detalhe, limpar Tela
                    sLimpaTelaL()
            End Select

        End With
    End Sub

    Private Sub sLimpaTela()

        ' This is raised while fields are reset, so resetting optExige below does not enable Save
        ' through optExige_Click.
        lfLoading = True
        ' Operation 0 clears the whole description. Any other value clears only the factor edit
        ' fields.
        If iOperacao = 0 Then

            D_DES.D_crgCodCargo = ""
            lblCargo.Caption = ""

            'Descricao Sumaria
            txeData.Text = ""
            txDescrSum.Text = ""

            'Descricao Detalhada
            txDescrDet.Text = ""
            txDescrReq.Text = ""

            'Descricao Essenciais / Especificas
            lblGrupo.Caption = ""
            lblClasse.Caption = ""

            lblCBO.Caption = ""


            Dim k As Short
            For k = 1 To 3
                ' Only knowledge boxes 1 to 3 are cleared. sMostraTela appends to them, so they
                ' must be empty before it loads.
                txtTipoConhecimento(k).Text = ""
            Next k

            txPapel.Text = ""

            'disables tabs
            SSTab1.TabEnabled(1) = False
            SSTab1.TabEnabled(2) = False
            SSTab1.TabEnabled(3) = False
        Else
            txFator.Text = ""
            txDescFator.Text = ""
            txNroGrau.Text = ""
            txPeso.Text = ""
            TxGapAceito.Text = ""
            txPontosGrau.Text = ""
            optExige(0).Value = True
        End If

        lfLoading = False

    End Sub

    Private Sub GridEspecificas_Click() Handles GridEspecificas.Click

        With GridEspecificas
            'codigo pra seleciona linha toda
            If .get_TextMatrix(.RowSel, 0) = "" Then
                'caso nao tenha Coluns setadas explicitamente...
                CRTBAR1.CR_ClicaBotao(CRTB_CANCELA)
                TxDescFatorEsp.Text = ""
                TxDescGrauEsp.Text = ""
            Else
                ' Grid columns used are 0 = group code, 1 = group name, 2 = factor, 5 = grade. The
                ' selection spans columns 0 to 8.
                TxDescFatorEsp.Text = oModObj.CR_f76GetDescrFator(.get_TextMatrix(.RowSel, 0), .get_TextMatrix(.RowSel, 2), .get_TextMatrix(.RowSel, 5))
                TxDescGrauEsp.Text = oModObj.CR_f76GetDescrGrau(.get_TextMatrix(.RowSel, 0), .get_TextMatrix(.RowSel, 2), .get_TextMatrix(.RowSel, 5))
                sGrupoFatores = .get_TextMatrix(.RowSel, 0)
                txCodGrupoFatores.Text = .get_TextMatrix(.RowSel, 0)
                lblGrupoFatores.Caption = .get_TextMatrix(.RowSel, 1)
                txFator.Text = .get_TextMatrix(.RowSel, 2)
                txNroGrau.Text = .get_TextMatrix(.RowSel, 5)

                'sets TB1
                If mModoConsulta = False Then CRTBAR1.CR_SetBarra("201212")
                .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
                .Col = 0
                .ColSel = 8

                .Refresh()

            End If

        End With
    End Sub

    Private Sub sLimpaTelaL()

        lfLoadingL = True
        txCodLotacao.Text = ""
        lblNomeLotacao.Caption = ""
        txDescrLocal.Text = ""
        frUnidade.Enabled = False

        CRTBAR2.CR_SetBotao(CRTB_EXCLUI, CRTB_DESAB)
        lfLoadingL = False

    End Sub

    Private Sub sSetBotoesEdit(ByVal pModo As Boolean)

        If pModo = True Then
            CRTBAR2.CR_SetBotao(CRTB_SALVA, CRTB_ENAB)
            CRTBAR2.CR_SetBotao(CRTB_CANCELA, CRTB_ENAB)
            CRTBAR2.CR_SetBotao(CRTB_INCLUI, CRTB_DESAB)
        Else
            CRTBAR2.CR_SetBotao(CRTB_SALVA, CRTB_DESAB)
            CRTBAR2.CR_SetBotao(CRTB_CANCELA, CRTB_DESAB)
            CRTBAR2.CR_SetBotao(CRTB_INCLUI, CRTB_ENAB)
        End If

    End Sub

    Private Sub GridEspecificas_DblClick() Handles GridEspecificas.DblClick

        'Check whether consultation mode
        If mModoConsulta Then Exit Sub
        With GridEspecificas
            ' Setting the column makes .Text read the factor column of the current row. A row with
            ' no factor cannot be edited.
            .Col = 2

            'NAO ALTERAR QUANDO nao existir fator
            If .Text = "" Then Exit Sub

            'Check access rights of the current user
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_INC, 0) Then
                Exit Sub
            End If

            'Seta variaveis de Codigos de Grupo Fat e Fator
            'Variavels usadas pra iniciar AddItem na alterar dados do form
            sGrupoFatores = .get_TextMatrix(.RowSel, 0)
            txCodGrupoFatores.Text = .get_TextMatrix(.RowSel, 0)
            lblGrupoFatores.Caption = .get_TextMatrix(.RowSel, 1)
            txFator.Text = .get_TextMatrix(.RowSel, 2)
            txNroGrau.Text = .get_TextMatrix(.RowSel, 5)

            ' The fields are filled before Alter is clicked so that its handler finds them set.
            CRTBAR1.CR_ClicaBotao(CRTB_ALTERA)

            .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
            .Col = 0
            .ColSel = 8
        End With

    End Sub

    Private Sub GridEssenciais_Click() Handles GridEssenciais.Click

        With GridEssenciais
            'codigo pra seleciona linha toda
            If .get_TextMatrix(.RowSel, 0) = "" Then 'caso nao tenha Coluns setadas explicitamente...
                CRTBAR1.CR_ClicaBotao(CRTB_CANCELA)
                TxDescFatorEssen.Text = ""
                TxDescGrauEssen.Text = ""
            Else
                TxDescFatorEssen.Text = oModObj.CR_f76GetDescrFator(.get_TextMatrix(.RowSel, 0), .get_TextMatrix(.RowSel, 2), .get_TextMatrix(.RowSel, 5))
                TxDescGrauEssen.Text = oModObj.CR_f76GetDescrGrau(.get_TextMatrix(.RowSel, 0), .get_TextMatrix(.RowSel, 2), .get_TextMatrix(.RowSel, 5))
                sGrupoFatores = .get_TextMatrix(.RowSel, 0)
                txCodGrupoFatores.Text = .get_TextMatrix(.RowSel, 0)
                lblGrupoFatores.Caption = .get_TextMatrix(.RowSel, 1)
                txFator.Text = .get_TextMatrix(.RowSel, 2)
                txNroGrau.Text = .get_TextMatrix(.RowSel, 5)

                'sets TB1
                If mModoConsulta = False Then CRTBAR1.CR_SetBarra("201212")

                .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
                .Col = 0
                .ColSel = 8
                'Refresh added to avoid a quad by quad refresh
                .Refresh()
            End If

        End With
    End Sub

    Private Sub GridEssenciais_DblClick() Handles GridEssenciais.DblClick

        'Check whether consultation mode
        If mModoConsulta Then Exit Sub
        With GridEssenciais

            'Check whether fator essencial exists
            .Col = 2

            If .Text = "" Then Exit Sub
            'Check access rights of the current user
            If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, PRIV_INC, 0) Then
                Exit Sub
            End If

            'Seta variaveis de Codigos de Grupo Fat e Fator
            'Variavels usadas pra iniciar AddItem na alterar dados do form
            sGrupoFatores = .get_TextMatrix(.RowSel, 0)
            txCodGrupoFatores.Text = .get_TextMatrix(.RowSel, 0)
            lblGrupoFatores.Caption = .get_TextMatrix(.RowSel, 1)
            txFator.Text = .get_TextMatrix(.RowSel, 2)
            txNroGrau.Text = .get_TextMatrix(.RowSel, 5)

            ' The fields are filled before Alter is clicked so that its handler finds them set.
            CRTBAR1.CR_ClicaBotao(CRTB_ALTERA)

            .HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightWithFocus
            .Col = 0
            .ColSel = 8
        End With

    End Sub

    Private Sub opDescr_Click(ByRef Index As Short)

        If Index = 0 Then ' FUNCAO
            txDescrReq.Visible = False
            txDescrDet.Visible = True
            lblDescr.Caption = "Descrição Detalhada"
        Else
            txDescrReq.Visible = True
            txDescrDet.Visible = False
            lblDescr.Caption = "Descrição Requisitos"
        End If

    End Sub

    Private Sub optExige_Click(ByRef Index As Short)

        ' Changes made while loading or in consult mode do not enable Save.
        If lfLoading Or mModoConsulta Then Exit Sub
        'Habilita Botoes na Barra
        CRTBAR1.CR_SetBotao(CRTB_SALVA, CRTB_ENAB)
        CRTBAR1.CR_SetBotao(CRTB_CANCELA, CRTB_ENAB)
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' Index 0 is the job list, 1 the factor group list, and any other index the lotação list.
        ' A cancelled pick changes nothing but the pointer.
        If Status = True Then
            If Indice = 0 Then
                txCodigo.Text = CStr(PL1.Retorno1)
                lblCargo.Caption = PL1.Retorno2
                'carga campos
                sMostraTela()
            ElseIf Indice = 1 Then
                sGrupoFatores = CStr(PL1.Retorno1)
                txCodGrupoFatores.Text = sGrupoFatores
                With D_DES.oFator
                    .CR_CodGrupoFator = sGrupoFatores
                    lblGrupoFatores.Caption = .CR_GetNomeGrupo()
                End With
            Else
                'Se for PLista de filiais
                txCodLotacao.Text = CStr(PL1.Retorno1)
                lblNomeLotacao.Caption = PL1.Retorno2
                sCodLotacao = CStr(PL1.Retorno1)
            End If
        End If

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

End Class
