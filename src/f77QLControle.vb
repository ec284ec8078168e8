' Shows the yearly entries of the planned QL with their open or closed situation, and lets the
' user add, edit or delete an entry through the toolbar. Form_Load connects oQL and fills List1,
' and List1_Click loads the chosen year into the edit frame. CRTBAR1_Clicado acts on the button
' key, and after a successful save or delete it clicks Cancela, which resets the frame and reloads
' the list. lfLoading stops field events from enabling Save and Cancel while code fills the
' fields.
Option Strict Off
Option Explicit On
Imports CRSegMgr80
Imports CRToolBar80
Partial Friend Class f77QLControle
	Inherits VBLibrary.VB6Form
	
	'<SUMÃRIO> Tela Controle de QL Planejado </SUMÃRIO>
	
	Dim liModoEdicao As Short
	''' <summary>
	''' True only while List1_Click fills the fields, so their change events leave the toolbar
	''' alone.
	''' </summary>
	Dim lfLoading As Boolean
	
	Dim lsUsrPrivInd As String = ""
	''' <summary>
	''' Each call first sets CodEmpresa and then reads Retorno, where 0 means success.
	''' </summary>
	Dim oQL As o76QuadroLotacao
	
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		optSituacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optSituacao_000, optSituacao_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo vbLabelTrap
		Dim iSitu As Short
		
		Select Case Button.Key
			
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
			Case "INCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivInclusao, 0) Then Exit Sub
				
				frEdicao.Caption = "Inclusão"
				frEdicao.Enabled = True
				txeExercicio.Text = CStr(Year(Today))
				optSituacao(0).Value = True
				liModoEdicao = 1
				Me.CRTBAR1.CR_SetBarra("20211")
				
			Case "EXCLUI"
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.crPrivExclusao, 0) Then Exit Sub
				
				' Stops unless the user answers Yes.
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirma Exclusão") <> MsgBoxResult.Yes Then Exit Sub
				
				With oQL
					.CodEmpresa = HSIS.CodEmpresa
					.QLC_ExcluiSituacao(CShort(CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio)))
					If .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("QL Planejado/Controle/Exclui/Exercicio: " & CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio))
						' Cancela resets the frame and reloads List1, so the deleted year leaves
						' the list.
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
					End If
				End With
				
				lfLoading = False
				
			Case "SALVA"
				' In Inclui mode (1) the inclusion privilege is needed, otherwise the alteration
				' privilege.
				If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, If(liModoEdicao = 1, crEnumPrivilegios.crPrivInclusao, crEnumPrivilegios.crPrivAlteracao), 0) Then Exit Sub
				
				If CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio) = "" Then
					VBLibrary.VB6Methods.MsgBox6("Informe o Exercício!", MsgBoxStyle.Critical, "crítica")
					txeExercicio.SetFocus()
					Exit Sub
				End If
				
				' The first option saves situation 0, shown as "Aberto" in the list, and the
				' second saves 1, shown as "Fechado".
				If optSituacao(0).Value Then
					iSitu = 0
				Else
					iSitu = 1
				End If
				
				With oQL
					.CodEmpresa = HSIS.CodEmpresa
					' CShort fails on text that is not a number, and vbLabelTrap then reports the
					' error.
					.QLC_SetSituacao(CShort(CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio)), iSitu)
					If .Retorno = 0 Then
						CR77Lib.oAudit.CR_Registra("QL Planejado/Controle/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Exercicio: " & CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio))
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBCancela)
					End If
				End With
				
			Case "CANCELA"
				liModoEdicao = 0
				frEdicao.Caption = "<>"
				frEdicao.Enabled = False
				txeExercicio.Text = ""
				optSituacao(0).Value = True
				Call sCarregaExercicios()
				Me.CRTBAR1.CR_SetBarra("10222")
				
		End Select
		
vbLabelExit: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
vbLabelTrap: 
		' After showing the error, the handler resumes at vbLabelExit so the mouse pointer is
		' reset.
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume vbLabelExit
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		Call CR77Lib.setaHelpContextID(Me)
		Me.CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		Me.CRTBAR1.CR_SetBarra("10222")
		
		Me.Top = 45
		Me.Left = 45
		
		lsUsrPrivInd = D_DES.D_Priv.QLControle
		oQL = New o76QuadroLotacao
		With oQL
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		
		Call sCarregaExercicios()
		
	End Sub
	
	Private Sub sCarregaExercicios()
		
		On Error GoTo vbLabelTrap
		
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.List1.Clear()
		With oQL
			.CodEmpresa = HSIS.CodEmpresa
			.TotalSet = True
			' With TotalSet True the loop keeps reading until Retorno is nonzero, adding one line
			' per year, such as "2023 (Fechado)" for situation 1.
			.QLC_MontaSet(0)
			Do While .Retorno = 0
				Me.List1.AddItem(CStr(.QLC_Exercicio) & " (" & If(.QLC_Situacao = 0, "Aberto)", "Fechado)"), -1)
				.QL_LeProximo(crEnumQLModoSet.cr3Controle, 0)
			Loop 
		End With
		
vbLabelExit: 
		MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
vbLabelTrap: 
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Carrega Exercícios", 0)
		Resume vbLabelExit
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
	
	Private Sub List1_Click() Handles List1.Click
		
		' Takes the first four characters of the entry, so "2023 (Aberto)" gives "2023".
		txeExercicio.Text = Strings.Left(Me.List1.List(Me.List1.ListIndex), 4)
		
		frEdicao.Enabled = True
		frEdicao.Caption = "Edição"
		liModoEdicao = 0
		
		lfLoading = True
		With oQL
			.CodEmpresa = HSIS.CodEmpresa
			.TotalSet = False
			' With TotalSet False only the typed year is read back to fill the frame.
			.QLC_MontaSet(CShort(CRLib80.CRBiblioteca.GetTextBoxValue(txeExercicio)))
			If .Retorno = 0 Then
				frEdicao.Caption = "Edição"
				frEdicao.Enabled = True
				txeExercicio.Text = CStr(.QLC_Exercicio)
				' The situation is used as an index into optSituacao, so it must be 0 or 1.
				optSituacao(.QLC_Situacao).Value = True
				Me.CRTBAR1.CR_SetBarra("20121")
			End If
		End With
		lfLoading = False
		
	End Sub
	
	Private Sub optSituacao_Click(ByRef Index As Short)
		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBotao((crEnumTBBotoes.crTBSalva), crEnumTBBotaoStatus.crTBHabilitado)
			Me.CRTBAR1.CR_SetBotao((crEnumTBBotoes.crTBCancela), crEnumTBBotaoStatus.crTBHabilitado)
		End If
	End Sub
	
	Private Sub txeExercicio_Change() Handles txeExercicio.Change
		' Changes the user makes enable Save and Cancel.
		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBotao((crEnumTBBotoes.crTBSalva), crEnumTBBotaoStatus.crTBHabilitado)
			Me.CRTBAR1.CR_SetBotao((crEnumTBBotoes.crTBCancela), crEnumTBBotaoStatus.crTBHabilitado)
		End If
	End Sub
End Class
