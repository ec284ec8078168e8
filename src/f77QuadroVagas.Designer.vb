<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77QuadroVagas
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents grQdrVag As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents chkReprovada As VBLibrary.VB6CheckBox
    Public WithEvents frmResponsavel As VBLibrary.VB6Frame
    Public WithEvents CRMATR3 As CRSelMat80.CRMATR
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents chkAprovada As VBLibrary.VB6CheckBox
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txDataAprovacao As VBLibrary.VB6MaskEdBox
    Public WithEvents CRMATR2 As CRSelMat80.CRMATR
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkOcupada As VBLibrary.VB6CheckBox
    Public WithEvents txeDataOcupacao As VBLibrary.VB6MaskEdBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents chkDesabilitada As VBLibrary.VB6CheckBox
    Public WithEvents txDescricao As VBLibrary.VB6TextBox
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents txNroVaga As VBLibrary.VB6TextBox
    Public WithEvents txeDataCriacao As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDataDesabilitacao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents frCompet As VBLibrary.VB6Frame
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents frFiltros As VBLibrary.VB6Frame
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents txLotac As VBLibrary.VB6TextBox
    Public WithEvents txSelNroVaga As VBLibrary.VB6TextBox
    Public WithEvents chkTipoOcupante As VBLibrary.VB6CheckBox
    Public WithEvents chkLotacao As VBLibrary.VB6CheckBox
    Public WithEvents chkTpPessoa As VBLibrary.VB6CheckBox
    Public WithEvents chkFilial As VBLibrary.VB6CheckBox
    Public WithEvents chkCargo As VBLibrary.VB6CheckBox
    Public WithEvents txCodCargo As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblCargo As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents txQtdVagas As VBLibrary.VB6TextBox
    Public WithEvents lblQtdVagas As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77QuadroVagas))
        Me.grQdrVag = New VBLibrary.VB6MSFlexGrid()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.chkReprovada = New VBLibrary.VB6CheckBox()
        Me.frmResponsavel = New VBLibrary.VB6Frame()
        Me.CRMATR3 = New CRSelMat80.CRMATR()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.chkAprovada = New VBLibrary.VB6CheckBox()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txDataAprovacao = New VBLibrary.VB6MaskEdBox()
        Me.CRMATR2 = New CRSelMat80.CRMATR()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.chkOcupada = New VBLibrary.VB6CheckBox()
        Me.txeDataOcupacao = New VBLibrary.VB6MaskEdBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.chkDesabilitada = New VBLibrary.VB6CheckBox()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.txNroVaga = New VBLibrary.VB6TextBox()
        Me.txeDataCriacao = New VBLibrary.VB6MaskEdBox()
        Me.txeDataDesabilitacao = New VBLibrary.VB6MaskEdBox()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.frCompet = New VBLibrary.VB6Frame()
        Me.txeCompet = New VBLibrary.VB6MaskEdBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.frFiltros = New VBLibrary.VB6Frame()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.txLotac = New VBLibrary.VB6TextBox()
        Me.txSelNroVaga = New VBLibrary.VB6TextBox()
        Me.chkTipoOcupante = New VBLibrary.VB6CheckBox()
        Me.chkLotacao = New VBLibrary.VB6CheckBox()
        Me.chkTpPessoa = New VBLibrary.VB6CheckBox()
        Me.chkFilial = New VBLibrary.VB6CheckBox()
        Me.chkCargo = New VBLibrary.VB6CheckBox()
        Me.txCodCargo = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.cbTpPess = New VBLibrary.VB6ComboBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblCargo = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.cmdBusca = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.txQtdVagas = New VBLibrary.VB6TextBox()
        Me.lblQtdVagas = New VBLibrary.VB6Label()
        CType(Me.grQdrVag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.frmResponsavel.SuspendLayout()
        CType(Me.CRMATR3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.CRMATR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frCompet.SuspendLayout()
        Me.frFiltros.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grQdrVag
        '
        Me.grQdrVag.AllowBigSelection = False
        Me.grQdrVag.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grQdrVag.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grQdrVag.BackColorBkg = System.Drawing.Color.Empty
        Me.grQdrVag.BackColorFixed = System.Drawing.Color.Empty
        Me.grQdrVag.BackColorSel = System.Drawing.Color.Empty
        Me.grQdrVag.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grQdrVag.FixedCols = 0
        Me.grQdrVag.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grQdrVag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grQdrVag.ForeColorFixed = System.Drawing.Color.Empty
        Me.grQdrVag.ForeColorSel = System.Drawing.Color.Red
        Me.grQdrVag.FormatString = Nothing
        Me.grQdrVag.GridColor = System.Drawing.Color.Empty
        Me.grQdrVag.GridColorFixed = System.Drawing.Color.Empty
        Me.grQdrVag.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQdrVag.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQdrVag.GridLineWidth = 0
        Me.grQdrVag.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grQdrVag.Location = New System.Drawing.Point(5, 220)
        Me.grQdrVag.Name = "grQdrVag"
        Me.grQdrVag.Redraw = False
        Me.grQdrVag.Size = New System.Drawing.Size(1041, 381)
        Me.grQdrVag.TabIndex = 19
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txQtdVagas)
        Me.frEdicao.Controls.Add(Me.lblQtdVagas)
        Me.frEdicao.Controls.Add(Me.chkReprovada)
        Me.frEdicao.Controls.Add(Me.frmResponsavel)
        Me.frEdicao.Controls.Add(Me.chkAprovada)
        Me.frEdicao.Controls.Add(Me.Frame2)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.chkDesabilitada)
        Me.frEdicao.Controls.Add(Me.txDescricao)
        Me.frEdicao.Controls.Add(Me.txObservacao)
        Me.frEdicao.Controls.Add(Me.txNroVaga)
        Me.frEdicao.Controls.Add(Me.txeDataCriacao)
        Me.frEdicao.Controls.Add(Me.txeDataDesabilitacao)
        Me.frEdicao.Controls.Add(Me.Label19)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.Label18)
        Me.frEdicao.Controls.Add(Me.Label15)
        Me.frEdicao.Controls.Add(Me.Label13)
        Me.frEdicao.Controls.Add(Me.Label5)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.HelpContextID = 150306000
        Me.frEdicao.Location = New System.Drawing.Point(85, 181)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(881, 401)
        Me.frEdicao.TabIndex = 18
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'chkReprovada
        '
        Me.chkReprovada.BackColor = System.Drawing.SystemColors.Control
        Me.chkReprovada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReprovada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReprovada.Location = New System.Drawing.Point(534, 120)
        Me.chkReprovada.Name = "chkReprovada"
        Me.chkReprovada.Size = New System.Drawing.Size(82, 21)
        Me.chkReprovada.TabIndex = 55
        Me.chkReprovada.Text = "Reprovada"
        Me.chkReprovada.UseVisualStyleBackColor = False
        '
        'frmResponsavel
        '
        Me.frmResponsavel.BackColor = System.Drawing.SystemColors.Control
        Me.frmResponsavel.Controls.Add(Me.CRMATR3)
        Me.frmResponsavel.Controls.Add(Me.Label17)
        Me.frmResponsavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmResponsavel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmResponsavel.Location = New System.Drawing.Point(447, 266)
        Me.frmResponsavel.Name = "frmResponsavel"
        Me.frmResponsavel.Size = New System.Drawing.Size(422, 129)
        Me.frmResponsavel.TabIndex = 52
        Me.frmResponsavel.TabStop = False
        '
        'CRMATR3
        '
        Me.CRMATR3.AutoRedraw = True
        Me.CRMATR3.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR3.Location = New System.Drawing.Point(2, 25)
        Me.CRMATR3.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR3.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR3.Name = "CRMATR3"
        Me.CRMATR3.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR3.Size = New System.Drawing.Size(414, 95)
        Me.CRMATR3.TabIndex = 53
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(5, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "Requisitante da Vaga:"
        '
        'chkAprovada
        '
        Me.chkAprovada.BackColor = System.Drawing.SystemColors.Control
        Me.chkAprovada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAprovada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAprovada.Location = New System.Drawing.Point(458, 120)
        Me.chkAprovada.Name = "chkAprovada"
        Me.chkAprovada.Size = New System.Drawing.Size(74, 21)
        Me.chkAprovada.TabIndex = 50
        Me.chkAprovada.Text = "Aprovada"
        Me.chkAprovada.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txDataAprovacao)
        Me.Frame2.Controls.Add(Me.CRMATR2)
        Me.Frame2.Controls.Add(Me.Label16)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(447, 124)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(422, 141)
        Me.Frame2.TabIndex = 45
        Me.Frame2.TabStop = False
        '
        'txDataAprovacao
        '
        Me.txDataAprovacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txDataAprovacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txDataAprovacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDataAprovacao.HidePromptOnLeave = True
        Me.txDataAprovacao.Location = New System.Drawing.Point(333, 20)
        Me.txDataAprovacao.Mask = "##/##/####"
        Me.txDataAprovacao.Name = "txDataAprovacao"
        Me.txDataAprovacao.ResetOnPrompt = False
        Me.txDataAprovacao.ResetOnSpace = False
        Me.txDataAprovacao.Size = New System.Drawing.Size(77, 20)
        Me.txDataAprovacao.TabIndex = 49
        Me.txDataAprovacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRMATR2
        '
        Me.CRMATR2.AutoRedraw = True
        Me.CRMATR2.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR2.Location = New System.Drawing.Point(2, 40)
        Me.CRMATR2.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR2.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR2.Name = "CRMATR2"
        Me.CRMATR2.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR2.Size = New System.Drawing.Size(414, 95)
        Me.CRMATR2.TabIndex = 47
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(301, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "Data"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(5, 26)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Responsável"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkOcupada)
        Me.Frame1.Controls.Add(Me.txeDataOcupacao)
        Me.Frame1.Controls.Add(Me.CRMATR1)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 124)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(424, 141)
        Me.Frame1.TabIndex = 40
        Me.Frame1.TabStop = False
        '
        'chkOcupada
        '
        Me.chkOcupada.BackColor = System.Drawing.SystemColors.Control
        Me.chkOcupada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOcupada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOcupada.Location = New System.Drawing.Point(11, 0)
        Me.chkOcupada.Name = "chkOcupada"
        Me.chkOcupada.Size = New System.Drawing.Size(73, 17)
        Me.chkOcupada.TabIndex = 51
        Me.chkOcupada.Text = "Ocupada"
        Me.chkOcupada.UseVisualStyleBackColor = False
        '
        'txeDataOcupacao
        '
        Me.txeDataOcupacao.AllowPromptAsInput = False
        Me.txeDataOcupacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataOcupacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataOcupacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataOcupacao.HidePromptOnLeave = True
        Me.txeDataOcupacao.Location = New System.Drawing.Point(336, 16)
        Me.txeDataOcupacao.Mask = "##/##/####"
        Me.txeDataOcupacao.Name = "txeDataOcupacao"
        Me.txeDataOcupacao.ResetOnPrompt = False
        Me.txeDataOcupacao.ResetOnSpace = False
        Me.txeDataOcupacao.Size = New System.Drawing.Size(77, 20)
        Me.txeDataOcupacao.TabIndex = 42
        Me.txeDataOcupacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'CRMATR1
        '
        Me.CRMATR1.AutoRedraw = True
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(5, 40)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 95)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(414, 95)
        Me.CRMATR1.TabIndex = 44
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(222, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(111, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Data Ocupação Vaga"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Ocupante da Vaga"
        '
        'chkDesabilitada
        '
        Me.chkDesabilitada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitada.Location = New System.Drawing.Point(352, 18)
        Me.chkDesabilitada.Name = "chkDesabilitada"
        Me.chkDesabilitada.Size = New System.Drawing.Size(89, 16)
        Me.chkDesabilitada.TabIndex = 15
        Me.chkDesabilitada.Text = "Desabilitada"
        Me.chkDesabilitada.UseVisualStyleBackColor = False
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(12, 56)
        Me.txDescricao.MaxLength = 980
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescricao.Size = New System.Drawing.Size(424, 61)
        Me.txDescricao.TabIndex = 13
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(447, 56)
        Me.txObservacao.MaxLength = 980
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(422, 61)
        Me.txObservacao.TabIndex = 14
        '
        'txNroVaga
        '
        Me.txNroVaga.Enabled = False
        Me.txNroVaga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroVaga.Location = New System.Drawing.Point(68, 16)
        Me.txNroVaga.MaxLength = 5
        Me.txNroVaga.Multiline = True
        Me.txNroVaga.Name = "txNroVaga"
        Me.txNroVaga.Size = New System.Drawing.Size(80, 19)
        Me.txNroVaga.TabIndex = 31
        Me.txNroVaga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txeDataCriacao
        '
        Me.txeDataCriacao.AllowPromptAsInput = False
        Me.txeDataCriacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataCriacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataCriacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataCriacao.HidePromptOnLeave = True
        Me.txeDataCriacao.Location = New System.Drawing.Point(248, 16)
        Me.txeDataCriacao.Mask = "##/##/####"
        Me.txeDataCriacao.Name = "txeDataCriacao"
        Me.txeDataCriacao.ResetOnPrompt = False
        Me.txeDataCriacao.ResetOnSpace = False
        Me.txeDataCriacao.Size = New System.Drawing.Size(81, 20)
        Me.txeDataCriacao.TabIndex = 12
        Me.txeDataCriacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDataDesabilitacao
        '
        Me.txeDataDesabilitacao.AllowPromptAsInput = False
        Me.txeDataDesabilitacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataDesabilitacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataDesabilitacao.Enabled = False
        Me.txeDataDesabilitacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataDesabilitacao.HidePromptOnLeave = True
        Me.txeDataDesabilitacao.Location = New System.Drawing.Point(544, 16)
        Me.txeDataDesabilitacao.Mask = "##/##/####"
        Me.txeDataDesabilitacao.Name = "txeDataDesabilitacao"
        Me.txeDataDesabilitacao.ResetOnPrompt = False
        Me.txeDataDesabilitacao.ResetOnSpace = False
        Me.txeDataDesabilitacao.Size = New System.Drawing.Size(77, 20)
        Me.txeDataDesabilitacao.TabIndex = 38
        Me.txeDataDesabilitacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(444, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 13)
        Me.Label19.TabIndex = 39
        Me.Label19.Text = "Data Desabilitação"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(16, 272)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(419, 29)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Normalmente não é necessário informar o ocupante da vaga, pois esta informação é  preenchida pelos processos admissionais."
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(9, 39)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Justificativa"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(443, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Observação"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(176, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Data Criação"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Nro. Vaga"
        '
        'frCompet
        '
        Me.frCompet.BackColor = System.Drawing.SystemColors.Control
        Me.frCompet.Controls.Add(Me.txeCompet)
        Me.frCompet.Controls.Add(Me.Label9)
        Me.frCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frCompet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frCompet.Location = New System.Drawing.Point(800, 92)
        Me.frCompet.Name = "frCompet"
        Me.frCompet.Size = New System.Drawing.Size(245, 65)
        Me.frCompet.TabIndex = 28
        Me.frCompet.TabStop = False
        Me.frCompet.Text = "Competência"
        '
        'txeCompet
        '
        Me.txeCompet.AllowPromptAsInput = False
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(11, 20)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 8
        Me.txeCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(78, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(146, 29)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Pesquisa por Competência    (Opcional)"
        '
        'frFiltros
        '
        Me.frFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.frFiltros.Controls.Add(Me.cbFilial)
        Me.frFiltros.Controls.Add(Me.txLotac)
        Me.frFiltros.Controls.Add(Me.txSelNroVaga)
        Me.frFiltros.Controls.Add(Me.chkTipoOcupante)
        Me.frFiltros.Controls.Add(Me.chkLotacao)
        Me.frFiltros.Controls.Add(Me.chkTpPessoa)
        Me.frFiltros.Controls.Add(Me.chkFilial)
        Me.frFiltros.Controls.Add(Me.chkCargo)
        Me.frFiltros.Controls.Add(Me.txCodCargo)
        Me.frFiltros.Controls.Add(Me.cmdPList_001)
        Me.frFiltros.Controls.Add(Me.cbTpPess)
        Me.frFiltros.Controls.Add(Me.cmdPList_000)
        Me.frFiltros.Controls.Add(Me.Label12)
        Me.frFiltros.Controls.Add(Me.Label10)
        Me.frFiltros.Controls.Add(Me.lblCargo)
        Me.frFiltros.Controls.Add(Me.Label4)
        Me.frFiltros.Controls.Add(Me.Label6)
        Me.frFiltros.Controls.Add(Me.lblLotacao)
        Me.frFiltros.Controls.Add(Me.Label3)
        Me.frFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFiltros.Location = New System.Drawing.Point(8, 90)
        Me.frFiltros.Name = "frFiltros"
        Me.frFiltros.Size = New System.Drawing.Size(785, 117)
        Me.frFiltros.TabIndex = 20
        Me.frFiltros.TabStop = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(30, 28)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(325, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 57
        '
        'txLotac
        '
        Me.txLotac.Enabled = False
        Me.txLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotac.Location = New System.Drawing.Point(382, 28)
        Me.txLotac.MaxLength = 17
        Me.txLotac.Name = "txLotac"
        Me.txLotac.Size = New System.Drawing.Size(109, 20)
        Me.txLotac.TabIndex = 56
        '
        'txSelNroVaga
        '
        Me.txSelNroVaga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSelNroVaga.Location = New System.Drawing.Point(712, 92)
        Me.txSelNroVaga.Name = "txSelNroVaga"
        Me.txSelNroVaga.Size = New System.Drawing.Size(61, 20)
        Me.txSelNroVaga.TabIndex = 7
        '
        'chkTipoOcupante
        '
        Me.chkTipoOcupante.BackColor = System.Drawing.SystemColors.Control
        Me.chkTipoOcupante.Checked = True
        Me.chkTipoOcupante.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTipoOcupante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoOcupante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTipoOcupante.Location = New System.Drawing.Point(8, 96)
        Me.chkTipoOcupante.Name = "chkTipoOcupante"
        Me.chkTipoOcupante.Size = New System.Drawing.Size(214, 17)
        Me.chkTipoOcupante.TabIndex = 30
        Me.chkTipoOcupante.Text = "Exibe Somente Ocupante Atual"
        Me.chkTipoOcupante.UseVisualStyleBackColor = False
        '
        'chkLotacao
        '
        Me.chkLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLotacao.Location = New System.Drawing.Point(362, 31)
        Me.chkLotacao.Name = "chkLotacao"
        Me.chkLotacao.Size = New System.Drawing.Size(17, 13)
        Me.chkLotacao.TabIndex = 1
        Me.chkLotacao.UseVisualStyleBackColor = False
        '
        'chkTpPessoa
        '
        Me.chkTpPessoa.BackColor = System.Drawing.SystemColors.Control
        Me.chkTpPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTpPessoa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTpPessoa.Location = New System.Drawing.Point(9, 68)
        Me.chkTpPessoa.Name = "chkTpPessoa"
        Me.chkTpPessoa.Size = New System.Drawing.Size(17, 13)
        Me.chkTpPessoa.TabIndex = 3
        Me.chkTpPessoa.Text = "Check1"
        Me.chkTpPessoa.UseVisualStyleBackColor = False
        '
        'chkFilial
        '
        Me.chkFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFilial.Location = New System.Drawing.Point(9, 32)
        Me.chkFilial.Name = "chkFilial"
        Me.chkFilial.Size = New System.Drawing.Size(17, 13)
        Me.chkFilial.TabIndex = 0
        Me.chkFilial.Text = "Check1"
        Me.chkFilial.UseVisualStyleBackColor = False
        '
        'chkCargo
        '
        Me.chkCargo.BackColor = System.Drawing.SystemColors.Control
        Me.chkCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCargo.Location = New System.Drawing.Point(362, 69)
        Me.chkCargo.Name = "chkCargo"
        Me.chkCargo.Size = New System.Drawing.Size(13, 13)
        Me.chkCargo.TabIndex = 5
        Me.chkCargo.UseVisualStyleBackColor = False
        '
        'txCodCargo
        '
        Me.txCodCargo.Enabled = False
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(382, 65)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(77, 20)
        Me.txCodCargo.TabIndex = 24
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(465, 64)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 6
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(29, 65)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(325, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 4
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(496, 27)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 2
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(560, 95)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(149, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Busca apenas a vaga número"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(380, 11)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 13)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Lotação"
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(494, 68)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(286, 13)
        Me.lblCargo.TabIndex = 26
        Me.lblCargo.Text = "Cargo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(379, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Cargo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(26, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Tipo de Pessoa"
        '
        'lblLotacao
        '
        Me.lblLotacao.AutoSize = True
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(524, 31)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(42, 13)
        Me.lblLotacao.TabIndex = 22
        Me.lblLotacao.Text = "lotacao"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(27, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Filial"
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(800, 188)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 29
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(860, 180)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(85, 21)
        Me.cmdBusca.TabIndex = 9
        Me.cmdBusca.Text = "&Busca"
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(1052, 39)
        Me.CRTBAR1.TabIndex = 17
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1052, 49)
        Me.Picture1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Quadro de Vagas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Quadros de vagas da empresa."
        '
        'txQtdVagas
        '
        Me.txQtdVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtdVagas.Location = New System.Drawing.Point(708, 17)
        Me.txQtdVagas.MaxLength = 5
        Me.txQtdVagas.Multiline = True
        Me.txQtdVagas.Name = "txQtdVagas"
        Me.txQtdVagas.Size = New System.Drawing.Size(54, 19)
        Me.txQtdVagas.TabIndex = 56
        Me.txQtdVagas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txQtdVagas.Visible = False
        '
        'lblQtdVagas
        '
        Me.lblQtdVagas.AutoSize = True
        Me.lblQtdVagas.BackColor = System.Drawing.SystemColors.Control
        Me.lblQtdVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQtdVagas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQtdVagas.Location = New System.Drawing.Point(640, 20)
        Me.lblQtdVagas.Name = "lblQtdVagas"
        Me.lblQtdVagas.Size = New System.Drawing.Size(62, 13)
        Me.lblQtdVagas.TabIndex = 57
        Me.lblQtdVagas.Text = "Quantidade"
        Me.lblQtdVagas.Visible = False
        '
        'f77QuadroVagas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(1052, 609)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.grQdrVag)
        Me.Controls.Add(Me.frCompet)
        Me.Controls.Add(Me.frFiltros)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdBusca)
        Me.HelpContextID = 150306000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(169, 61)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77QuadroVagas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lotação"
        CType(Me.grQdrVag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frmResponsavel.ResumeLayout(False)
        Me.frmResponsavel.PerformLayout()
        CType(Me.CRMATR3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.CRMATR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frCompet.ResumeLayout(False)
        Me.frCompet.PerformLayout()
        Me.frFiltros.ResumeLayout(False)
        Me.frFiltros.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
