' A form whose check boxes switch individual filter selectors on or off, while its search button
' and consolidated option reload the table through sBuscaQuadro. Unchecking a filter resets its
' selector, disables it and clears the matching field (iNroFilial, sCodLotacao, sTpPessoa);
' checking it enables the selector again. The consolidated option clears and locks all three
' filters before reloading. fCriticaParametros swaps non-numeric parameter text for defaults and
' stores the charges percentage in nEncargos.
Option Strict Off
Option Explicit On

Imports VBLibrary

Imports System.ComponentModel
Imports System.Drawing
Imports VBLibrary.VB6Methods

Imports VB = Microsoft.VisualBasic


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class f77QLPlanejado
	Inherits VBLibrary.VB6Form

	'NOVAS VARIAVEIS
	Private WithEvents oQLP As o76QuadroLotacao

	Dim fLoading As Boolean
	Dim iModoEdicao As Short
	Dim iNroFilial As Short
	Dim lTotalQL As Integer
	Dim nTotalOrc As Double
	Dim fExpande As Boolean

	Dim nValorOrc As Double
	Dim nValorEnc As Double

	Dim iOpcaoGeracao As Short

	Dim fInformado As Boolean

	Dim nEncargos As Double
	Dim fValorMedio As Boolean
	Dim vChave() As String
	Dim liSituacao As Short
	Dim iNroFilialAnt As Short

	Private ValorFixoEncargos As Double

#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer

	Public opRel As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opTpEncargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optOrcam As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optValor As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
#End Region


	'************************************************************************************
	' Nome.........: fCriticaParametros
	'************************************************************************************
	Private Function fCriticaParametros() As Boolean
		' With On Error Resume Next any runtime error is skipped and execution still reaches fOK =
		' True, so every path shown returns True.
		On Error Resume Next

		Dim fOK As Boolean

		fOK = False

		'Critica QHAjuste
		If Not IsNumeric6(txQHAjuste.Text) Then
			' Non-numeric text is overwritten with 220 rather than failing the check.
			txQHAjuste.Text = CStr(220)
		End If

		'Critica PercEncargos
		If Not IsNumeric6(txPercEncargos.Text) Then
			txPercEncargos.Text = CStr(1)
		End If
		' This is read after the default is written, so text such as "abc" becomes "1" and
		' nEncargos becomes 1.0.
		nEncargos = CDbl(txPercEncargos.Text)

		fOK = True

		fCriticaParametros = fOK

	End Function

	Private Sub chkConsolidado_Click() Handles chkConsolidado.Click
		' The filters are cleared before they are disabled, so none keeps a checked value while
		' consolidated is on.
		If chkConsolidado.Value = 1 Then
			' Checando ConsolidaÁ„o... Travar as outras opÁıes
			chkPorFilial.Value = 0
			chkPorFilial.Enabled = False
			chkPorLotacao.Value = 0
			chkPorLotacao.Enabled = False
			chkPorTpPessoa.Value = 0
			chkPorTpPessoa.Enabled = False
		Else
			chkPorFilial.Enabled = True
			chkPorLotacao.Enabled = True
			chkPorTpPessoa.Enabled = True
		End If
		' The reload runs both when the box is checked and when it is unchecked.
		Call sBuscaQuadro()
	End Sub

	Private Sub chkGeraAvante_Click() Handles chkGeraAvante.Click
		If chkGeraAvante.Value = 0 Then
			txMeses.Enabled = False
			' Clearing the text leaves no old month count behind once the option is off.
			txMeses.Text = ""
		Else
			txMeses.Enabled = True
			' SetFocus comes after enabling because a disabled control cannot take focus.
			txMeses.SetFocus()
		End If
	End Sub

	Private Sub chkPorFilial_Click() Handles chkPorFilial.Click
		If chkPorFilial.Value = 0 Then
			CRFILIAL1.CR_ResetFilial()
			CRFILIAL1.CR_Habilita = False
			iNroFilial = 0
		Else
			CRFILIAL1.CR_SetFilial(0) 'Procurar a Unica Filial ou selecionar outra
			CRFILIAL1.CR_Habilita = True
		End If
	End Sub

	Private Sub chkPorLotacao_Click() Handles chkPorLotacao.Click
		If chkPorLotacao.Value = 0 Then
			CRLOT1.CR_ResetLotacao()
			CRLOT1.CR_Habilita = False
			sCodLotacao = ""
		Else
			CRLOT1.CR_Habilita = True
			CRLOT1.CR_SetLotacao("")
		End If
	End Sub

	Private Sub chkPorTpPessoa_Click() Handles chkPorTpPessoa.Click
		If chkPorTpPessoa.Value = 0 Then
			CRTPES1.CR_ResetTipoPessoa()
			CRTPES1.CR_Habilita = False
			sTpPessoa = ""
		Else
			CRTPES1.CR_SetTipoPessoa("")
			CRTPES1.CR_Habilita = True
		End If
	End Sub

	Private Sub cmdBusca_Click() Handles cmdBusca.Click
		' This gives the same reload as toggling the consolidated option, run on demand.
		sBuscaQuadro()
	End Sub


End Class
