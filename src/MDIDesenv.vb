Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class MDIDesenv
	Inherits VBLibrary.VB6MdiForm
	
	'*****************************************
	'* Criação do Painel de controle         *
	'*****************************************
	
	' Definição de Variáveis de Restrição
	Dim fModuloBloqueado As Boolean '31/01/2005 - Variável para controlar se o Módulo foi bloqueado ou não.
	Dim fErroCargaMDI As Boolean '17/11/2005 - Variável para controlar o erro no processo de Carregamento da MDI
	
	
	Private Sub sSetStatus(ByVal pModo As Short)
		'*************************************************************************
		'* Ativa/Desativa controles de menus e toolbar de acordo com status(Modo)*
		'*************************************************************************
		
		On Error Resume Next
		
		' pModo is -1 or 0, which converts to True or False.
		mnuArqOpc(2).Enabled = pModo
		mnuArqOpc(3).Enabled = pModo
		mnuArqOpc(5).Enabled = pModo
		mnuCadastros.Enabled = pModo
		mnuCargos.Enabled = pModo
		mnuLotacao.Enabled = pModo
		mnuRelat.Enabled = pModo
		mnuCustom.Enabled = pModo
		
		Dim iAux As Short
		' Toolbar buttons are indexed from 1.
		For iAux = 1 To Toolbar.Buttons.Count
			Toolbar.Buttons.Item(iAux).Enabled = pModo
		Next 
		
	End Sub
	
	
	Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		stBar.Panels.Item(2).Text = ""
		' Caso não esteja com o valor correto, corrige.
		cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
        ' The combo text must read "code - name" and is split at the first "-". For example, "001
        ' - Matriz" gives code "001" and name "Matriz". Later hyphens stay in the name.
        CR77LibLogin.HSIS.CodEmpresa = VB.Trim(VB.Left(CStr(cbEmpresa.Text), InStr(CStr(cbEmpresa.Text), "-") - 1))
        CR77LibLogin.HSIS.NomeEmpresa = VB.Trim(VB.Mid(CStr(cbEmpresa.Text), InStr(CStr(cbEmpresa.Text), "-") + 1))

        ' Carrega Estrutura de Fatores específica da Empresa
        If CR77Lib.CR_f77IniciaEmpresa() Then
            stBar.Panels(2).Text = CR77LibLogin.HSIS.CodEmpresa + "-" + CR77LibLogin.HSIS.NomeEmpresa
            With CR77Lib.oRegistry
                .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.HKEY_LOCAL_MACHINE
                .CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = "Mitadex\" + CR77LibLogin.HSIS.VERSAO
                ' The chosen company is stored in the registry under HKEY_LOCAL_MACHINE, in the
                ' key for the running version.
                Dim dclRetorno As Short = .CR_GravaValor("UltimaSelecao", "Empresa", CR77LibLogin.HSIS.CodEmpresa)
            End With

            With CR77Lib.oModObj
                .CR_NroWSAtual = CR77LibLogin.HSIS.NroEstacao
                .CR_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                .CR_TipoRestricao = CR77Lib.oSegMgr.CR_TipoRestricao((CR77LibLogin.HSIS.CodEmpresa))
            End With
            CR77Lib.oAudit.CR_aCodEmpresa = CR77LibLogin.HSIS.CodEmpresa

            sSetStatus(-1)
            ' The same enable-then-restrict order as the unlock path is used here.
            If Not D_DES.D_fVerificaAcesso() Then sSetStatus(0)
            CR77Lib.fVerificaChaveCripto()
            ' The selection panel closes only after the company loads; on failure it stays open
            ' for another choice.
            picSelEmp.Visible = False
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub cmdFecha_Click() Handles cmdFecha.Click
        picSelEmp.Visible = False
        ' Only the company button is re-enabled here; menus keep the state sSetStatus left.
        Toolbar.Buttons.Item("EMPRESA").Enabled = True
	End Sub
	
	
    Private Sub MDIForm_Load() Handles MyBase.Load
        On Error GoTo Erro

        Dim sValorOpcaoModulo As String = ""
        Dim sResult As Short

        '* Inicializa o Tamanho da MDI
        CR77LibView.CR_s76SetMDI(Me)
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

        fErroCargaMDI = False
        mnuArqOpc(4).Checked = CR77LibLogin.HSIS.MostraTituloTBar
        ' Menus and toolbar stay disabled until a company is selected.
        sSetStatus(0)
        'Inicializa o módulo de Seg/Login/Cryptografia
        sResult = VisualBasic6_Support.App6.PrevInstance
        If Not CR77Lib.CR_f77Inicializa(sResult, Microsoft.VisualBasic.Command(), CR77LibLogin.HSIS.NroModulo) Then GoTo UnloadForm

        sResult = CR77Lib.CR_f77VerificaAtualizacao()
        ' Only 0 or 1 from the update check lets loading continue; any other value unloads the
        ' form.
        If (sResult < 0) Or (sResult > 1) Then GoTo UnloadForm

        If Not CR77LibView.CR_f76CarregaEmpresasUsuario() Then GoTo UnloadForm

        '03/04/2003 - Carrega Chave do Cliente do Banco da Mitadex
        CR77Lib.fBuscaChaveClienteNaMitadex()

        '03/04/2003 - Carrega Versão do Licenciamento
        stBar.Panels(4).Text = "Versão: " & CR77Lib.gVersaoLicenca.Replace("777", "800")

        sResult = CR77LibView.CR_f77CarregaCustomizacoes()

        'Inicializa o Gerenciador de Fatores
        With D_DES.oFator
            .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
            .CR_BDConexao = CR77LibLogin.HSIS.BDConexao

            sResult = .CR_Inicializa()
        End With

        'Inicializa o Configurador de Help
        VisualBasic6_Support.App6.HelpFile = CR77Lib.CR_f76SetCaminhoAjuda("CRAvc77.chm")
        CR77Lib.setaHelpContextID(Me)

        CR77Lib.oFAD.CR_fGetOpcaoModulo(4, 6, sValorOpcaoModulo)

        ' Option 4/6 equal to "1" shows the vacancy menu and its separator and sets
        ' C_VincMovimQuadroVagas; any other value hides them.
        If Trim(sValorOpcaoModulo) = "1" Then
            D_DES.C_VincMovimQuadroVagas = 1
            mnuLotOpc_009.Visible = True
            mnuLotOpc(10).Visible = True
        Else
            D_DES.C_VincMovimQuadroVagas = 0
            mnuLotOpc_009.Visible = False
            mnuLotOpc(10).Visible = False
        End If

        CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 26, sValorOpcaoModulo)
        ' Option 9/26 equal to "1" hides the screen-recording button.
        If sValorOpcaoModulo.Trim = "1" Then
            Toolbar_Button99.Visible = False
        End If

        VisualBasic6_Support.App6.HelpFile = CR77Lib.CR_f76SetCaminhoAjuda("CRAvc77.chm")
        CR77Lib.setaHelpContextID(Me)

        fModuloBloqueado = False

        stBar.Panels.Item(3).Text = "ATIVO"

        ' This must match the "D" test in mnuArqOpc_click so the first Bloqueia click locks.
        mnuArqOpc(3).Tag = "D"
        ' Starts the inactivity and schedule check of Timer1, once a second.
        Timer1.Interval = 1000

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Me.Show()

        Exit Sub

' After an error is shown, execution falls through into UnloadForm.
Erro:
        sResult = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VB.MsgBoxStyle.Critical, "Carga da MDI", 0)

UnloadForm:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        ' This flag makes QueryUnload close without asking for confirmation.
        fErroCargaMDI = True
        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub

    End Sub

    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        '31/01/2005 - Se o Módulo foi bloqueado, não deixar fechá-lo.
        If fModuloBloqueado Then
            VBLibrary.VB6Methods.MsgBox6("Desbloqueie o Módulo para encerrar!", VB.MsgBoxStyle.Critical, "Aviso")
            Cancel = True
        Else
            If Not fErroCargaMDI Then
                ' The form closes only when the confirmation routine returns False.
                Cancel = CR77Lib.CR_f76ConfirmaEncerramento()
            End If
        End If

        Exit Sub
    End Sub
	
	Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' *** Encerramento dos Módulos de Seg/Login/Cryptografia
		CR77Lib.CR_s77FechaCustomizacoes()
		
		' The connection is closed after the customizations are shut down.
		CR77LibLogin.HSIS.BDConexao.Close()
		CR77LibLogin.HSIS.BDConexao = Nothing
		
	End Sub
	
	
	Private Sub mnuAjuOpc_click(ByRef Index As Short)
		
		On Error Resume Next
		'10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
		picSelEmp.Visible = False
		
		Select Case Index
			Case 0 ' Procurar ajuda sobre...
				CR77LibHHelp.CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)
			Case 2 ' Sobre o Mitadex...
				f77InfoSessao.Show(1)
		End Select
		
	End Sub
	
	
	Private Sub mnuArqOpc_click(ByRef Index As Short)
		'***************************************************
		'* Versão 1.0 do Módulo de Segurança/Cryptografia  *
		'*                                                 *
		'* OBS.: Por homogeneidade, cada vez que se alterar*
		'* qualquer item de Menu ou ToolBar, alterar TODOS *
		'* os demais                                       *
		'* Âmbito: Menu Arquivo-Options                    *
		'***************************************************
		
		Dim oLoginPerfil As CRLgnMgr80.CRPerfil
		Dim fResult As Boolean
		
		On Error Resume Next
		
		Select Case Index
			Case 0 ' Seleção de Empresa
				' Changing company while any child form is open is refused with message 725.
				If Not (Me.ActiveForm Is Nothing) Then
					Dim iRet As Short = CR77Lib.oErr.CR_ExibeErros(725, "", VB.MsgBoxStyle.Critical, "Seleção", 1)
					 'O IDENTIFICADOR 725 É  "Favor fechar quaisquer telas abertas, antes de alterar a seleção de Empresa."
				Else
					picSelEmp.Visible = True
					' Everything stays disabled until a company is picked or the panel is closed.
					sSetStatus(0)
				End If
			Case 2 ' Altera senha
				fResult = CR77LibLogin.oLogin.CR_TrocaSenha(CR77LibLogin.HSIS.UsrNome)
				If fResult Then
					CR77Lib.oAudit.CR_Registra("Troca de Senha")
				End If
			Case 3 ' Bloqueia módulo
				' The tag holds the lock state: "D" means unlocked and "B" means locked.
				' MDIForm_Load sets "D".
				If CR77LibView.FMDI.mnuArqOpc(3).Tag = "D" Then
					'a próxima verificação é usada pra impedir que o módulo seja bloqueado com telas de filiais aberas. solução em 31/01/05
					If Not CR77LibView.FMDI.ActiveForm Is Nothing Then
						VBLibrary.VB6Methods.MsgBox6("Feche todas as telas para bloquear o Módulo!", VB.MsgBoxStyle.Critical, "Seleção")
					Else
						
						' Desativar botões da toolbar e quadro
						sSetStatus(0)
						
						CR77LibView.FMDI.mnuArqOpc(0).Enabled = False
						CR77LibView.FMDI.mnuArqOpc(2).Enabled = False
						CR77LibView.FMDI.mnuArqOpc(4).Enabled = False
						
						CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
						CR77LibView.FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
						CR77LibView.FMDI.mnuArqOpc(3).Tag = "B"
						
						' 27/01/2005 - esconder picture de escolha de empresas
						picSelEmp.Visible = False
						'UPGRADE_WARNING: Acesso a uma propriedade padrão do icontrol a8c309ed-694b-4219-bb28-4c5bfb788d4d tem um novo comportamento.
						Toolbar.Buttons.Item("EMPRESA").Enabled = False
						
						' 31/01/05 - Nessa parte do código, foi adicionada a linha abaixo para
						' alterar o status do Painel para (BLOQUEADO) e também foi criada uma variável
						' cujo papel é controlar se o Modulo foi bloqueado ou não!!
						stBar.Panels.Item(3).Text = "BLOQUEADO"
						' Only the manual lock sets this flag, and QueryUnload checks it. The
						' timer lock uses I_ModBloqInatRestAcesso and disables Sair instead.
						fModuloBloqueado = True
					End If
				Else
					' The module stays locked unless the login returns a profile with a non-empty
					' user ID.
					oLoginPerfil = CR77LibLogin.oLogin.CR_LoginInterno(CR77LibLogin.HSIS.UsrNome)
					If Not oLoginPerfil Is Nothing Then
						If oLoginPerfil.CR_UserID <> "" Then
							
							' Everything is enabled first, then disabled again if the access check
							' fails, so this order must be kept.
							sSetStatus(-1)
							'21/08/2012 - Chamada para se verificar a permissão de acesso a Grava Tela
							'quando o módulo é ativado.
							If Not D_DES.D_fVerificaAcesso() Then sSetStatus(0)
							
							CR77LibView.FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
							CR77LibView.FMDI.mnuArqOpc(3).Tag = "D"
							'UPGRADE_WARNING: O limite inferior da coleção não é mais  ser 0 . Clique aqui para obter mais informações.
							CR77LibView.FMDI.mnuArqOpc(0).Enabled = True
							'UPGRADE_WARNING: O limite inferior da coleção não é mais  ser 0 . Clique aqui para obter mais informações.
							CR77LibView.FMDI.mnuArqOpc(2).Enabled = True
							'UPGRADE_WARNING: O limite inferior da coleção não é mais  ser 0 . Clique aqui para obter mais informações.
							CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
							'UPGRADE_WARNING: O limite inferior da coleção não é mais  ser 0 . Clique aqui para obter mais informações.
							CR77LibView.FMDI.mnuArqOpc(4).Enabled = True
							
							fModuloBloqueado = False
							'UPGRADE_WARNING: Conversões significativas podem gerar comportamentos do código na execução . Clique para obter mais informações.
							stBar.Panels(3).Text = "ATIVO"
						End If
					End If
				End If
			Case 4 ' Mostra Título ToolBar
				mnuArqOpc(4).Checked = Not (mnuArqOpc(4).Checked)
				CR77LibLogin.HSIS.MostraTituloTBar = mnuArqOpc(4).Checked
				
			Case 6 ' Sair
				VBLibrary.VB6Methods.Unload6(Me)
		End Select
		
	End Sub

    Private Sub mnuCadOpc_Click(ByRef Index As Short)
        On Error GoTo Erro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
        picSelEmp.Visible = False

        Select Case Index
            Case 0 ' Fatores
                With D_DES.oFator
                    .CR_DirRoot = CR77LibLogin.HSIS.DiretorioRoot
                    .CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.Manutencao
                    .CR_MostraTitulo = CR77LibLogin.HSIS.MostraTituloTBar
                    Dim dclRetorno As Short = .CR_Exibe
                End With

            Case 2 ' CH's
                f77Competencia.Show(0)

        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub
Erro:

        Dim x As Short
        x = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VB.MsgBoxStyle.Critical, "Cadastros", 0)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub
	
	Private Sub mnuCrgOpc_Click(ByRef Index As Short)
		'************************************************************************
		'* Versão 8.0                                                           *
		'************************************************************************
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		'10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
		picSelEmp.Visible = False
		
		Select Case Index
			Case 0 ' Descrição
				VBLibrary.VB6Methods.Load6(f77CargoDescricaoNovo)
				With f77CargoDescricaoNovo
					.CR_CodCargo = ""
					.CR_ModoConsulta = False
					
					.CR_Exibe()
				End With
			Case 2 ' Distribuição
				f77DistribuicaoSalarial.Show(0)
				
		End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
TrataErro: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Cargos")
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	
	Private Sub mnuCustomOpc_Click(ByRef Index As Short)
		
		'10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
		picSelEmp.Visible = False
		' The menu item's Tag names the routine to run.
		CR77Lib.CR_s77ExecutaCustomizacao((CR77LibLogin.HSIS.NroModulo), CStr(mnuCustomOpc(Index).Tag))
		
	End Sub
	
	
	Private Sub mnuLotOpc_Click(ByRef Index As Short)
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		'10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
		picSelEmp.Visible = False
		
		Select Case Index
            Case 0 ' Situação do Planejamento(QL)
                f77QLControle.Show(0)
            Case 2 ' Composição de Encargos por Lotação - Valor.///
                f77EncargosLotacao.Show(0)
            Case 3 ' Composição de Encargos por Filial - Valor.///
                f77EncargosFilial.Show(0)
            Case 4 ' Quadro de Lotação Planejado - Valor.///
                ' The planned and existing screens need the ValorEncargo column; without it the
                ' user is told to run an update instead.
                If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("CES_QL_TEMPORARIO_DET_ENC", "ValorEncargo") Then
                    'UPGRADE_WARNING: O valor de CrtCancel tem um novo comportamento. Clique para obter mais informações.
                    'UPGRADE_WARNING: A constante vbCritical tem uma nova definição Clique aqui para obter mais informações.
                    VBLibrary.VB6Methods.MsgBox6("Por favor, execute o serviço de atualização nº 666", VB.MsgBoxStyle.Critical, "Crítica")
                Else
                    f77QLPlanejado.Show(0)
                End If
            Case 5 ' Quadro de Lotação Existente - Valor.///
                If Not CR77Lib.oModObj.CR_f77ExisteColunaTabela("CES_QL_TEMPORARIO_DET_ENC", "ValorEncargo") Then
                    'UPGRADE_WARNING: O valor de CrtCancel tem um novo comportamento. Clique para obter mais informações.
                    'UPGRADE_WARNING: A constante vbCritical tem uma nova definição Clique aqui para obter mais informações.
		            VBLibrary.VB6Methods.MsgBox6("Por favor, execute o serviço de atualização nº 666", VB.MsgBoxStyle.Critical, "Crítica")
                Else
                    f77QLExistente.Show(0)
                End If
            Case 6 ' Rotatividade
                f77Rotatividade.Show(0)
            Case 8 ' Organograma
                f76Organograma.Show(0)
        End Select

FsAnt:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Dim x As Short
        x = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, VB.MsgBoxStyle.Critical, "Lotação", 0)
        ' Resuming at FsAnt restores the cursor after the error is shown.
        Resume FsAnt
		
    End Sub

    Private Sub mnuLotOpcQdrVagas_Click(ByRef Index As Short)

        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Select Case Index
            Case 0
                f77QuadroVagas.Show(0)

            Case 1
                f77GeracaoQuadroVagas.Show(0)
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Quadro de Vagas")

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

	
	
	Private Sub mnuRelOpc_Click(ByRef Index As Short)
		'************************************************
		'* Âmbito: Menu Relatórios
		'************************************************
		
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		'10/05/2005 - picSelEmp deve sumir quando qualquer menu for clicado
		picSelEmp.Visible = False
		
		Select Case Index
			' Index 0 does nothing.
			Case 0
			Case 2 ' Relatórios Especiais
                f77DlgRelatEspecial.Show(0)
        End Select
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	
	Private Sub Timer1_Timer() Handles Timer1.Timer
		
		'***************************************************
		'* Versão 2.0 do Módulo de Segurança/Cryptografia
		'* Verificação de inatividade do usuário no Módulo
		'***************************************************
		
		Dim iTempInativo As Integer
		Dim oLoginPerfil As CRLgnMgr80.CRPerfil
		Dim LastInput As LASTINPUTINFO
		Dim frmAux As VBLibrary.VB6Form
		
		' cbSize must be set before GetLastInputInfo is called.
		LastInput.cbSize = VBLibrary.VB6Methods.Len6(LastInput)
		
		' pega o tempo de ociosidade em segundos
		CR77LibWAPI.GetLastInputInfo(LastInput)
		' Idle seconds are the milliseconds since the last input divided by 1000 and rounded, e.g.
		' GetTickCount 95000 with dwTime 35000 gives 60.
		iTempInativo = VB.FormatNumber((CR77LibWAPI.GetTickCount() - LastInput.dwTime) / 1000, 0)
		
		' The lock checks run only while unlocked; once I_ModBloqInatRestAcesso is set, each tick
		' goes straight to the unlock attempt below.
		If Not CR77Lib.I_ModBloqInatRestAcesso Then
			
			'atribui TempAnterior com o valor de iTempoInativo
			CR77Lib.I_TempoAnterior = iTempInativo
			
			' verifica se esta ativada a restricao por horário
			' se o nivel de permissão for admin não executar esta rotina
			
			If (CR77Lib.I_RestricaoHorario = 1) And (CR77LibLogin.HSIS.UsrNivel) Then
				'Verifica se está em horário permitido
				If Not CR77Lib.oModObj.CR_f77VerificaRestrHorario(CR77LibLogin.HSIS.UsrNome, CR77Lib.I_ProcGeracaoAtivo) Then
					'restrição por horário não ativado
					
					If CR77Lib.I_TempoMaxInatividade > 0 Then 'Verifica se está ativada a restrição por tempo de inatividade
						' The limit is held in minutes, so a value of 5 locks at 300 idle seconds.
						If iTempInativo >= (CR77Lib.I_TempoMaxInatividade * 60) Then
							CR77Lib.oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
						Else
							GoTo FsAnt
						End If
					Else
						GoTo FsAnt
					End If
				Else
					CR77Lib.oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
				End If
			Else
				If CR77Lib.I_TempoMaxInatividade > 0 Then 'Verifica se está ativada a restrição por tempo de inatividade
					If iTempInativo >= (CR77Lib.I_TempoMaxInatividade * 60) Then
						CR77Lib.oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
					Else
						GoTo FsAnt
					End If
				Else
					GoTo FsAnt
				End If
			End If
			
			' The timer is set to tick once per second while locked.
			CR77LibView.FMDI.Timer1.Interval = 1000
			' Módulo Bloqueado -- restaurar a situação--> Botão bloquear para desbloquear
			CR77Lib.I_ModBloqInatRestAcesso = True
			sSetStatus(0)
            ' 08/03/2005 - hachurando as mnus de arquivo
            CR77LibView.FMDI.mnuArqOpc(0).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(2).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(3).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(4).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(6).Enabled = False

            ' esconder picture de escolha de empresas
            picSelEmp.Visible = False
            'UPGRADE_WARNING: Acesso a uma propriedade padrão do icontrol a8c309ed-694b-4219-bb28-4c5bfb788d4d tem um novo comportamento.
            Toolbar.Buttons.Item("EMPRESA").Enabled = False
			
			'UPGRADE_WARNING: Conversões significativas podem gerar comportamentos do código na execução . Clique para obter mais informações.
			stBar.Panels(3).Text = "BLOQUEADO"
			' salva as referencias de cada form
			For	Each frmAux In VisualBasic6_Support.Forms6
				' This window is left enabled; every other visible form is disabled until unlock.
				If (frmAux.Visible) And (frmAux.Name <> Me.Name) Then
					frmAux.Enabled = False
				End If
			Next frmAux
		End If
		
		'se iTempInativo for > que o IprocGeracaoAtivo, desconsiderar o tempo de geração
		'critica para que o módulo não se desbloqueie antes do término prematuro da geração automatica de notas
		If Not ((CR77Lib.I_ProcGeracaoAtivo > 0) And (iTempInativo >= CR77Lib.I_TempoAnterior)) Then
			oLoginPerfil = CR77LibLogin.oLogin.CR_LoginInternoFlexivel(CR77LibLogin.HSIS.UsrNome)
			If Not oLoginPerfil Is Nothing Then
				If oLoginPerfil.CR_UserID <> "" Then
					' The session user fields are overwritten from the profile returned by the
					' login.
					CR77LibLogin.HSIS.UsrNivel = oLoginPerfil.CR_UserNivel
					CR77LibLogin.HSIS.UsrNome = oLoginPerfil.CR_UserID
					CR77LibLogin.HSIS.UsrNomeNivel = oLoginPerfil.CR_UserNomeNivel
					CR77LibLogin.HSIS.UsrPrivilegioNivel = oLoginPerfil.CR_UserPrivilegioNivel
					CR77Lib.oAudit.CR_aUserID = UCase(CR77LibLogin.HSIS.UsrNome)
					
					sSetStatus(-1)
					'21/08/2012 - Chamada para se verificar a permissão de acesso ao Grava Tela quando o módulo é ativado.
					If Not D_DES.D_fVerificaAcesso() Then sSetStatus(0)
					' desbloqueia todos forms
					
					CR77LibView.FMDI.mnuArqOpc(0).Enabled = True
					CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
					CR77LibView.FMDI.mnuArqOpc(2).Enabled = True
					CR77LibView.FMDI.mnuArqOpc(4).Enabled = True
					CR77LibView.FMDI.mnuArqOpc(6).Enabled = True
					'UPGRADE_WARNING: Conversões significativas podem gerar comportamentos do código na execução . Clique para obter mais informações.
					stBar.Panels(3).Text = "ATIVO"
					' Every disabled form is re-enabled here, not only those this timer disabled.
					For	Each frmAux In VisualBasic6_Support.Forms6
						If (Not frmAux.Enabled) Then
							frmAux.Enabled = True
						End If
					Next frmAux
					
					' Módulo Bloqueado --restaurar a situação--> Botão desbloquear para bloquear
					
					CR77Lib.I_ModBloqInatRestAcesso = False
					
					CR77LibView.FMDI.Timer1.Interval = 1000
					' This resets the baseline so the next lock compares against current idle
					' time.
					CR77Lib.I_TempoAnterior = iTempInativo
					CR77Lib.oAudit.CR_Registra("Módulo desbloqueado")
				End If
			End If
		End If
		
FsAnt: 
	End Sub
	
	
	Private Sub Toolbar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick
		
		Dim sKey As String
		
		'UPGRADE_WARNING: Não foi possível resolver a propriedade padrão do objeto Button. Clique para obter mais informações.
		sKey = Button.Key
		
		Select Case sKey
			Case "SAI" ' Sai
				' Toolbar keys reuse the menu handlers, so these indexes must match their Select
				' Case values.
				mnuArqOpc_click(6)
				
			Case "EMPRESA" ' Seleciona Empresa
                mnuArqOpc_click(0)
			Case "CALENDAR" ' Calendário
				'05/02/2004 - Caso tenha clicado em calendário, setar o cursor para waiting
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				CR77Lib.I_dArgRet = CR77Lib.oCalend.CR_GetData(("")) ' Retorna data
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Case "CALC" ' Calculadora
				
				'05/02/2004 - Caso tenha clicado em calculadora, setar o cursor para waiting
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				' The calculator is started only when it is not already running.
				If Not CR77LibWAPI.CR_f76Executando("Calculadora") Then Shell("calc.exe", AppWinStyle.NormalFocus)
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			Case "AJUDA" ' Ajuda
				mnuAjuOpc_click(0)
            Case "DESCRICAO" ' Cargos
                mnuCrgOpc_Click(0)
            Case "DISTRIBUICAO" ' Distribuição salarial
                mnuCrgOpc_Click(2)
            Case "QLPLANEJADO"
                mnuLotOpc_Click(4)
            Case "QLEXISTENTE"
                mnuLotOpc_Click(5)
            Case "ORGANOGRAMA"
                mnuLotOpc_Click(8)
            Case "GRAVATELA"
                CR77LibView.sAbreGravador()
		End Select
	End Sub
	
	Private Sub MDIDesenv_LocationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
		GetPosMonitor()
	End Sub
	
	Private Sub MDIDesenv_Resize() Handles MyBase.Resize
		GetPosMonitor()
        CR77LibView.CR_s76SetaImgFundo(CR77LibLogin.HSIS.CustomID)
    End Sub

    Private Sub GetPosMonitor()
        If Screen.AllScreens.Count >= 2 Then
            ' The window counts as on screen 1 when its centre lies past the primary screen's
            ' width. For example, X 1500 and width 1000 give centre 2000, which is past 1920. A
            ' window left of the primary screen yields 0.
            If ((Me.Location.X + (Me.Size.Width) \ 2)) > Screen.AllScreens(0).Bounds.Width Then

                CR77LibView.FMDINroTela = 1
            Else
                CR77LibView.FMDINroTela = 0
            End If
        Else
            CR77LibView.FMDINroTela = 0
        End If
    End Sub
End Class
