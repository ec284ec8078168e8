' Runs the planned staffing-table editor, where each row holds a cargo's planned quantity,
' remuneration and encargos for one company, filial, lotação, person type and competência.
' Form_Load sets up the selectors, the report manager and the shared oQLP object, reads the
' company's planning parameters and loads the competência list. The toolbar handler then drives
' one edit cycle: INCLUI or EDITA opens frEdicao and locks the filters, SALVA writes through oQLP
' using iModoEdicao, and CANCELA restores the grid. The key fields sTpPessoa, sCodLotacao and
' iNroFilial are shared across these steps; this file sets only sTpPessoa, in CRTPES1_Resposta.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods
Imports VBLibrary.VB6ArrayMethods
Imports VBLibrary.VB6SpecialMethods
Imports VBLibrary.MSFlexGridLib
Imports CRLib80

Partial Friend Class f77QLPlanejado
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Dispatches on Button.Key, and keys not listed do nothing. Branches that leave with Exit
	''' Select still reach EXIT_CRTBAR1_Clicado and reset the mouse pointer, but Exit Sub paths skip
	''' that reset. Any runtime error shows through oErr and resumes at the same exit label.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ERR_CRTBAR1_Clicado
		
		' Used only by IMPRIME, to build the Crystal selection formula.
		Dim WHERE As String
		Dim X As Integer

        WHERE = ""

        Select Case Button.Key

            Case "SAI"

                Unload6(Me)

            Case "INCLUI"

                ' liSituacao = 1 marks a closed plan. It blocks INCLUI, EXCLUI, EDITA and SALVA,
                ' but not CANCELA or IMPRIME.
                If liSituacao = 1 Then
                    MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                'Valida o privilégio do usuario
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, cProtegido, 0) Then
                    Exit Sub
                End If

                'critica competencia
                If oLib.CR_fValidaCompetencia(txeCompet.FormattedText) Then
                    ' A True result from CR_fValidaCompetencia is treated as a rejected
                    ' competência, so message 535 is shown and inclusion stops.
                    Call oErr.CR_ExibeErros(535, "", 16, "Critica", 1)
                    Exit Sub
                End If

                ' If fCriticaParametros returns False, Exit Select is used rather than Exit Sub,
                ' so the mouse pointer is still reset.
                If Not fCriticaParametros() Then Exit Select

                ' A new row needs a filial, a lotação and a person type already chosen, and each
                ' missing one has its own message (577, 698, 700).
                If iNroFilial = 0 Then
                    Call oErr.CR_ExibeErros(577, "", 16, "Crítica", 1)
                    Exit Select
                End If

                If sCodLotacao = "" Then
                    Call oErr.CR_ExibeErros(698, "", 16, "Crítica", 1)
                    Exit Select
                End If

                If sTpPessoa = "" Then
                    Call oErr.CR_ExibeErros(700, "", 16, "Crítica", 1)
                    Exit Select
                End If

                ' Clears the cargo name and the budget value so nothing left over from an earlier
                ' edit shows in the new row.
                lblCargo.Caption = ""
                nValorOrc = 0

                ' When PARInformado is 2, the encargos percentage is looked up for the chosen
                ' person type, lotação and filial, and ValorFixoEncargos is shown after it. For
                ' example, 35.5 and 120 display as "35.5000% + 120.00", and a fixed value of 0
                ' displays only "35.5000". Otherwise the label shows whatever nEncargos already
                ' holds.
                If oQLP.PARInformado = 2 Then
                    nEncargos = oQLP.QLE_BuscaComposicaoEncargos(HSIS.CodEmpresa, sTpPessoa, sCodLotacao, P_EmpLotac, iNroFilial, ValorFixoEncargos)

                    lblPercentual.Caption = Format6(nEncargos, "#,##0.0000")
                    lblPercentual.Caption = lblPercentual.Caption & If(ValorFixoEncargos = 0, "", "% + " & Format6(ValorFixoEncargos, "#,##0.00"))
                Else
                    lblPercentual.Caption = Format6(nEncargos, "#,##0.0000")
                End If

                ' Disables the grid so the selected row can't change while frEdicao is open.
                ' sBloqueio(False, True) then locks the filters but leaves the three selectors
                ' usable for the new key.
                grQLP.Enabled = False

                'HABILITA OS CONTROLES SE FOR INCLUSÃO
                Call sBloqueio(False, True)

                'MOSTRA A EDICAO
                frEdicao.Visible = True
                'MOSTRA O NOME DA OPERACAO REALIZADA
                frEdicao.Caption = "Inclusão"
                'TRAZ EDICAO P/FRENTE DO GRID
                frEdicao.ZOrder(0)

                ' Empties the entry fields so SALVA sees only what the user types for this
                ' inclusion.
                txCodCargo.Text = ""

                ' The cargo picker is enabled only for inclusion. EDITA disables it so an existing
                ' row's cargo key can't be changed.
                cmdPList(0).Enabled = True

                txQuantidade.Text = ""
                txOrcamento.Text = ""
                txValorCargo.Text = ""


                'SETAR FOCO NA EDICAO
                cmdPList(0).SetFocus()

                'CONFIGURA BARRA P/INCLUSAO
                CRTBAR1.CR_SetBarra("2222102")

                'DEFINE MODO DE OPERACAO COMO INCLUSAO
                iModoEdicao = 1

            ' Deletion uses the cBloqueado privilege level and asks for confirmation (message 12)
            ' before touching the database.
            Case "EXCLUI"

                If liSituacao = 1 Then
                    MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                'Valida o privilégio do usuario
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, cBloqueado, 0) Then
                    Exit Sub
                End If

                'Se nao confirmou a exclusao sai da funcao
                If oErr.CR_ExibeErros(12, "", 36, "Confirmação", 1) = MsgBoxResult.No Then Exit Sub

                'PASSA OS PARAMETROS P/A CLASSE

                With oQLP

                    ' Copies the full seven-part key into oQLP. The cargo comes from sCodCargo,
                    ' not from the edit box, and the competência comes from txeCompet.
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodEmpresaLotacao = P_EmpLotac
                    .CodLotacao = sCodLotacao
                    .TipoPessoa = sTpPessoa
                    .CodEmpresacargo = P_EmpCargo
                    .CodCargo = sCodCargo
                    .Competencia = CRBiblioteca.GetTextBoxValue(txeCompet)

                    'DELETA O REGISTRO
                    .QLP_Exclui()

                    ' Retorno = 0 is the success signal. Only then is the audit line written and
                    ' the view reloaded.
                    If .Retorno = 0 Then '  SE NAO OCORREU ERRO NA EXCLUSAO

                        ' Example audit text for company 01, filial 3, lotação 01/010, person type
                        ' E, cargo 01/100: ".../Exclui(...):01/3/01/010/E/01/100/<competência>".
                        oAudit.CR_Registra("Quadro Lot.Planejado/Exclui(Empresa/Filial/EmpresaLotação/Lotação/TipoPessoa/Cargo/Competência):" & HSIS.CodEmpresa & "/" & iNroFilial & "/" & P_EmpLotac & "/" & sCodLotacao & "/" & sTpPessoa & "/" & P_EmpCargo & "/" & sCodCargo & "/" & txeCompet.Text)

                        'DISPARA O EVENTO CARACE DA BARRA DE BOTOES P/ RECARGA
                        CRTBAR1.CR_ClicaBotao(crPrimeiro)

                        ' Reloads the competência list first and then the grid, so both reflect
                        ' the deletion.
                        sCarregaCompetencias()

                        sBuscaQuadro()

                    End If
                End With


            ' Edit needs an open plan and valid parameters. It then loads one existing row through
            ' QLP_MontaSet.
            Case "EDITA"

                If liSituacao = 1 Then
                    MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If

                'critica parametros
                If Not fCriticaParametros() Then Exit Select


                ' Loads the key for the single row being edited. Consolidado and TotalSet are
                ' cleared first so QLP_MontaSet reads that one row and not an aggregate.
                With oQLP

                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodEmpresaLotacao = P_EmpLotac
                    .CodLotacao = sCodLotacao
                    .TipoPessoa = sTpPessoa
                    .CodEmpresacargo = P_EmpCargo
                    .CodCargo = sCodCargo
                    .Competencia = CRBiblioteca.GetTextBoxValue(txeCompet)
                    .Consolidado = False
                    .TotalSet = False


                    'PASSA PARAMETROS RESTANTES E MANDAS

                    .QLP_MontaSet()

                    ' The edit frame is opened only if the row was read without error, so a failed
                    ' read leaves the grid usable.
                    If .Retorno = 0 Then

                        'MOSTRA A EDICAO
                        frEdicao.Visible = True
                        'ALTERA NOME DA OPERACAO P/ATUALIZACAO
                        frEdicao.Caption = "Edição"
                        'TRAZ EDICAO P/FRENTE
                        frEdicao.ZOrder(0)
                        'HABILITA OS CONTROLES SE FOR INCLUSÃO
                        Call sBloqueio(False, False)



                        ' Keeps the grid disabled because sBloqueio(False, False) also disables it
                        ' and does not re-enable the selectors.
                        grQLP.Enabled = False
                        'DISABILITO EDICAO DO CAMPO CODIGO DO DOCUMENTO
                        cmdPList(0).Enabled = False

                        'CARREGA INFORMACOES P/EDICAO OU EXIBICAO


                        txCodCargo.Text = sCodCargo
                        ' Shows the cargo name looked up from its company and code, because the
                        ' edit box holds only the code.
                        lblCargo.Caption = oModObj.CR_f76GetNomeCargo(P_EmpCargo, sCodCargo)


                        ' Same encargos label logic as in INCLUI, so both modes display the
                        ' percentage identically.
                        If oQLP.PARInformado = 2 Then
                            nEncargos = oQLP.QLE_BuscaComposicaoEncargos(HSIS.CodEmpresa, sTpPessoa, sCodLotacao, P_EmpLotac, iNroFilial, ValorFixoEncargos)

                            lblPercentual.Caption = Format6(nEncargos, "#,##0.0000")
                            lblPercentual.Caption = lblPercentual.Caption & If(ValorFixoEncargos = 0, "", "% + " & Format6(ValorFixoEncargos, "#,##0.00"))
                        Else
                            lblPercentual.Caption = Format6(nEncargos, "#,##0.0000")
                        End If

                        ' These values come from oQLP as filled by QLP_MontaSet. nValorOrc is
                        ' fetched separately as the cargo's reference value.
                        txQuantidade.Text = .Quantidade
                        nValorOrc = .QLP_BuscaValorCargo(sCodCargo)
                        txValorCargo.Text = Format6(nValorOrc, "#,##0.00")

                        txOrcamento.Text = Format6(.Remuneracao, "#,##0.00")

                        nValorEnc = .Encargos

                        txEncargos.Text = Format6(nValorEnc, "#,##0.00")

                        ' The total is remuneration plus encargos. For example, 5000 + 1775
                        ' displays as "6,775.00".
                        lblTotal.Caption = Format6(.Remuneracao + .Encargos, "#,##0.00")

                    End If
                End With

            ' Save repeats the closed-plan, privilege and key checks. Unlike INCLUI, it does not
            ' call fCriticaParametros or check the competência here.
            Case "SALVA"

                If liSituacao = 1 Then
                    MsgBox6("Planejamento está Fechado!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If


                'Valida o privilégio do usuario
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, cProtegido, 0) Then
                    Exit Sub
                End If

                If iNroFilial = 0 Then
                    Call oErr.CR_ExibeErros(577, "", 16, "Crítica", 1)
                    Exit Select
                End If

                If sCodLotacao = "" Then
                    Call oErr.CR_ExibeErros(698, "", 16, "Crítica", 1)
                    Exit Select
                End If

                If sTpPessoa = "" Then
                    Call oErr.CR_ExibeErros(700, "", 16, "Crítica", 1)
                    Exit Select
                End If


                'critica cargo
                If txCodCargo.Text = "" Then
                    ' With no cargo chosen, focus goes to the cargo picker button and saving
                    ' stops.
                    Call oErr.CR_ExibeErros(699, "", 16, "Crítica", 1)

                    'SETA FOCO NO CAMPO 
                    cmdPList(0).SetFocus()

                    Exit Select

                End If

                'critica quant
                If Not IsNumeric6(txQuantidade.Text) Then
                    ' A non-numeric quantity blocks the save and puts focus back on the quantity
                    ' box.
                    Call oErr.CR_ExibeErros(168, "", 16, "Crítica", 1)
                    'SETAR FOCO NO CAMPO E INTERROMPE O SALVAMENTO
                    txQuantidade.SetFocus()

                    Exit Select

                End If

                'critica orçamento
                If Not IsNumeric6(txOrcamento.Text) Then
                    ' A blank or non-numeric orçamento or encargos value does not block saving; it
                    ' is replaced with "0".
                    txOrcamento.Text = "0"
                End If

                'critica encargos
                If Not IsNumeric6(txEncargos.Text) Then
                    txEncargos.Text = "0"
                End If

                'Se nao confirmou a salvamento sai da funcao
                If oErr.CR_ExibeErros(724, "", 36, "Confirmação", 1) = MsgBoxResult.No Then Exit Select

                'passa os parametros para a classe
                'PASSA OS PARAMETROS P/A CLASSE

                With oQLP
                    ' Here CodCargo is taken from txCodCargo, so an inclusion saves the cargo just
                    ' picked rather than the one selected in the grid.
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = iNroFilial
                    .CodEmpresaLotacao = P_EmpLotac
                    .CodLotacao = sCodLotacao
                    .TipoPessoa = sTpPessoa
                    .CodEmpresacargo = P_EmpCargo
                    .CodCargo = txCodCargo.Text

                    .Competencia = CRBiblioteca.GetTextBoxValue(txeCompet)
                    ' Text is assigned straight to the numeric properties, relying on implicit
                    ' conversion under Option Strict Off. The numeric checks above keep that
                    ' conversion from failing.
                    .Quantidade = txQuantidade.Text
                    .Remuneracao = txOrcamento.Text
                    .Encargos = txEncargos.Text

                    'verifica a existencia do registro em CES_QL_PLANEJADO
                    Dim iExiste As Short = .QLP_BuscaChave()

                    ' iModoEdicao tells QLP_Salva whether to insert (1) or update the row.
                    .QLP_Salva(iModoEdicao)

                    ' CARREGAR PARAMETROS DE ENCARGOS
                    '
                    If .Retorno = 0 AndAlso UBound6(Tb_Encargo) > 0 Then
                        ' Walks Tb_Encargo from index 1 and skips element 0. Each encargo's amount
                        ' is remuneration times PercEnc plus VlrEnc times quantity. For example,
                        ' with remuneration 5000, PercEnc 0.2, VlrEnc 10 and quantity 3, the
                        ' result is 1000 + 30 = 1030, written as "1030.00".
                        For X = 1 To UBound6(Tb_Encargo)
                            Dim ValEnc As Double

                            ' A Dim inside a loop with no initializer keeps its value between
                            ' iterations in VB, so the reset is needed. Without it, one encargo's
                            ' amount would carry into the next.
                            ValEnc = 0

                            If Tb_Encargo(X).PercEnc <> 0 Then
                                ValEnc = .Remuneracao * Tb_Encargo(X).PercEnc
                            End If
                            '
                            If Tb_Encargo(X).VlrEnc <> 0 Then
                                ValEnc = ValEnc + (Tb_Encargo(X).VlrEnc * .Quantidade)
                            End If
                            '
                            ' GRAVAR EM BANCO DE DADOS
                            Call pGravaEncargosDet(1, True, ByVal6(.Competencia), ByVal6(.CodEmpresa), ByVal6(.NroFilial), ByVal6(.CodEmpresaLotacao), ByVal6(.CodLotacao), ByVal6(.TipoPessoa), ByVal6(.CodEmpresacargo), ByVal6(.CodCargo), Format6(ValEnc, "##0.00"), Tb_Encargo(X).CodEncargo)
                        Next X
                    End If


                    ' The audit label depends on iModoEdicao: "Inclui" when it is 1, otherwise
                    ' "Edita". The cargo in the audit line is taken from the edit box.
                    If .Retorno = 0 Then

                        oAudit.CR_Registra("Quadro Lot.Planejado/" & If(iModoEdicao = 1, "Inclui", "Edita") & "(Empresa/Filial/EmpresaLotação/Lotação/TipoPessoa/Cargo/Competência):" & HSIS.CodEmpresa & "/" & iNroFilial & "/" & P_EmpLotac & "/" & sCodLotacao & "/" & sTpPessoa & "/" & P_EmpCargo & "/" & txCodCargo.Text & "/" & txeCompet.Text)

                        'DISPARA O EVENTO CARACE DA BARRA DE BOTOES P/ RECARGA
                        CRTBAR1.CR_ClicaBotao(crPrimeiro)

                        sCarregaCompetencias()

                        sBuscaQuadro()

                    End If
                End With

            ' Hides the editor and re-enables the filters, selection and grid. Resetting
            ' iModoEdicao to 0 means the next SALVA is not treated as an inclusion.
            Case "CANCELA"

                'OCULTA A EDICAO
                frEdicao.Visible = False
                'LIBERA OS CONTROLES SE FOR INCLUSÃO
                Call sBloqueio(True, False)
                ' Called before the grid is re-enabled, with True, when returning to the browsing
                ' state.
                sSetSelecao(True)
                grQLP.Enabled = True
                'RESTAURADO A BARRA DE EXIBICAO
                CRTBAR1.CR_SetBarra("1222201")

                'RESTORA O MODO DE OPERACAO
                iModoEdicao = 0

            ' Printing checks only the privilege level; a closed plan can still be printed.
            Case "IMPRIME"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, cBloqueado, 0) Then
                    Exit Sub

                End If

                'REALIZAR LOGON NO SERVIDOR
                Report1.LogOnServer((CR_oRegConexao.FonteDados), (CR_oRegConexao.UserID), (CR_oRegConexao.UserPWD))

                'FUNCAO DE FORMULA DO RELATORIO (EMPRESA)
                WHERE = "{CES_QL_PLANEJADO.CodEmpresa} ='" & HSIS.CodEmpresa & "'"

                ' The company and the competência are always in the filter. Filial, lotação and
                ' person type are appended only when chosen. For example, filial 3 adds " AND
                ' {CES_QL_PLANEJADO.NroFilial}=3".
                WHERE = WHERE & " AND {CES_QL_PLANEJADO.Competencia}=" & CRBiblioteca.GetTextBoxValue(txeCompet)

                'PASSA O NOME DA EMPRESA PARA O RELATORIO
                Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)

                ' Report formulas go in fixed slots 0 to 6: company name, competência, company
                ' scope, filial, lotação, person type and the consolidated flag.
                Report1.SetFormula("Compet= '" & CRBiblioteca.GetTextBoxValue(txeCompet) & "'", 1)

                ' The company-scope caption is filled only when no filial, lotação or person type
                ' narrows the report. It then shows whether the data is consolidated.
                If iNroFilial = 0 And Trim(sCodLotacao) = "" And Trim(sTpPessoa) = "" Then

                    If chkConsolidado.Value = 1 Then
                        Report1.SetFormula("AbrangEmpresa= 'Consolidado Empresa'", 2)
                    Else
                        Report1.SetFormula("AbrangEmpresa= 'Quadro Empresa'", 2)
                    End If
                Else
                    Report1.SetFormula("AbrangEmpresa= ''", 2)
                End If

                ' Each chosen filter both labels the report with the selector's name and adds its
                ' condition to WHERE.
                If iNroFilial <> 0 Then
                    Report1.SetFormula("AbrangFilial= 'Filial: " & CRFILIAL1.CR_NomeFilal & "'", 3)
                    WHERE = WHERE & " AND {CES_QL_PLANEJADO.NroFilial}=" & iNroFilial
                Else
                    Report1.SetFormula("AbrangFilial= ''", 3)
                End If

                ' The lotação filter uses both its company (P_EmpLotac) and its code, because a
                ' lotação code alone doesn't identify it.
                If sCodLotacao <> "" Then
                    Report1.SetFormula("AbrangLotac= 'Lotação: " & CRLOT1.CR_Denominacao & "'", 4)
                    WHERE = WHERE & " AND {CES_QL_PLANEJADO.CodEmpresaLotacao}='" & P_EmpLotac & "'"
                    WHERE = WHERE & " AND {CES_QL_PLANEJADO.CodLotacao}='" & sCodLotacao & "'"

                Else
                    Report1.SetFormula("AbrangLotac= ''", 4)
                End If

                If sTpPessoa <> "" Then
                    Report1.SetFormula("AbrangTpPess= 'Cargo: " & CRTPES1.CR_Denominacao & "'", 5)
                    WHERE = WHERE & " AND {CES_QL_PLANEJADO.TipoPessoa}='" & sTpPessoa & "'"
                Else
                    Report1.SetFormula("AbrangTpPess= ''", 5)
                End If

                ' Passes the consolidated checkbox to the report as 1 or 0.
                If chkConsolidado.Value = 1 Then
                    Report1.SetFormula("Consolidado= 1", 6)
                Else
                    Report1.SetFormula("Consolidado= 0", 6)
                End If

                'PASSAR FORMULA COMPLETA P/PROPRIEDADE
                Report1.SelectionFormula = WHERE

                If opRel(0).Value = True Then

                    ' With opRel(0) chosen, the report file is rcqlpc when consolidated and rcqlpd
                    ' otherwise. Any other option uses rcqlpl.
                    If chkConsolidado.Value = 1 Then
                        Report1.ReportFileName = CR_f76MontaNomeExterno("rcqlpc", False, 0)
                    Else
                        Report1.ReportFileName = CR_f76MontaNomeExterno("rcqlpd", False, 0)
                    End If

                Else

                    Report1.ReportFileName = CR_f76MontaNomeExterno("rcqlpl", False, 0)

                End If

                ' A False result from Action(1) is shown using the report manager's own error code
                ' and message.
                If Report1.Action(1) = False Then
                    Call oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
                End If

        End Select

' Common exit point for normal completion and for the error handler.
EXIT_CRTBAR1_Clicado:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
		
' Shows the runtime error, then resumes at the exit label so the pointer is restored.
ERR_CRTBAR1_Clicado: 
		
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		Resume EXIT_CRTBAR1_Clicado

    End Sub

    ''' <summary>
    ''' Forwards errors raised by the person-type selector to the standard error display and resets
    ''' the pointer.
    ''' </summary>
    Private Sub CRTPES1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRTPES1.Erro
		Call oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	
	''' <summary>
	''' A negative answer clears sTpPessoa, so INCLUI and SALVA will then reject with message 700.
	''' </summary>
	Private Sub CRTPES1_Resposta(ByVal pModo As Boolean) Handles CRTPES1.Resposta
		
		If pModo Then
			sTpPessoa = CRTPES1.CR_CodTipoPessoa
		Else
			sTpPessoa = ""
		End If
		
	End Sub
	
	''' <summary>
	''' Creates the report manager and sets up each selector with the session connection, each left
	''' disabled until sBloqueio enables it. It then creates oQLP, applies the company parameters,
	''' builds the grid and finally loads the competências.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)
        '** Código incluído em 09/06/2004
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios()
        Call CR_s77SetRPreviewDim(Report1, Me.Caption)

        ' In this load mode the person-type list is not filled. The selector is reset and
        ' disabled.
        Dim oCRTPES1_E0 As CRTPes80.CRTPES = CRTPES1

        With oCRTPES1_E0
            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodTpPessoaDefault = HSIS.TipoPessoaPadrao
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_ModoDeCarga = CRTPes80.crEnumTPESModoCarga.tpesCarga_NaoCarrega_Lista_Tipos_Pessoas
            .CR_Carrega()
            .CR_ResetTipoPessoa()
            .CR_Habilita = False
        End With

        Me.Icon = FMDI.Icon
        Me.Top = 45
		Me.Left = 45

        Me.Width = 11955

        Me.Height = 9190

        '** Fim do código inserido em 09/06/2004

        'DEFINE VALOR INICIAL P/VARIAVEL DA CLASSE
        oQLP = New o76QuadroLotacao

        ' oQLP shares the session's database objects and the lotação company before any query
        ' runs.
        With oQLP
            .BDClasse = HSIS.BDClasse
            .BDConexao = HSIS.BDConexao
            .CodCustom = HSIS.CustomID
            .EmpLotac = P_EmpLotac
        End With

        '** 
        With PL1
            .DBClasse = HSIS.BDClasse
            .DBConexao = HSIS.BDConexao
        End With

        ' The filial selector is loaded with the user's name, level and restriction type, then
        ' reset and disabled.
        Dim oCRFILIAL1_E1 As CRSelFilial80.CRFILIAL = CRFILIAL1

        With oCRFILIAL1_E1

            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_IncluiMsgSelecao = True
            .CR_IncluiTODAS = False
            .CR_UsrNome = HSIS.UsrNome
            .CR_UsrNivel = HSIS.UsrNivel
            .CR_TipoRestricao = oModObj.CR_TipoRestricao
            .CR_ModoDeCarga = 1
            .CR_Comprimento = 5355

            .CR_Carrega()
            .CR_ResetFilial()
            .CR_Habilita = False

        End With

        '**
        Dim oCRLOT1_E1 As CRSelLot80.CRLOT = CRLOT1

        ' Single-choice lotação selection ordered by code, with a user level of 0, then reset and
        ' disabled.
        With oCRLOT1_E1

            .CR_DBClasse = HSIS.BDClasse
            .CR_DBConexao = HSIS.BDConexao
            .CR_CodEmpresa = HSIS.CodEmpresa
            .CR_CodigoEstruturado = False
            .CR_IncluiMsgSelecao = True
            .CR_Formato = ""
            .CR_OrdemExibicao = crCodigo
            .CR_SelecaoTipo = crUnica
            .CR_UsrNivel = 0
            .CR_Inicializa()
            .CR_Carrega()
            .CR_ResetLotacao()
            .CR_Habilita = False

        End With

        'PREENCHER NO FORMULARIO OS PARAMETROS DE CONSULTA
        With oQLP

            'PREENCHE A EMPRESA PARA CONSULTA DOS PARAMETROS
            .CodEmpresa = HSIS.CodEmpresa

            'PEGA OS PARAMETROS DA EMPRESA
            .PAR_BuscaParametros()

            'PREENCHE OS CORRESPONDENTES PARAMETROS

            If .PARInformado = 1 Then

                ' With PARInformado = 1, a single company-wide encargos percentage is shown. The
                ' selected optValor index comes straight from PARValorMedio.
                optOrcam(1).Value = True 'BASEADO NO VALOR MEDIO

                txPercEncargos.Text = Format6(.PARPercEncargos, "#,##0.0000")

                optValor(.PARValorMedio).Value = True 'VALOR MEDIO  == 0

                txQHAjuste.Text = Format6(.PARQHAjuste, "#,##0.00")

            ' With PARInformado = 2, the percentage box is left blank because encargos are looked
            ' up per person type, lotação and filial in INCLUI and EDITA.
            ElseIf .PARInformado = 2 Then

                optOrcam(1).Value = True 'BASEADO NO VALOR MEDIO

                txPercEncargos.Text = ""

                optValor(.PARValorMedio).Value = True 'VALOR MEDIO  == 0

                txQHAjuste.Text = Format6(.PARQHAjuste, "#,##0.00")
            Else
                ' With no parameters recorded, the budget uses option 0 and the percentage is "0".
                optOrcam(0).Value = True

                txPercEncargos.Text = "0"
            End If


        End With

        With frEdicao
            .Left = 3600
            .Top = 3720
        End With

        frParametros.Left = 2640

        '
        'CARREGO VARIAVEL PARA DEFINIR ENTRE OS PRIVILEGIOS

        lsUsrPrivInd = D_Priv.QLPlanejado
        '
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        'DEFINE QUAIS BOTOES SER EXIBIDO
        CRTBAR1.CR_SetBarra("2222202")

        ' Sets the form's default options: generation option 1, and the "gera avante" box
        ' unchecked.
        lblCargo.Caption = ""

        optGeracao(1).Value = True
        chkGeraAvante.Value = 0

        ' C_VincMovimQuadroVagas = 0 hides the vacancy-count button. The frame is hidden right
        ' after in every case.
        If C_VincMovimQuadroVagas = 0 Then

            cmdBuscaQtdeQdrVagas.Visible = False

            frQtdeQuadroVagas.Visible = False

        End If

        frQtdeQuadroVagas.Visible = False

        'CONFIGURAR GRID
        With grQLP

            .Cols = 5

            ' Row count follows the grid height at 230 twips per row. For example, a height of
            ' 4600 gives 20 rows.
            .Rows = .Height / 230

            'DEFINE ALINHAMENTOS
            .FixedAlignment(0) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(1) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(2) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(3) = AlignmentSettings.flexAlignCenterCenter
            .FixedAlignment(4) = AlignmentSettings.flexAlignCenterCenter

            'DEFINE LARGURAS
            .ColWidth(0) = 3000
            .ColWidth(1) = 950
            .ColWidth(2) = 3000
            .ColWidth(3) = 950
            .ColWidth(4) = 1400
            '
            ''DEFINE LEGENDAS


            .Row = 0
            ' Header captions for row 0, one per column in the order set above.
            .Col = 0
            .Text = "Controle"
            .Col = 1
            .Text = "Código"
            .Col = 2
            .Text = "Nome do cargo"
            .Col = 3
            .Text = "Qte.Plan."

            .Col = 4
            .Text = "Orçamento"

        End With

        Call sCarregaCompetencias()
        I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1

    End Sub

    ''' <summary>
    ''' Sets CodEmpresa on oQLP again before the query, because the toolbar cases overwrite oQLP's
    ''' properties. Fills List1 at load and after each delete or save.
    ''' </summary>
    Private Sub sCarregaCompetencias()

        With oQLP

            'PREENCHE O CODIGO DA EMPRESA PARA CONSULTA DOS PARAMETROS

            .CodEmpresa = HSIS.CodEmpresa
            'CHAMAR FUNCAO DE CARREGAMENTO DAS COMPETENCIAS
            .QLP_BuscaCompetencias(List1)

        End With

    End Sub
    ''' <summary>
    ''' pModo enables or disables every filter, option and selector together. pInclusao then
    ''' re-enables the three selectors so a new row's key can be chosen. It is called as (False,
    ''' True) for INCLUI, (False, False) for EDITA and (True, False) for CANCELA.
    ''' </summary>
    Private Sub sBloqueio(ByVal pModo As Boolean, ByVal pInclusao As Boolean)

        txeCompet.Enabled = pModo ' Competencia
        List1.Enabled = pModo 'Lista de competencias
        grQLP.Enabled = pModo ' grid
        chkConsolidado.Enabled = pModo
        cmdBusca.Enabled = pModo
        cmdParametros.Enabled = pModo

        CRFILIAL1.CR_Habilita = pModo
        CRTPES1.CR_Habilita = pModo
        CRLOT1.CR_Habilita = pModo ' lotacao selecao

        ' Opcao de relatorio
        chkPorFilial.Enabled = pModo
        chkPorLotacao.Enabled = pModo
        chkPorTpPessoa.Enabled = pModo

        If pInclusao Then
            CRFILIAL1.CR_Habilita = True
            CRTPES1.CR_Habilita = True
            CRLOT1.CR_Habilita = True
        End If

    End Sub
	
End Class
