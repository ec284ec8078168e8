' Shows one cargo code's data on a form: its denomination, formatted CBO code, class and group,
' plus a tree of the filiais and lotações read for it, and lets the user open lookup lists and a
' factor search. The caller sets CR_CodCargo and CR_ModoConsulta first and then calls CR_Exibe,
' which locks the description boxes in query mode, puts the code into txCodigo and shows the form.
' sBuscaDadosCargo and sCarregaUnidades both read the code from txCodigo, so it must be filled
' before either runs. Lookup and factor results go straight into the form's text boxes.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Friend Class f77CargoDescricaoNovo
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Set only through CR_ModoConsulta and read by CR_Exibe, so it must be assigned before
	''' CR_Exibe is called.
	''' </summary>
	Dim mModoConsulta As Boolean
	
	Dim liModoEdicao As Short
	Dim lfLoading As Boolean

	Dim iOperacao As Short
	Dim iPontos As Short
	Dim Peso As Double

	Dim lfModoEdicaoL As Short
	Dim lfLoadingL As Boolean
	Dim iNroFilial As Short
	Dim o77CES_CONHECIMENTO As o77CES_CONHECIMENTO

	Private components As System.ComponentModel.IContainer
	Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public txtTipoConhecimento As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
	Public opDescr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optExige As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	''' <summary>
	''' Rebuilds TWUnidade with a root node and, under it, one node per filial, each holding its
	''' lotações, from the records oCesLtLoc returns for the cargo in txCodigo.
	''' </summary>
	Private Sub sCarregaUnidades()
		' SELECIONA UM NODE E CARREGA ITENS
		Dim TempNode As VBLibrary.VB6Node
		Dim sQualFilial, sQualLocal As String
		Dim lsLocalDes As String
		Dim lsLocalAux As String
		Dim liFilial As Short

		sQualFilial = ""
		sQualLocal = ""

		On Error GoTo L_Err
		Me.MousePointer = 11

		With TWUnidade
			.Nodes.Clear()
			.Style = 7
			.Indentation = 2
			.LabelEdit = 1
			.ImageList = CR77LibView.FMDI.ImageList1

			TempNode = .Nodes.Add(, 2, "Root", "Descrição Lotações", 0, 0)
			TempNode.Image = 9
			TempNode.Expanded = True
		End With

		With oCesLtLoc
			.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
			.CodCargo = txCodigo.Text
			.TotalSet = True
			.MontaSet(CR77Lib.P_EmpLotac)

			' A filial node is added only when NroFilial differs from the previous record, so
			' records must arrive grouped by filial; starting at 10000 makes the first record open
			' a filial node unless its number is 10000.
			liFilial = 10000
			While .Retorno = 0
				If .NroFilial <> liFilial Then
					TempNode = TWUnidade.Nodes.Add("Root", 4, "F" & .NroFilial, .NroFilial & " - " & CR77Lib.oModObj.CR_fGetNomeFilial(.NroFilial), 0, 0)
					TempNode.Tag = "F" & .NroFilial
					TempNode.Image = 13
					TempNode.Expanded = True
					liFilial = .NroFilial
				End If

				' Records with an empty CodLotacao add only their filial node. For filial 3 and
				' lotação A1 the node key is F3LA1, its parent key is F3 and its tag is @A1#3.
				If .CodLotacao <> "" Then
					sQualFilial = "F" & .NroFilial
					sQualLocal = sQualFilial & "L" & .CodLotacao
					TempNode = TWUnidade.Nodes.Add(sQualFilial, 4, sQualLocal, .CodLotacao & " - " & VB.Trim(oCesLtLoc.LDenominacao), 0, 0)
					TempNode.Tag = "@" & .CodLotacao & "#" & .NroFilial
					TempNode.Image = 17
					TempNode.Expanded = True
				End If

				.LeProximo()
			End While
		End With

		' A count above 1 means at least one node besides the root was added.
		If TWUnidade.Nodes.Count > 1 Then
			TWUnidade.SelectedItem = TWUnidade.Nodes.Item(1)
		End If

		' Focus is skipped while lfLoading is set.
		If Not lfLoading Then
			TWUnidade.SetFocus()
		End If

		Me.MousePointer = 0
		Return

L_Err:
		' When the error handler returns 5, execution continues at the statement after the failing
		' one; otherwise the routine exits and the pointer is reset.
		If CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Exibição da Tela") = 5 Then Resume Next
		Me.MousePointer = 0
		Return
	End Sub

	WriteOnly Property CR_CodCargo() As String
		Set(ByVal Value As String)
			mCodCargo = Value
		End Set
	End Property
	
	WriteOnly Property CR_ModoConsulta() As Boolean
		Set(ByVal Value As Boolean)
			mModoConsulta = Value
		End Set
	End Property
	
	Public Sub CR_Exibe()
		
		Me.MousePointer = 11
		If mModoConsulta Then
			txDescrSum.Locked = True
			txDescrDet.Locked = True
			txDescrReq.Locked = True
		End If
		sLimpaTela()
		txCodigo.Text = mCodCargo
		sMostraTela()
		Me.Show(0, Nothing)
		Me.MousePointer = 0
		
	End Sub
	
	Private Sub sBuscaDadosCargo()
		Dim oCargoGrupo As o76GrupoClasseCargo
		Dim oCargo As o76CadCargos
		
		On Error GoTo L_Err
		
		oCargoGrupo = New o76GrupoClasseCargo
		oCargo = New o76CadCargos
		
		Me.MousePointer = 11
		If txCodigo.Text = "" Then
			Exit Sub
		End If
		
		With oCargo
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
			CR77LibLogin.SetaConexao(.BD)
			.CodEmpresa = CR77Lib.P_EmpCargo
			.CodCargo = txCodigo.Text
			.TotalSet = False
			.TodosCargos = True
			.MontaSet()
			' If the cargo is not read, the group lookup is skipped and the labels keep their
			' previous text.
			If .Retorno = DAO_RETORNO.LEITURAOK Then
				lblCargo.Caption = .Denominacao
				lblCBO.Caption = VBLibrary.VB6Methods.Format6(.CodCBO, sCBOFormat, 0, 0)
			Else
				GoTo L_Sai
			End If
		End With
		
		With oCargoGrupo
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
			CR77LibLogin.SetaConexao(.BD)
			.CodEmpresa = CR77Lib.P_EmpCargo
			.CodCargo = txCodigo.Text
			.LocalizaCargo()
			If .Retorno = DAO_RETORNO.LEITURAOK Then
				lblClasse.Caption = .CodClasse
				lblGrupo.Caption = .CodGrupo & "-" & .Denominacao
				sGrupo = .CodGrupo
			' sGrupo is cleared only when no group exists; any other Retorno leaves its earlier
			' value.
			ElseIf .Retorno = DAO_RETORNO.NAOEXISTE Then 
				sGrupo = ""
			End If
		End With
		
L_Sai:
		oCargoGrupo = Nothing
		
		Me.MousePointer = 0
		Exit Sub
		
L_Err: 
		Dim lResult As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Busca Dados do Cargo", 0)
		' After the error message, L_Sai still runs so the busy pointer is restored.
		Resume L_Sai
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		' The filial number comes from the ItemData of the selected entry, not from its list text.
		iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
	End Sub
	
	''' <summary>
	''' Index picks the lookup: 0 for cargos, 1 for factor groups, anything else for lotações.
	''' Single quotes in company codes are doubled so they stay inside the SQL literal.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)
		Dim sSql As String
		
		sSql = ""
		Me.MousePointer = 11

		With PL1
			.Tipo = 0
			.Indice = Index
			If Index = 0 Then
				.Titulo = "Cadastro de Cargos"
				.Campo1 = "CodCargo"
				.Campo2 = "Denominacao"
				sSql = "CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
				.Sql = sSql

				' Numeric cargo codes are ordered by their numeric value, so 9 comes before 10.
				' The conversion syntax depends on the database type, and unknown types fall back
				' to TO_NUMBER.
				If CR77Lib.oModObj.CR_f76CodCargoNumerico() = True Then
					If CR77LibLogin.HSIS.BDClasse = DAO_BANCO_TIPO.ACESSO Then
						PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = DAO_BANCO_TIPO.ORACLE Then
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = DAO_BANCO_TIPO.SQLSERVER Or CR77LibLogin.HSIS.BDClasse = DAO_BANCO_TIPO.ADABAS Or CR77LibLogin.HSIS.BDClasse = DAO_BANCO_TIPO.MYSQL Then
						PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
					Else
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					End If
				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
				End If

				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
			ElseIf Index = 1 Then
				.Titulo = "Grupos de Fatores"
				.Campo1 = "CodGrupoFator"
				.Campo2 = "DenominacaoGrupo"
				.Sql = "CAD_GRUPO_FATOR"
				.SqlOrdCod = "ORDER BY CodGrupoFator ASC"
				.SqlOrdAlfa = "ORDER BY DenominacaoGrupo ASC"
			Else
				.Titulo = "Lotação"
				.Campo1 = "lotCodLotacao"
				.Campo2 = "lotDenominacao"
				.Sql = "LOTACAO WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
				.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
				.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"
			End If
			.Ativa()
		End With
		
	End Sub
	
	''' <summary>
	''' Uses the shared factor manager in search mode, limited to sGrupoFatores. The four factor
	''' boxes change only when the search returns True.
	''' </summary>
	Private Sub cmdBuscaFator_Click() Handles cmdBuscaFator.Click
		Dim oFator As CRFatorMgr80.CRGerenciadorFatores
		oFator = D_DES.oFator

		With oFator
			.CR_ModoOperacao = CRFatorMgr80.crEnumFATORModo.BUSCA
			.CR_CodGrupoFator = sGrupoFatores
			If .CR_Exibe() = True Then
				txFator.Text = .CR_CodFator
				txDescFator.Text = .CR_DenominacaoFator
				txNroGrau.Text = .CR_OrdemGrau
				txPontosGrau.Text = .CR_NumeroPontos
			End If
		End With
		oFator = Nothing

	End Sub
End Class
