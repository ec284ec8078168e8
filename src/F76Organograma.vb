Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class f76Organograma
	Inherits VBLibrary.VB6Form
	'-----------------------------------------------------------------
	' Programa  : 76 - Lotação
	' Objetivo  : Chamado da coleção de tipo TLotacao para carregar
	'             as lotações de uma empresa.
	'-----------------------------------------------------------------
	
	Private oLotacao As o76Lotacao
	Private oQL As o76QuadroLotacao
	Private iNroFilial As Short
	Private fLoading As Boolean
	Private sFormato As String = ""
	Private iNroPosicoes As Short
	Private vQuebras() As String
	Private nPosicao, nAltura As Single

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdBusca_Click() Handles cmdBusca.Click
		'-----------------------------------------------------------------
		' Objetivo    : Prepara para carregamento do organograma
		' Parâmetros  : -
		' Retorno     : -
		'-----------------------------------------------------------------
		oAudit.CR_Registra("Organograma/Busca:" & txeCompet.FormattedText)
		
		sCarregaOrganograma()
	End Sub

	Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
		oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
	End Sub

	Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
		'-----------------------------------------------------------------
		' Objetivo    : Controla alterações na seleção das filiais
		' Parâmetros  : Boolean -    Informa se pressionou OK na tela de
		'                            seleção das filiais
		' Retorno     : -
		'-----------------------------------------------------------------
		If pModo = True Then
			' 0 means no branch. With 0, nodes are not coloured by plan and sExibeDados shows
			' nothing.
			iNroFilial = CRFILIAL1.CR_NroFilial
		Else
			iNroFilial = 0
		End If
		
		' While Form_Load fills the branch selector, a Resposta only records the branch and does
		' not load the chart.
		If fLoading = False Then
			
			sCarregaOrganograma()
		End If
	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		'-----------------------------------------------------------------
		' Objetivo    : Carrega Form e o ambiente de trabalho
		' Parâmetros  : -
		' Retorno     : -
		'-----------------------------------------------------------------
		' Seta o HelpContextID para os controles do formulario
		setaHelpContextID(Me)

		Me.Icon = FMDI.Icon
		'Posição do form
		Me.Top = 4.5 * 10 'Twips To Points
		' 4.5 * 10 = 45.
		Me.Left = 4.5 * 10 'Twips To Points
		
		' Instanciação das váriveis
		oLotacao = New o76Lotacao
		With oLotacao
			.BDClasse = HSIS.BDClasse
			.BD = HSIS.BDConexao
		End With
		
		oQL = New o76QuadroLotacao
		With oQL
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
			.CodEmpresa = HSIS.CodEmpresa
			
			.QLP_BuscaCompetencias(List1)
		End With
		
		' Set before CR_Carrega and cleared after sFormato and iNroPosicoes are read.
		fLoading = True
		'Monta o combo de filiais
		
		CRFILIAL1.CR_DBConexao = HSIS.BDConexao
		CRFILIAL1.CR_DBClasse = HSIS.BDClasse
		CRFILIAL1.CR_CodEmpresa = HSIS.CodEmpresa
		CRFILIAL1.CR_IncluiMsgSelecao = True
		CRFILIAL1.CR_IncluiTODAS = False
		CRFILIAL1.CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.crFilSelCboNome
		CRFILIAL1.CR_TipoRestricao = oModObj.CR_TipoRestricao
		CRFILIAL1.CR_UsrNivel = HSIS.UsrNivel
		CRFILIAL1.CR_UsrNome = HSIS.UsrNome
		CRFILIAL1.CR_Carrega()
		
		sFormato = oModObj.CR_f76LotacaoFormato
		iNroPosicoes = oModObj.CR_f76LotacaoTotalPosicoes
		
		fLoading = False
	End Sub

	Private Sub Form_Resize() Handles MyBase.Resize
        On Error Resume Next
        If MyBase.WindowState = 0 Then
			' Fixed width of 19900 / 2.5 = 7960.
			Me.Width = 19900 / 2.5
			' The tree fills the height left below its top, less a 120 margin.
			Me.TVOrg.Height = Me.ScaleHeight - (Me.TVOrg.Top + 120)
			nAltura = Me.TVOrg.Height
		End If
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		'-----------------------------------------------------------------
		' Objetivo    : Finaliza instanciações e conexões.
		' Parâmetros  : Cancel - Indica cancelamento da descarga
		' Retorno     : Inteiro   - Cancela
		'-----------------------------------------------------------------
        On Error Resume Next
    End Sub

	Private Sub sCarregaOrganograma()
        '-----------------------------------------------------------------
        ' Objetivo    : Carrega organograma
        ' Parâmetros  :
        ' Retorno     :
        '-----------------------------------------------------------------
        On Error GoTo L1

        Dim nd As VBLibrary.VB6Node
        Dim sCod As String = ""
        Dim sKey As String = ""

        ' Invalid competence is rejected before the hourglass is set, so the cursor is never left
        ' busy.
        If oLib.CR_fValidaCompetencia(CStr(txeCompet.FormattedText)) <> 0 Then _
           oErr.CR_ExibeErros(535, "", 16, "Critica", 1) : Exit Sub
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Call sExibeDados("", "")

        With TVOrg
            '-----------------------------------------------------------------
            .Nodes.Clear()
            ' Inicializa a Treeview do organograma
            .Style = 7
            .Indentation = 2
            .LabelEdit = 1
            .ImageList = FMDI.ImageList1
            ' Every top-level lotação is added under this node's "Root" key.
            nd = .Nodes.Add(Nothing, 2, "Root", "Organograma", 0, 0)
            nd.Image = 17
            nd.Expanded = True
        End With

        With oLotacao
            '-----------------------------------------------------------------
            ' Inicializa a coleção de lotações
            .NroFilial = iNroFilial
            .CodEmpresa = P_EmpLotac

            ' Carrega a coleção
            Call .BuscaOrganograma(CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)), iNroFilial)

            ' Carrega o organograma com a coleção carregada
            Do While .Retorno = 0
                ' Monta o código do nó-pai
                If .NodoPai = .CodLotacao Then
                    ' A lotação whose parent code is its own code is top level and hangs under the
                    ' Root node.
                    sCod = "Root"
                Else
                    sCod = "F" & .NodoPai
                End If

                ' Somente para videificação
                Dim sTit As String = .CodLotacao & VBLibrary.VB6Methods.String6(iNroPosicoes - VBLibrary.VB6Methods.Len6(.CodLotacao), "0")

                ' Insere o nó na parte do Organograma
                sKey = "F" & .CodLotacao

                ' Parent key sCod must already be in the tree, so BuscaOrganograma must return
                ' each parent before its children. Keys must be unique. An error from Add jumps to
                ' L1, which ends the load and leaves only the nodes added so far.
                nd = TVOrg.Nodes.Add(CStr(sCod), 4, sKey, .CodLotacao & "-" & .Denominacao, 0, 0)

                'salva o código da lotação para ser utilizada no agrupamento
                nd.Tag = .CodLotacao

                nd.Expanded = True
                ' With no branch selected there is no staffing plan to check, so every node is
                ' drawn alike.
                If iNroFilial = 0 Then
                    nd.ForeColor = VBLibrary.VB6Support.FromOleColor6(0)
                    nd.Image = 19
                Else
                    ' Text excludes prompt and literals, so it holds only the six mask digits
                    ' without the slash.
                    If oQL.QLP_TemPlanejado(CInt(txeCompet.Text), iNroFilial, .CodLotacao) = True Then
                        nd.ForeColor = System.Drawing.Color.Blue
                        nd.Image = 19
                    Else
                        ' Silver marks a lotação with nothing planned. TVOrg_NodeClick tests for
                        ' this exact colour to skip such nodes, so change both together.
                        nd.ForeColor = System.Drawing.Color.Silver
                        nd.Image = 20
                    End If
                End If

                ' Advances the collection. The loop ends once Retorno is no longer 0.
                .LeProximo(crEnumLotSelectSet.cr2Organograma)
                VBLibrary.VB6Methods.DoEvents6()
            Loop
        End With

L0:
        ' Both the normal end and the error path pass here, so the cursor is always restored.
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

L1:
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    Private Sub List1_Click() Handles List1.Click
        ' Takes the first 7 characters, the length of the "####/##" mask with its slash. Setting
        ' Text raises txeCompet_Change, which enables cmdBusca.
        If List1.ListCount <> 0 Then txeCompet.Text = VB.Left(List1.Text, 7)
    End Sub

    Private Sub picDados_Click() Handles picDados.Click
		'-----------------------------------------------------------------
		' Objetivo    : Esconde caixa de informações
		' Parâmetros  : -
		' Retorno     : -
		'-----------------------------------------------------------------
		Me.picDados.Visible = False
		Me.lblResponsavel.Caption = ""
		Me.lblQLPlanejado.Caption = ""
		Me.lblQLExistente.Caption = ""

	End Sub
	
    Private Sub TVOrg_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TVOrg.NodeClick
        '-----------------------------------------------------------------
        ' Objetivo    : Banco de Talentos Short Description
        ' Parâmetros  : Node As MSComctlLib.Node - Nó
        ' Retorno     : -
        '-----------------------------------------------------------------
        On Error Resume Next

        Call sExibeDados("", "")
        ' Foi selecionado o próprio nó raiz
        If Node.Parent Is Nothing Then Exit Sub
        ' Foi selecionado um nó vazio
        If Node.ForeColor.Equals(System.Drawing.Color.Silver) Then Exit Sub
        ' Only lotação nodes carry keys starting with "F". The root's key is "Root".
        If VB.Left(Node.Key, 1) = "F" Then
            sExibeDados(Node.Text, CStr(Node.Tag))
        End If
    End Sub

    Private Sub sExibeDados(ByVal pTitulo As String, ByVal pCodLotacao As String)
		'-----------------------------------------------------------------
		' Objetivo    : Prepara para exibição de informações
		' Parâmetros  : pTitulo As String
		'               pCodLotacao As String
		' Retorno     : -
		'-----------------------------------------------------------------
        On Error Resume Next

        Me.lblLotacao.Caption = ""
		Me.lblResponsavel.Caption = ""
		Me.lblQLPlanejado.Caption = ""
		Me.lblQLExistente.Caption = ""
		
		' Called with empty arguments, this only clears the labels. The tree load and node clicks
		' use it that way.
		If iNroFilial = 0 Or pTitulo = "" Then Exit Sub
		
		With oQL
			.CodEmpresa = HSIS.CodEmpresa
            If .QLP_BuscaPosicao(CInt(CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet)), iNroFilial, pCodLotacao) = True Then
                Me.lblLotacao.Caption = pTitulo
                Me.lblResponsavel.Caption = .QLPResponsavel
                Me.lblQLPlanejado.Caption = CStr(.QLPQuantidade)
                Me.lblQLExistente.Caption = CStr(.Quantidade)
                Me.picDados.Visible = True
            End If
		End With
	End Sub

	Private Sub txeCompet_Change() Handles txeCompet.Change
		If CRLib80.CRBiblioteca.GetTextBoxValue(txeCompet) = "" Then
			cmdBusca.Enabled = False
			' Clearing the competence also resets the branch selection to none.
			CRFILIAL1.CR_SetFilial(0)
		Else
			cmdBusca.Enabled = True
		End If
	End Sub
End Class
