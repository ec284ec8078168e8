' Edits one competency entry, pairing an activity group with a factor group, factor and grade, and
' saves it for the company in P_EmpCargo. Form_Load must run first because it gives the record
' objects and PL1 their database connection. Both pick-list buttons share PL1, and the Indice each
' one sets tells PL1_Change which pair of labels gets the result. Choosing a factor needs a factor
' group first. Saving searches the key and then inserts or updates; an insert also adds a skill
' entry. A successful save then clicks Cancela, which resets the toolbar and unloads the form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Partial Friend Class f77PerfilEdita
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' SALVA refills the key fields from the controls each time, and BuscaChave then decides
    ''' between insert and update.
    ''' </summary>
    Private oCompet As New o76CargoCompet
    Private lfLoading As Boolean

    ''' <summary>
    ''' Only saved when the competency was newly inserted.
    ''' </summary>
    Private oHabil As New o76Habilidade

    ''' <summary>
    ''' Indice 0 makes PL1_Change fill the factor group labels and move focus to cmdPlst.
    ''' </summary>
    Private Sub cmdPickList_Click() Handles cmdPickList.Click
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.TPCR_PL_CODIGO
            .Campo1 = "CodGrupoFator"
            .Campo2 = "DenominacaoGrupo"
            .Sql = "CAD_GRUPO_FATOR"
            .SqlOrdCod = "CodGrupoFator"
            .SqlOrdAlfa = "DenominacaoGrupo"
            .Indice = 0
            .Ativa()
        End With
    End Sub

    ''' <summary>
    ''' Indice 1 makes PL1_Change fill the activity group labels instead.
    ''' </summary>
    Private Sub CmdPklist_Click() Handles CmdPklist.Click
        With PL1
            .Tipo = CRPLst80.crEnumTipoPickList.TPCR_PL_CODIGO
            .Campo1 = "CodGrupo"
            .Campo2 = "Denominacao"
            .Sql = "CES_GRUPO_ATIVIDADE"
            .SqlOrdCod = "CodGrupo"
            .SqlOrdAlfa = "Denominacao"
            .Indice = 1
            .Ativa()
        End With
    End Sub

    Private Sub cmdPLst_Click() Handles cmdPlst.Click
        On Error Resume Next
        ' The factor manager is filtered by this group code, so nothing is shown until a group is
        ' picked.
        If lblCodGrupoFator.Caption = "" Then
            VB6Methods.MsgBox6("Informe o Grupo de Fatores", VB.MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If
        With D_DES.oFator
            .CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.TPFTR_ENQUADRAMENTO
            .CR_CodGrupoFator = lblCodGrupoFator.Caption
            .CR_Exibe()
            ' The chosen factor code, name and grade are copied back into the form once CR_Exibe
            ' returns.
            txCdFator.Text = .CR_CodFator
            lblFator.Caption = .CR_DenominacaoFator
            txGrau.Text = CStr(.CR_OrdemGrau)
        End With
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        Dim lfExiste As Boolean

        On Error GoTo ERRO

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "CANCELA"
                ' Sets the same "00022" toolbar pattern used in Form_Load before closing.
                CRTBAR1.CR_SetBarra("00022")
                VB6Methods.Unload6(Me)
            Case "SALVA"
                If lblCodGrupoAtv.Caption = "" Then
                    VB6Methods.MsgBox6("Informe o Grupo de Atividades", VB.MsgBoxStyle.Critical, "Crítica")
                    CmdPklist.SetFocus()
                    Exit Sub
                End If
                If txCdFator.Text = "" Then
                    oErr.CR_Msg(432, 16, "Crítica")
                    cmdPlst.SetFocus()
                    Exit Sub
                End If
                With oCompet
                    .CodEmpresa = P_EmpCargo
                    .CodGrupo = lblCodGrupoAtv.Caption
                    .CodGrupoFator = lblCodGrupoFator.Caption
                    .CodFator = txCdFator.Text
                    ' CShort raises an error on an empty or non-numeric grade, so control jumps to
                    ' ERRO and nothing is saved.
                    .OrdemGrau = CShort(txGrau.Text)
                    ' True means the key already exists: Salva(2) updates it, otherwise Salva(1)
                    ' inserts it. Either way the audit line is written only when Retorno is 0.
                    lfExiste = .BuscaChave()
                    If lfExiste = False Then
                        .Salva(1)
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Cargo/Grupo Atv/Competência/Inclui/Grupo..:" & .CodGrupo & "/GrupoFator..:" & .CodGrupoFator & "/Fator.:" & .CodFator & "/Grau..:" & CStr(.OrdemGrau))
                        End If
                    Else
                        .Salva(2)
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Cargo/Grupo Atv/Competência/Alteração/Grupo..:" & .CodGrupo & "/GrupoFator..:" & .CodGrupoFator & "/Fator.:" & .CodFator & "/Grau..:" & CStr(.OrdemGrau))
                        End If
                    End If
                End With
                ' On a failed save the form stays open with its toolbar unchanged, and no skill
                ' entry is written.
                If oCompet.Retorno <> 0 Then
                    Exit Sub
                End If

                ' New competencies also get a "HABILID" skill entry with level "0" and origin 1,
                ' named after the factor.
                If lfExiste = False Then
                    With oHabil
                        .CodAssunto = "HABILID"
                        .CodDetAssunto = txCdFator.Text
                        .Denominacao = lblFator.Caption
                        .CodNivel = CStr(0)
                        .Origem = 1
                        .CodGrupoFator = lblCodGrupoFator.Caption
                        .DenominacaoGrupo = lblGrupofator.Caption
                        .Salva(1)
                    End With
                End If

                ' Re-enters this handler through the CANCELA branch, which resets the toolbar and
                ' unloads the form.
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_CANCELA)
        End Select
FIM:
        Exit Sub

ERRO:
        ' After the error is shown, every result resumes at FIM and leaves the handler.
        Select Case oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
            Case -1
        End Select
        Resume FIM

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)

        CR77LibView.CR_s76CenterForm(Me)
        '// ----- Seta as opções da Tabar
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00022")

        ' Cleared labels make the SALVA and factor checks treat both groups as not yet chosen.
        lblCodGrupoAtv.Caption = ""
        lblGrupoAtv.Caption = ""
        lblCodGrupoFator.Caption = ""
        lblGrupofator.Caption = ""
        lblFator.Caption = ""

        '// ----- Conexao e Classe do Banco
        With oCompet
            ' Connections must be set here, before any search, save or pick list runs.
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With
        oHabil.BD = HSIS.BDConexao
        oHabil.TipoBanco = HSIS.BDClasse
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' Only asks when Sair is enabled. With style 36 (Yes/No plus question icon), answer 6 is
        ' Yes: the close is cancelled and re-run through the Sair button, which unloads the form.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBBOTAO_SAIR) = True Then
            If oErr.CR_Msg(1, 36, "Aviso") = 6 Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBBOTAO_SAIR)
            End If
        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oCompet = Nothing

    End Sub

    ''' <summary>
    ''' Status False means nothing was chosen, so the labels keep their values, though the mouse
    ''' pointer is still reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = True Then
            If Indice = 0 Then
                lblCodGrupoFator.Caption = PL1.Retorno1
                lblGrupofator.Caption = PL1.Retorno2
                cmdPlst.SetFocus()
            Else
                lblCodGrupoAtv.Caption = PL1.Retorno1
                lblGrupoAtv.Caption = PL1.Retorno2

                cmdPickList.SetFocus()
            End If
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' Errors raised by the pick list are shown under the "Picklist" title, and the pointer is
        ' restored afterwards.
        Select Case oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
            Case -1
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCdFator_Change() Handles txCdFator.Change
        ' While lfLoading is True, changes do not touch the toolbar.
        If lfLoading Then
            Exit Sub
        End If
        ' Any edit to the factor code switches the toolbar to the "00011" pattern.
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    Private Sub txGrau_Change() Handles txGrau.Change
        If lfLoading Then
            Exit Sub
        End If
        ' Grade edits switch the toolbar the same way factor edits do.
        CRTBAR1.CR_SetBarra("00011")
    End Sub
End Class
