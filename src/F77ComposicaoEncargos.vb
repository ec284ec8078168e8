Option Strict Off
Option Explicit On

''' <summary>
''' Maintains the charges (encargos) registered for a chosen person type of the logged-in company,
''' shown in a four-column grid and edited in the frEdicao panel. Choosing a person type in CRTPES1
''' stores it in sTpPessoa and calls sMostraGrid, which lists every matching record through the
''' shared oEnc object. Clicking a grid row stores its code in sCodEncargo. The toolbar handler then
''' uses sTpPessoa, sCodEncargo and liModoEdicao to include, edit, delete or save through oEnc. A
''' successful save or delete clicks Cancel to hide the panel and then reloads the grid. lfLoading
''' stops the text-change handlers from enabling Save while fields are filled from code.
''' </summary>
Friend Class f77ComposicaoEncargos
	Inherits VBLibrary.VB6Form
	
	
	''' <summary>
	''' Shared by listing, editing, deleting and saving, so each operation sets its own key
	''' properties (company, person type, code) before calling MontaSet, Exclui or Salva.
	''' </summary>
	Private oEnc As New o77CesQlEncargos
	
	' controles locais
	Private lfLoading As Boolean
	''' <summary>
	''' Include sets this to 1 and Cancel sets it to 0; Edit leaves it unchanged. Save passes it to
	''' Salva and uses it to choose the privilege and the audit text.
	''' </summary>
	Private liModoEdicao As Short
	''' <summary>
	''' Stays empty until CRTPES1 confirms a selection, and is cleared again when it reports a
	''' negative answer.
	''' </summary>
	Private sTpPessoa As String = ""
	''' <summary>
	''' Filled only by clicks on a grid row; Edit and Delete use it as the record key.
	''' </summary>
	Private sCodEncargo As String = ""
	
	
	''' <summary>
	''' Rebuilds the grid from oEnc, moving through the result set with MontaSet and LeProximo until
	''' Retorno is nonzero.
	''' </summary>
	Private Sub sMostraGrid()
		
		On Error GoTo TrataErro
		
		Dim iSeq As Short
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With grEnc
            ' Shrinking to one row drops the previous data, then the grid is regrown with blank
            ' rows to fill its height; for example, a height of 2350 gives 10 rows, a header plus
            ' 9 blanks.
            .Rows = 1
            .Rows = CInt(.Height / 235)
        End With
		
		With oEnc
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.TipoPessoa = sTpPessoa
			.TotalSet = True
			.MontaSet()
			' A nonzero Retorno on the first read, such as when no records are found, leaves only
			' blank rows.
			If .Retorno <> 0 Then GoTo TrataSaida
			iSeq = 1
			Do While .Retorno = 0
				grEnc.Row = iSeq
				grEnc.Col = 0
				grEnc.ColAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEnc.Text = .CodEncargo
				
				grEnc.Col = 1
				grEnc.ColAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom
				grEnc.Text = .DenomEncargo
				
				grEnc.Col = 2
				grEnc.ColAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
				grEnc.Text = VBLibrary.VB6Methods.Format6(.PercEncargo, "#,##0.0000", 0, 0)
				
				grEnc.Col = 3
				grEnc.ColAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignRightCenter
				grEnc.Text = VBLibrary.VB6Methods.Format6(.VlrEncargo1, "#,##0.00", 0, 0)
				
				iSeq = iSeq + 1
				' Adds a row once the fill reaches the end, so one blank row stays below the last
				' record; with 10 rows, writing row 9 makes iSeq 10 and Rows 11.
				If iSeq > grEnc.Rows - 1 Then
					grEnc.Rows = iSeq + 1
				End If
				.LeProximo()
				' Lets the form repaint and handle events during long loads.
				VBLibrary.VB6Methods.DoEvents6()
			Loop 
		End With
		
		
TrataSaida: 
		' Resets the toolbar whether or not records were found.
		CRTBAR1.CR_SetBarra("1222200")
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
' Shows the error, then resumes at TrataSaida so the toolbar and mouse pointer are still restored.
TrataErro: 
		Dim iVarRet As Short
		iVarRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume TrataSaida
		Resume
		
	End Sub
	
	
	''' <summary>
	''' Opens the charge pick list; the chosen code and name arrive in PL1_Change, which also
	''' restores the mouse pointer set here.
	''' </summary>
	Private Sub cmdPLst_Click() Handles cmdPLst.Click
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		
		PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLLeftRight
		PL1.Titulo = "Encargos"
		PL1.Sql = "ENCARGOS"
		PL1.Ativa()
		
	End Sub
	
	Private Sub CRTPES1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRTPES1.Erro
		
		Dim iVarRet As Short
		
		iVarRet = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Tipo de Pessoa", Tipo)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	''' <summary>
	''' A true pModo means a person type was confirmed, so the grid is reloaded for it.
	''' </summary>
	Private Sub CRTPES1_Resposta(ByVal pModo As Boolean) Handles CRTPES1.Resposta
		
		If pModo = True Then
			sTpPessoa = CRTPES1.CR_CodTipoPessoa
			sMostraGrid()
		Else
			sTpPessoa = ""
		End If
		
	End Sub
	
	''' <summary>
	''' Gives oEnc its connection before any query and sets the grid headers before CRTPES1 is
	''' loaded with the default person type.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		setaHelpContextID(Me)
		Me.Icon = FMDI.Icon
		
		'Centraliza o formulário dentro do MDI.
		CR_s76CenterForm(Me)
		
		' Configura os controles
		' Objeto de negócios
		With oEnc
			.BDConexao = CR77LibLogin.HSIS.BDConexao
			.BDClasse = CR77LibLogin.HSIS.BDClasse
		End With
		
		' Barra de botões
		CRTBAR1.CR_SetBarra("2222200")
		
		' Grid
		With grEnc
			.Cols = 4
			.Rows = CInt(.Height / 230)
			.FixedAlignment(0) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(1) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(2) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.FixedAlignment(3) = VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
			.ColWidth(0) = 1200
			.ColWidth(1) = 3540
			.ColWidth(2) = 1500
			.ColWidth(3) = 1500
			.Row = 0
			.Col = 0
			.Text = "Cód."
			.Col = 1
			.Text = "Denominação"
			.Col = 2
			.Text = "Percentual"
			.Col = 3
			.Text = "Valor Fixo"
		End With
		
		With CRTPES1
			.CR_DBClasse = CR77LibLogin.HSIS.BDClasse
			.CR_DBConexao = CR77LibLogin.HSIS.BDConexao
			.CR_CodTpPessoaDefault = CR77LibLogin.HSIS.TipoPessoaPadrao
			.CR_IncluiMsgSelecao = True
			.CR_IncluiTODAS = False
			.CR_ModoDeCarga = CRTPes80.crEnumTPESModoCarga.TPESListaCadastro
			.CR_Carrega()
			.CR_Habilita = True
		End With
		
	End Sub
	
	''' <summary>
	''' If Save is still enabled, meaning there are unsaved changes, a Yes answer cancels the close
	''' (-1) and triggers Save. Otherwise the form closes without saving.
	''' </summary>
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.CRTBSalva) Then
			If oErr.CR_ExibeErros(1, "", 36, "Confirmação", 1) = MsgBoxResult.Yes Then
				Cancel = -1
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva)
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
		On Error Resume Next
		
	End Sub
	
	''' <summary>
	''' Reads the code in column 0 of the clicked row; a blank row acts as Cancel instead of
	''' selecting.
	''' </summary>
	Private Sub grEnc_Click() Handles grEnc.Click
		
		With grEnc
			.Col = 0
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
				Exit Sub
			End If
			sCodEncargo = .Text
		End With
		
		CRTBAR1.CR_SetBarra("2112100")
		' Extends the selection across the row to highlight it.
		grEnc.ColSel = 2
		
	End Sub
	
	''' <summary>
	''' Selects the row as a single click does, then starts Edit directly.
	''' </summary>
	Private Sub grEnc_DblClick() Handles grEnc.DblClick
		
		With grEnc
			.Col = 0
			If .Text = "" Then
				CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
				Exit Sub
			End If
			sCodEncargo = .Text
		End With
		
		CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEdita)
		
	End Sub
	
	''' <summary>
	''' Dispatches on the toolbar button key; errors are shown with the "Operação" context.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo TrataErro
		
		Dim iVarRet As Short
		
		Select Case Button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				' Exits quietly if the user lacks the include privilege.
				If Not (CR_f76ChecaUsrPriv(D_DES.D_Priv.QLPlanejado, CRSegMgr80.crEnumPrivilegios.PrvIncluir, 0)) Then Exit Sub
				frEdicao.Visible = True
				frEdicao.Caption = "Inclusão"
				grEnc.Enabled = False
				cmdPLst.Enabled = True
				txCodigo.Text = ""
				txDenom.Text = ""
				txPercentual.Text = ""
				txValorEncargo.Text = ""
				cmdPLst.SetFocus()
				liModoEdicao = 1
				CRTBAR1.CR_SetBarra("2222100")
				
			Case "EDITA"
				
				' Raised while fields are filled so their Change events do not enable Save.
				lfLoading = True
				CRTBAR1.CR_SetBarra("2212100")
				
				With oEnc
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.TipoPessoa = sTpPessoa
					.CodEncargo = sCodEncargo
					.TotalSet = False
					.MontaSet()
					' If the record is not found, the panel stays hidden and the grid stays
					' disabled only if it was already so.
					If .Retorno = 0 Then
						frEdicao.Visible = True
						frEdicao.Caption = "Edição"
						grEnc.Enabled = False
						txCodigo.Text = .CodEncargo
						cmdPLst.Enabled = False
						txDenom.Text = .DenomEncargo
						txPercentual.Text = VBLibrary.VB6Methods.Format6(.PercEncargo, "#,##0.0000", 0, 0)
						txValorEncargo.Text = VBLibrary.VB6Methods.Format6(.VlrEncargo1, "#,##0.00", 0, 0)
					End If
				End With 
				
				lfLoading = False
				
				
			Case "EXCLUI"
				
				If Not (CR_f76ChecaUsrPriv(D_DES.D_Priv.QLPlanejado, CRSegMgr80.crEnumPrivilegios.PrvExcluir, 0)) Then Exit Sub
				' A No answer leaves the record untouched.
				If oErr.CR_ExibeErros(12, "", 292, "Confirmação", 1) = MsgBoxResult.No Then Exit Sub
				
				With oEnc
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.TipoPessoa = sTpPessoa
					.CodEncargo = sCodEncargo
					.Exclui()
					If .Retorno = 0 Then
						' Cancel runs first to hide the panel and reset the toolbar; the audit
						' entry and the grid reload follow.
						CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
						oAudit.CR_Registra("Cadastro de Encargos/Exclui/Código: " & sTpPessoa & "/" & sCodEncargo)
						sMostraGrid()
					End If
				End With 
				
			Case "SALVA"
				
				' Checks the include privilege when liModoEdicao is 1 and the alteration privilege
				' otherwise.
				If Not (CR_f76ChecaUsrPriv(D_DES.D_Priv.QLPlanejado, If(liModoEdicao = 1, CRSegMgr80.crEnumPrivilegios.PrvIncluir, CRSegMgr80.crEnumPrivilegios.crPrivAlteracao), 0)) Then Exit Sub
				
				' validações
				If Trim(txCodigo.Text) = "" Then
					iVarRet = oErr.CR_ExibeErros(13, "", 16, "Crítica", 1)
					txCodigo.SetFocus()
					Exit Sub
				End If
				
				If Trim(txDenom.Text) = "" Then
					iVarRet = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
					txDenom.SetFocus()
					Exit Sub
				End If
				
				' An empty field is turned into 0 before the numeric check, so only non-numeric
				' text is rejected.
				If Trim(txPercentual.Text) = "" Then txPercentual.Text = CStr(0)
				
				If Not IsNumeric(txPercentual.Text) Then
					iVarRet = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
					txPercentual.SetFocus()
					Exit Sub
				End If
				
				If Trim(txValorEncargo.Text) = "" Then txValorEncargo.Text = CStr(0)
				
				If Not IsNumeric(txValorEncargo.Text) Then
					iVarRet = oErr.CR_ExibeErros(14, "", 16, "Crítica", 1)
					txValorEncargo.SetFocus()
					Exit Sub
				End If
				
				With oEnc
					.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
					.TipoPessoa = sTpPessoa
					.CodEncargo = txCodigo.Text
					.PercEncargo = CDbl(txPercentual.Text)
					.VlrEncargo1 = CDbl(txValorEncargo.Text)
					' This form always saves the second and third values as zero.
					.VlrEncargo2 = 0
					.VlrEncargo3 = 0
					
					Dim iExiste As Short
					iExiste = .BuscaChave
					
					.Salva(liModoEdicao)
					' Retorno above 2 is shown as an error code; 1 or 2 leave the panel open
					' without a message, and only 0 audits, closes the panel and reloads.
					If .Retorno > 2 Then
						iVarRet = oErr.CR_ExibeErros(CInt(.Retorno), "", 16, "Salva", 1)
					Else
						If .Retorno = 0 Then
							oAudit.CR_Registra("Cadastro de Encargos" & "/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Código: " & sTpPessoa & "/" & txCodigo.Text)
							CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela)
							sMostraGrid()
						End If
					End If
				End With 
				
			' Hides the panel, clears the edit mode and re-enables the grid.
			Case "CANCELA"
				frEdicao.Visible = False
				liModoEdicao = 0
				grEnc.Enabled = True
				CRTBAR1.CR_SetBarra("1222200")
				
		End Select
		
		
TrataSaida: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' Clears lfLoading so a failure during Edit does not leave change tracking switched off.
TrataErro: 
		lfLoading = False
		iVarRet = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		
		
	End Sub
	
	''' <summary>
	''' Status true means an item was chosen; its code and name fill the panel and focus moves on to
	''' the percentage.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status = True Then
			txCodigo.Text = PL1.Retorno1
			txDenom.Text = PL1.Retorno2
			txPercentual.SetFocus()
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Call oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
	End Sub
	
	''' <summary>
	''' Each of these Change handlers enables Save and Cancel only for user edits, not for values
	''' loaded by Edit.
	''' </summary>
	Private Sub txDenom_Change() Handles txDenom.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
		End If
	End Sub
	
	Private Sub txPercentual_Change() Handles txPercentual.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
		End If
	End Sub
	
	''' <summary>
	''' Key 46 (period) becomes 44 (comma), so typing 12.5 enters 12,5. Enter (13) replaces
	''' non-numeric text with 0 and formats it with four decimals.
	''' </summary>
	Private Sub txPercentual_KeyPress(ByRef KeyAscii As Short) Handles txPercentual.KeyPress
		' Ponto para vírgula
		If KeyAscii = 46 Then KeyAscii = 44
		
		If KeyAscii = 13 Then
			If Not VBLibrary.VB6Methods.IsNumeric6(txPercentual.Text) Then txPercentual.Text = CStr(0)
			txPercentual.Text = VBLibrary.VB6Methods.Format6(txPercentual.Text, "#,##0.0000", 0, 0)
		End If
	End Sub
	
	''' <summary>
	''' Reformats with four decimals and no thousands separator when focus leaves.
	''' </summary>
	Private Sub txPercentual_LostFocus() Handles txPercentual.LostFocus
		txPercentual.Text = VBLibrary.VB6Methods.Format6(txPercentual.Text, "##0.0000", 0, 0)
	End Sub
	
	Private Sub txValorEncargo_Change() Handles txValorEncargo.Change
		If Not lfLoading Then
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBSalva, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
			CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.CRTBCancela, CRToolBar80.crEnumTBBotaoStatus.CRTBHabilitado)
		End If
	End Sub
	
	''' <summary>
	''' Same period-to-comma mapping; Enter replaces non-numeric text with 0 and formats it with two
	''' decimals.
	''' </summary>
	Private Sub txValorEncargo_KeyPress(ByRef KeyAscii As Short) Handles txValorEncargo.KeyPress
		' Ponto para vírgula
		If KeyAscii = 46 Then KeyAscii = 44
		
		If KeyAscii = 13 Then
			
			If Not VBLibrary.VB6Methods.IsNumeric6(txValorEncargo.Text) Then txValorEncargo.Text = CStr(0)
			txValorEncargo.Text = VBLibrary.VB6Methods.Format6(txValorEncargo.Text, "#,##0.00", 0, 0)
			
		End If
	End Sub
	
	''' <summary>
	''' Reformats with the ##0.0000 pattern when focus leaves.
	''' </summary>
	Private Sub txValorEncargo_LostFocus() Handles txValorEncargo.LostFocus
		txValorEncargo.Text = VBLibrary.VB6Methods.Format6(txValorEncargo.Text, "##0.0000", 0, 0)
	End Sub
End Class
