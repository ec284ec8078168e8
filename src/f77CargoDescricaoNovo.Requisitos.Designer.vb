Partial Class f77CargoDescricaoNovo
    Inherits VBLibrary.VB6Form

    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents txtTipoConhecimento_003 As VBLibrary.VB6TextBox
    Public WithEvents txtTipoConhecimento_002 As VBLibrary.VB6TextBox
    Public WithEvents txtTipoConhecimento_001 As VBLibrary.VB6TextBox
    Public WithEvents Label26 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodGrupoFatores As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents FrGAP As VBLibrary.VB6Frame
    Public WithEvents TxGapAceito As VBLibrary.VB6TextBox
    Public WithEvents txFator As VBLibrary.VB6TextBox
    Public WithEvents txNroGrau As VBLibrary.VB6TextBox
    Public WithEvents txDescFator As VBLibrary.VB6TextBox
    Public WithEvents cmdBuscaFator As VBLibrary.VB6CommandButton
    Public WithEvents txPontosGrau As VBLibrary.VB6TextBox
    Public WithEvents txPeso As VBLibrary.VB6TextBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents optExige_000 As VBLibrary.VB6OptionButton
    Public WithEvents optExige_001 As VBLibrary.VB6OptionButton
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents lblGrupoFatores As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
End Class
