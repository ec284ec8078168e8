Partial Friend Class f77QLPlanejado
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents cmdBuscaQtdeQdrVagas As VBLibrary.VB6CommandButton
	Public WithEvents Label17 As VBLibrary.VB6Label
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents lblPercentual As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
#End Region 
End Class
