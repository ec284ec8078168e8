Partial Friend Class f77CargoDescricaoNovo
    Inherits VBLibrary.VB6Form

#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CargoDescricaoNovo))
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txeData = New VBLibrary.VB6MaskEdBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.txCodigo = New VBLibrary.VB6TextBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblCargo = New VBLibrary.VB6Label()
        Me.lblCBO = New VBLibrary.VB6Label()
        Me.lblGrupo = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblClasse = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblDescr = New VBLibrary.VB6Label()
        Me.lblPapel = New VBLibrary.VB6Label()
        Me.txDescrReq = New VBLibrary.VB6TextBox()
        Me.txDescrDet = New VBLibrary.VB6TextBox()
        Me.txDescrSum = New VBLibrary.VB6TextBox()
        Me.opDescr_001 = New VBLibrary.VB6OptionButton()
        Me.opDescr_000 = New VBLibrary.VB6OptionButton()
        Me.txPapel = New VBLibrary.VB6TextBox()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxDescFatorEssen = New VBLibrary.VB6TextBox()
        Me.TxDescGrauEssen = New VBLibrary.VB6TextBox()
        Me.TxPontosEssen = New VBLibrary.VB6TextBox()
        Me.GridEssenciais = New VBLibrary.VB6MSFlexGrid()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.TxDescFatorEsp = New VBLibrary.VB6TextBox()
        Me.TxDescGrauEsp = New VBLibrary.VB6TextBox()
        Me.TxPontosEsp = New VBLibrary.VB6TextBox()
        Me.GridEspecificas = New VBLibrary.VB6MSFlexGrid()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.frUnidade = New VBLibrary.VB6Frame()
        Me.txDescrLocal = New VBLibrary.VB6TextBox()
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.lblNomeLotacao = New VBLibrary.VB6Label()
        Me.CRTBAR2 = New CRToolBar80.CRTBAR()
        Me.TWUnidade = New VBLibrary.VB6TreeView()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtTipoConhecimento_003 = New VBLibrary.VB6TextBox()
        Me.txtTipoConhecimento_002 = New VBLibrary.VB6TextBox()
        Me.txtTipoConhecimento_001 = New VBLibrary.VB6TextBox()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txCodGrupoFatores = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.FrGAP = New VBLibrary.VB6Frame()
        Me.TxGapAceito = New VBLibrary.VB6TextBox()
        Me.txFator = New VBLibrary.VB6TextBox()
        Me.txNroGrau = New VBLibrary.VB6TextBox()
        Me.txDescFator = New VBLibrary.VB6TextBox()
        Me.cmdBuscaFator = New VBLibrary.VB6CommandButton()
        Me.txPontosGrau = New VBLibrary.VB6TextBox()
        Me.txPeso = New VBLibrary.VB6TextBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.optExige_000 = New VBLibrary.VB6OptionButton()
        Me.optExige_001 = New VBLibrary.VB6OptionButton()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.lblGrupoFatores = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.GridEssenciais, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.GridEspecificas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.frUnidade.SuspendLayout()
        CType(Me.CRTBAR2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.FrGAP.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(724, 204)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(777, 39)
        Me.CRTBAR1.TabIndex = 36
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.FillColor = System.Drawing.SystemColors.Window
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(777, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(214, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Descrição e Especificação de Cargo"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(228, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Descrição do Cargo, Localização e Requisitos."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txeData)
        Me.Frame1.Controls.Add(Me.cmdPList_000)
        Me.Frame1.Controls.Add(Me.txCodigo)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.lblCargo)
        Me.Frame1.Controls.Add(Me.lblCBO)
        Me.Frame1.Controls.Add(Me.lblGrupo)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.lblClasse)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(761, 113)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Cabeçalho"
        '
        'txeData
        '
        Me.txeData.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeData.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeData.HidePromptOnLeave = True
        Me.txeData.Location = New System.Drawing.Point(125, 84)
        Me.txeData.Mask = "##/##/####"
        Me.txeData.Name = "txeData"
        Me.txeData.ResetOnPrompt = False
        Me.txeData.ResetOnSpace = False
        Me.txeData.Size = New System.Drawing.Size(81, 20)
        Me.txeData.TabIndex = 1
        Me.txeData.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(152, 15)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 0
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txCodigo
        '
        Me.txCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodigo.Location = New System.Drawing.Point(64, 16)
        Me.txCodigo.Name = "txCodigo"
        Me.txCodigo.Size = New System.Drawing.Size(85, 20)
        Me.txCodigo.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 87)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Data da descrição"
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(180, 18)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(569, 17)
        Me.lblCargo.TabIndex = 15
        Me.lblCargo.Text = "Cargo"
        '
        'lblCBO
        '
        Me.lblCBO.BackColor = System.Drawing.SystemColors.Control
        Me.lblCBO.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCBO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCBO.ForeColor = System.Drawing.Color.Blue
        Me.lblCBO.Location = New System.Drawing.Point(192, 60)
        Me.lblCBO.Name = "lblCBO"
        Me.lblCBO.Size = New System.Drawing.Size(81, 17)
        Me.lblCBO.TabIndex = 14
        Me.lblCBO.Text = "CBO"
        '
        'lblGrupo
        '
        Me.lblGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupo.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupo.Location = New System.Drawing.Point(64, 40)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(685, 17)
        Me.lblGrupo.TabIndex = 13
        Me.lblGrupo.Text = "Grupo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(26, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Grupo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Classe"
        '
        'lblClasse
        '
        Me.lblClasse.BackColor = System.Drawing.SystemColors.Control
        Me.lblClasse.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblClasse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClasse.ForeColor = System.Drawing.Color.Blue
        Me.lblClasse.Location = New System.Drawing.Point(64, 60)
        Me.lblClasse.Name = "lblClasse"
        Me.lblClasse.Size = New System.Drawing.Size(79, 17)
        Me.lblClasse.TabIndex = 10
        Me.lblClasse.Text = "Classe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Código"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(152, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "C.B.O."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(7, 211)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(765, 369)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 2
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 19
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblDescr)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblPapel)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDescrReq)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDescrDet)
        Me.SSTab1_TabPage0.Controls.Add(Me.txDescrSum)
        Me.SSTab1_TabPage0.Controls.Add(Me.opDescr_001)
        Me.SSTab1_TabPage0.Controls.Add(Me.opDescr_000)
        Me.SSTab1_TabPage0.Controls.Add(Me.txPapel)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(757, 341)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Descrição"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(10, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Descrição Sumária"
        '
        'lblDescr
        '
        Me.lblDescr.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblDescr.AutoSize = True
        Me.lblDescr.BackColor = System.Drawing.SystemColors.Window
        Me.lblDescr.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblDescr.Location = New System.Drawing.Point(10, 166)
        Me.lblDescr.Name = "lblDescr"
        Me.lblDescr.Size = New System.Drawing.Size(107, 13)
        Me.lblDescr.TabIndex = 40
        Me.lblDescr.Text = "Descrição Detalhada"
        '
        'lblPapel
        '
        Me.lblPapel.AutoSize = True
        Me.lblPapel.BackColor = System.Drawing.SystemColors.Control
        Me.lblPapel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPapel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPapel.Location = New System.Drawing.Point(283, 11)
        Me.lblPapel.Name = "lblPapel"
        Me.lblPapel.Size = New System.Drawing.Size(34, 13)
        Me.lblPapel.TabIndex = 81
        Me.lblPapel.Text = "Papel"
        Me.lblPapel.Visible = False
        '
        'txDescrReq
        '
        Me.txDescrReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrReq.Location = New System.Drawing.Point(12, 184)
        Me.txDescrReq.MaxLength = 1000
        Me.txDescrReq.Multiline = True
        Me.txDescrReq.Name = "txDescrReq"
        Me.txDescrReq.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrReq.Size = New System.Drawing.Size(729, 149)
        Me.txDescrReq.TabIndex = 39
        '
        'txDescrDet
        '
        Me.txDescrDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrDet.Location = New System.Drawing.Point(12, 184)
        Me.txDescrDet.MaxLength = 65535
        Me.txDescrDet.Multiline = True
        Me.txDescrDet.Name = "txDescrDet"
        Me.txDescrDet.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrDet.Size = New System.Drawing.Size(729, 149)
        Me.txDescrDet.TabIndex = 4
        '
        'txDescrSum
        '
        Me.txDescrSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrSum.Location = New System.Drawing.Point(12, 40)
        Me.txDescrSum.MaxLength = 1000
        Me.txDescrSum.Multiline = True
        Me.txDescrSum.Name = "txDescrSum"
        Me.txDescrSum.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrSum.Size = New System.Drawing.Size(729, 117)
        Me.txDescrSum.TabIndex = 3
        '
        'opDescr_001
        '
        Me.opDescr_001.BackColor = System.Drawing.SystemColors.Control
        Me.opDescr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opDescr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opDescr_001.Location = New System.Drawing.Point(629, 165)
        Me.opDescr_001.Name = "opDescr_001"
        Me.opDescr_001.Size = New System.Drawing.Size(114, 17)
        Me.opDescr_001.TabIndex = 37
        Me.opDescr_001.TabStop = True
        Me.opDescr_001.Text = "Descr. Requisitos"
        Me.opDescr_001.UseVisualStyleBackColor = False
        '
        'opDescr_000
        '
        Me.opDescr_000.BackColor = System.Drawing.SystemColors.Control
        Me.opDescr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opDescr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opDescr_000.Location = New System.Drawing.Point(506, 165)
        Me.opDescr_000.Name = "opDescr_000"
        Me.opDescr_000.Size = New System.Drawing.Size(118, 17)
        Me.opDescr_000.TabIndex = 38
        Me.opDescr_000.TabStop = True
        Me.opDescr_000.Text = "Descr. Detalhada"
        Me.opDescr_000.UseVisualStyleBackColor = False
        '
        'txPapel
        '
        Me.txPapel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPapel.Location = New System.Drawing.Point(320, 8)
        Me.txPapel.MaxLength = 80
        Me.txPapel.Name = "txPapel"
        Me.txPapel.Size = New System.Drawing.Size(421, 20)
        Me.txPapel.TabIndex = 2
        Me.txPapel.Visible = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.TxDescFatorEssen)
        Me.SSTab1_TabPage1.Controls.Add(Me.TxDescGrauEssen)
        Me.SSTab1_TabPage1.Controls.Add(Me.TxPontosEssen)
        Me.SSTab1_TabPage1.Controls.Add(Me.GridEssenciais)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label22)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label23)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(757, 341)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Competencias Essenciais"
        '
        'TxDescFatorEssen
        '
        Me.TxDescFatorEssen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescFatorEssen.Location = New System.Drawing.Point(8, 204)
        Me.TxDescFatorEssen.Multiline = True
        Me.TxDescFatorEssen.Name = "TxDescFatorEssen"
        Me.TxDescFatorEssen.ReadOnly = True
        Me.TxDescFatorEssen.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.TxDescFatorEssen.Size = New System.Drawing.Size(745, 57)
        Me.TxDescFatorEssen.TabIndex = 48
        '
        'TxDescGrauEssen
        '
        Me.TxDescGrauEssen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescGrauEssen.Location = New System.Drawing.Point(8, 284)
        Me.TxDescGrauEssen.Multiline = True
        Me.TxDescGrauEssen.Name = "TxDescGrauEssen"
        Me.TxDescGrauEssen.ReadOnly = True
        Me.TxDescGrauEssen.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.TxDescGrauEssen.Size = New System.Drawing.Size(745, 57)
        Me.TxDescGrauEssen.TabIndex = 47
        '
        'TxPontosEssen
        '
        Me.TxPontosEssen.Enabled = False
        Me.TxPontosEssen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxPontosEssen.Location = New System.Drawing.Point(588, 156)
        Me.TxPontosEssen.Multiline = True
        Me.TxPontosEssen.Name = "TxPontosEssen"
        Me.TxPontosEssen.Size = New System.Drawing.Size(57, 19)
        Me.TxPontosEssen.TabIndex = 46
        Me.TxPontosEssen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GridEssenciais
        '
        Me.GridEssenciais.AllowBigSelection = False
        Me.GridEssenciais.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.GridEssenciais.BackColorBkg = System.Drawing.Color.Empty
        Me.GridEssenciais.BackColorFixed = System.Drawing.Color.Empty
        Me.GridEssenciais.BackColorSel = System.Drawing.Color.Empty
        Me.GridEssenciais.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.GridEssenciais.Cols = 9
        Me.GridEssenciais.FixedCols = 0
        Me.GridEssenciais.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.GridEssenciais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEssenciais.ForeColorFixed = System.Drawing.Color.Empty
        Me.GridEssenciais.ForeColorSel = System.Drawing.Color.Empty
        Me.GridEssenciais.FormatString = Nothing
        Me.GridEssenciais.GridColor = System.Drawing.Color.Empty
        Me.GridEssenciais.GridColorFixed = System.Drawing.Color.Empty
        Me.GridEssenciais.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.GridEssenciais.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.GridEssenciais.GridLineWidth = CType(0, Short)
        Me.GridEssenciais.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.GridEssenciais.Location = New System.Drawing.Point(8, 20)
        Me.GridEssenciais.Name = "GridEssenciais"
        Me.GridEssenciais.Redraw = False
        Me.GridEssenciais.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.GridEssenciais.Size = New System.Drawing.Size(745, 129)
        Me.GridEssenciais.TabIndex = 49
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(8, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(490, 29)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "Os itens destacados em vermelho são as competências essenciais que o cargo não po" & _
    "ssui, para incluir a mesma, basta selecionar o item através de um clique duplo."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 186)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 17)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Descrição do Fator"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 266)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 17)
        Me.Label13.TabIndex = 52
        Me.Label13.Text = "Descrição do Grau"
        '
        'Label22
        '
        Me.Label22.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Window
        Me.Label22.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(648, 158)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(103, 13)
        Me.Label22.TabIndex = 51
        Me.Label22.Text = "(Peso/100) * Pontos"
        '
        'Label23
        '
        Me.Label23.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Window
        Me.Label23.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(526, 158)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Pontuação"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.TxDescFatorEsp)
        Me.SSTab1_TabPage2.Controls.Add(Me.TxDescGrauEsp)
        Me.SSTab1_TabPage2.Controls.Add(Me.TxPontosEsp)
        Me.SSTab1_TabPage2.Controls.Add(Me.GridEspecificas)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label20)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label24)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label25)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(757, 341)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Competencias Específicas"
        '
        'TxDescFatorEsp
        '
        Me.TxDescFatorEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescFatorEsp.Location = New System.Drawing.Point(8, 204)
        Me.TxDescFatorEsp.Multiline = True
        Me.TxDescFatorEsp.Name = "TxDescFatorEsp"
        Me.TxDescFatorEsp.ReadOnly = True
        Me.TxDescFatorEsp.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.TxDescFatorEsp.Size = New System.Drawing.Size(745, 57)
        Me.TxDescFatorEsp.TabIndex = 56
        '
        'TxDescGrauEsp
        '
        Me.TxDescGrauEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescGrauEsp.Location = New System.Drawing.Point(8, 284)
        Me.TxDescGrauEsp.Multiline = True
        Me.TxDescGrauEsp.Name = "TxDescGrauEsp"
        Me.TxDescGrauEsp.ReadOnly = True
        Me.TxDescGrauEsp.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.TxDescGrauEsp.Size = New System.Drawing.Size(745, 57)
        Me.TxDescGrauEsp.TabIndex = 55
        '
        'TxPontosEsp
        '
        Me.TxPontosEsp.Enabled = False
        Me.TxPontosEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxPontosEsp.Location = New System.Drawing.Point(588, 156)
        Me.TxPontosEsp.Multiline = True
        Me.TxPontosEsp.Name = "TxPontosEsp"
        Me.TxPontosEsp.Size = New System.Drawing.Size(57, 19)
        Me.TxPontosEsp.TabIndex = 54
        Me.TxPontosEsp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GridEspecificas
        '
        Me.GridEspecificas.AllowBigSelection = False
        Me.GridEspecificas.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.GridEspecificas.BackColorBkg = System.Drawing.Color.Empty
        Me.GridEspecificas.BackColorFixed = System.Drawing.Color.Empty
        Me.GridEspecificas.BackColorSel = System.Drawing.Color.Empty
        Me.GridEspecificas.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.GridEspecificas.Cols = 9
        Me.GridEspecificas.FixedCols = 0
        Me.GridEspecificas.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.GridEspecificas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridEspecificas.ForeColorFixed = System.Drawing.Color.Empty
        Me.GridEspecificas.ForeColorSel = System.Drawing.Color.Empty
        Me.GridEspecificas.FormatString = Nothing
        Me.GridEspecificas.GridColor = System.Drawing.Color.Empty
        Me.GridEspecificas.GridColorFixed = System.Drawing.Color.Empty
        Me.GridEspecificas.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.GridEspecificas.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.GridEspecificas.GridLineWidth = CType(0, Short)
        Me.GridEspecificas.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.GridEspecificas.Location = New System.Drawing.Point(8, 20)
        Me.GridEspecificas.Name = "GridEspecificas"
        Me.GridEspecificas.Redraw = False
        Me.GridEspecificas.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.GridEspecificas.Size = New System.Drawing.Size(745, 129)
        Me.GridEspecificas.TabIndex = 57
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(5, 185)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(97, 17)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "Descrição do Fator"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(5, 266)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(105, 17)
        Me.Label21.TabIndex = 60
        Me.Label21.Text = "Descrição do Grau"
        '
        'Label24
        '
        Me.Label24.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Window
        Me.Label24.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(648, 158)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(103, 13)
        Me.Label24.TabIndex = 59
        Me.Label24.Text = "(Peso/100) * Pontos"
        '
        'Label25
        '
        Me.Label25.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Window
        Me.Label25.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label25.Location = New System.Drawing.Point(527, 158)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "Pontuação"
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.frUnidade)
        Me.SSTab1_TabPage3.Controls.Add(Me.CRTBAR2)
        Me.SSTab1_TabPage3.Controls.Add(Me.TWUnidade)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(757, 341)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Descrição Lotações"
        '
        'frUnidade
        '
        Me.frUnidade.BackColor = System.Drawing.SystemColors.Control
        Me.frUnidade.Controls.Add(Me.txDescrLocal)
        Me.frUnidade.Controls.Add(Me.cmdPList_002)
        Me.frUnidade.Controls.Add(Me.txCodLotacao)
        Me.frUnidade.Controls.Add(Me.cbFilial)
        Me.frUnidade.Controls.Add(Me.Label30)
        Me.frUnidade.Controls.Add(Me.Label29)
        Me.frUnidade.Controls.Add(Me.Label28)
        Me.frUnidade.Controls.Add(Me.lblNomeLotacao)
        Me.frUnidade.Enabled = False
        Me.frUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frUnidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frUnidade.Location = New System.Drawing.Point(308, 12)
        Me.frUnidade.Name = "frUnidade"
        Me.frUnidade.Size = New System.Drawing.Size(441, 325)
        Me.frUnidade.TabIndex = 66
        Me.frUnidade.TabStop = False
        Me.frUnidade.Text = "Lotação"
        '
        'txDescrLocal
        '
        Me.txDescrLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescrLocal.Location = New System.Drawing.Point(12, 120)
        Me.txDescrLocal.MaxLength = 2000
        Me.txDescrLocal.Multiline = True
        Me.txDescrLocal.Name = "txDescrLocal"
        Me.txDescrLocal.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescrLocal.Size = New System.Drawing.Size(417, 193)
        Me.txDescrLocal.TabIndex = 70
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(144, 79)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Picture = CType(resources.GetObject("cmdPList_002.Picture"), System.Drawing.Image)
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 69
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(12, 80)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(129, 20)
        Me.txCodLotacao.TabIndex = 68
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(12, 36)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(416, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 67
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(10, 103)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 13)
        Me.Label30.TabIndex = 74
        Me.Label30.Text = "Descrição da Lotação"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(10, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(46, 13)
        Me.Label29.TabIndex = 73
        Me.Label29.Text = "Lotação"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(10, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 72
        Me.Label28.Text = "Filial"
        '
        'lblNomeLotacao
        '
        Me.lblNomeLotacao.AutoSize = True
        Me.lblNomeLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeLotacao.Location = New System.Drawing.Point(170, 84)
        Me.lblNomeLotacao.Name = "lblNomeLotacao"
        Me.lblNomeLotacao.Size = New System.Drawing.Size(84, 13)
        Me.lblNomeLotacao.TabIndex = 71
        Me.lblNomeLotacao.Text = "lblNomeLotacao"
        '
        'CRTBAR2
        '
        Me.CRTBAR2.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR2.Location = New System.Drawing.Point(8, 16)
        Me.CRTBAR2.Name = "CRTBAR2"
        Me.CRTBAR2.Size = New System.Drawing.Size(507, 39)
        Me.CRTBAR2.TabIndex = 64
        '
        'TWUnidade
        '
        Me.TWUnidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWUnidade.Indent = 38
        Me.TWUnidade.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWUnidade.Location = New System.Drawing.Point(8, 56)
        Me.TWUnidade.Name = "TWUnidade"
        Me.TWUnidade.ShowRootLines = False
        Me.TWUnidade.Size = New System.Drawing.Size(292, 281)
        Me.TWUnidade.TabIndex = 65
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.txtTipoConhecimento_003)
        Me.SSTab1_TabPage4.Controls.Add(Me.txtTipoConhecimento_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.txtTipoConhecimento_001)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label26)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label12)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(757, 341)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Conhecimento"
        '
        'txtTipoConhecimento_003
        '
        Me.txtTipoConhecimento_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoConhecimento_003.Location = New System.Drawing.Point(12, 256)
        Me.txtTipoConhecimento_003.MaxLength = 3000
        Me.txtTipoConhecimento_003.Multiline = True
        Me.txtTipoConhecimento_003.Name = "txtTipoConhecimento_003"
        Me.txtTipoConhecimento_003.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtTipoConhecimento_003.Size = New System.Drawing.Size(737, 78)
        Me.txtTipoConhecimento_003.TabIndex = 78
        '
        'txtTipoConhecimento_002
        '
        Me.txtTipoConhecimento_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoConhecimento_002.Location = New System.Drawing.Point(12, 144)
        Me.txtTipoConhecimento_002.MaxLength = 3000
        Me.txtTipoConhecimento_002.Multiline = True
        Me.txtTipoConhecimento_002.Name = "txtTipoConhecimento_002"
        Me.txtTipoConhecimento_002.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtTipoConhecimento_002.Size = New System.Drawing.Size(737, 87)
        Me.txtTipoConhecimento_002.TabIndex = 77
        '
        'txtTipoConhecimento_001
        '
        Me.txtTipoConhecimento_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoConhecimento_001.Location = New System.Drawing.Point(12, 32)
        Me.txtTipoConhecimento_001.MaxLength = 3000
        Me.txtTipoConhecimento_001.Multiline = True
        Me.txtTipoConhecimento_001.Name = "txtTipoConhecimento_001"
        Me.txtTipoConhecimento_001.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtTipoConhecimento_001.Size = New System.Drawing.Size(737, 87)
        Me.txtTipoConhecimento_001.TabIndex = 76
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(11, 238)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 13)
        Me.Label26.TabIndex = 80
        Me.Label26.Text = "Experiência"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(10, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 79
        Me.Label12.Text = "Formação/Curso"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 13)
        Me.Label11.TabIndex = 75
        Me.Label11.Text = "Técnico"
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txCodGrupoFatores)
        Me.frEdicao.Controls.Add(Me.cmdPList_001)
        Me.frEdicao.Controls.Add(Me.FrGAP)
        Me.frEdicao.Controls.Add(Me.txFator)
        Me.frEdicao.Controls.Add(Me.txNroGrau)
        Me.frEdicao.Controls.Add(Me.txDescFator)
        Me.frEdicao.Controls.Add(Me.cmdBuscaFator)
        Me.frEdicao.Controls.Add(Me.txPontosGrau)
        Me.frEdicao.Controls.Add(Me.txPeso)
        Me.frEdicao.Controls.Add(Me.Frame3)
        Me.frEdicao.Controls.Add(Me.Label19)
        Me.frEdicao.Controls.Add(Me.lblGrupoFatores)
        Me.frEdicao.Controls.Add(Me.Label18)
        Me.frEdicao.Controls.Add(Me.Label17)
        Me.frEdicao.Controls.Add(Me.Label16)
        Me.frEdicao.Controls.Add(Me.Label15)
        Me.frEdicao.Controls.Add(Me.Label14)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(180, 360)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(477, 209)
        Me.frEdicao.TabIndex = 21
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'txCodGrupoFatores
        '
        Me.txCodGrupoFatores.Enabled = False
        Me.txCodGrupoFatores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGrupoFatores.Location = New System.Drawing.Point(104, 28)
        Me.txCodGrupoFatores.Name = "txCodGrupoFatores"
        Me.txCodGrupoFatores.Size = New System.Drawing.Size(93, 20)
        Me.txCodGrupoFatores.TabIndex = 43
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.DisabledPicture = CType(resources.GetObject("cmdPList_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_001.Enabled = False
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(201, 27)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 42
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'FrGAP
        '
        Me.FrGAP.BackColor = System.Drawing.SystemColors.Control
        Me.FrGAP.Controls.Add(Me.TxGapAceito)
        Me.FrGAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrGAP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrGAP.Location = New System.Drawing.Point(240, 136)
        Me.FrGAP.Name = "FrGAP"
        Me.FrGAP.Size = New System.Drawing.Size(129, 63)
        Me.FrGAP.TabIndex = 41
        Me.FrGAP.TabStop = False
        Me.FrGAP.Text = "GAP Aceito"
        '
        'TxGapAceito
        '
        Me.TxGapAceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxGapAceito.Location = New System.Drawing.Point(48, 24)
        Me.TxGapAceito.MaxLength = 4
        Me.TxGapAceito.Name = "TxGapAceito"
        Me.TxGapAceito.Size = New System.Drawing.Size(37, 20)
        Me.TxGapAceito.TabIndex = 63
        Me.TxGapAceito.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txFator
        '
        Me.txFator.Enabled = False
        Me.txFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFator.Location = New System.Drawing.Point(52, 52)
        Me.txFator.Name = "txFator"
        Me.txFator.Size = New System.Drawing.Size(65, 20)
        Me.txFator.TabIndex = 33
        '
        'txNroGrau
        '
        Me.txNroGrau.Enabled = False
        Me.txNroGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroGrau.Location = New System.Drawing.Point(52, 76)
        Me.txNroGrau.Name = "txNroGrau"
        Me.txNroGrau.Size = New System.Drawing.Size(41, 20)
        Me.txNroGrau.TabIndex = 32
        '
        'txDescFator
        '
        Me.txDescFator.Enabled = False
        Me.txDescFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescFator.Location = New System.Drawing.Point(148, 52)
        Me.txDescFator.Name = "txDescFator"
        Me.txDescFator.Size = New System.Drawing.Size(321, 20)
        Me.txDescFator.TabIndex = 31
        '
        'cmdBuscaFator
        '
        Me.cmdBuscaFator.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaFator.DisabledPicture = CType(resources.GetObject("cmdBuscaFator.DisabledPicture"), System.Drawing.Image)
        Me.cmdBuscaFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaFator.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaFator.Location = New System.Drawing.Point(121, 51)
        Me.cmdBuscaFator.Name = "cmdBuscaFator"
        Me.cmdBuscaFator.Picture = CType(resources.GetObject("cmdBuscaFator.Picture"), System.Drawing.Image)
        Me.cmdBuscaFator.Size = New System.Drawing.Size(24, 22)
        Me.cmdBuscaFator.TabIndex = 30
        Me.cmdBuscaFator.Text = "..."
        Me.cmdBuscaFator.UseVisualStyleBackColor = False
        '
        'txPontosGrau
        '
        Me.txPontosGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPontosGrau.Location = New System.Drawing.Point(295, 112)
        Me.txPontosGrau.MaxLength = 4
        Me.txPontosGrau.Multiline = True
        Me.txPontosGrau.Name = "txPontosGrau"
        Me.txPontosGrau.Size = New System.Drawing.Size(37, 19)
        Me.txPontosGrau.TabIndex = 26
        Me.txPontosGrau.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txPeso
        '
        Me.txPeso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPeso.Location = New System.Drawing.Point(295, 88)
        Me.txPeso.MaxLength = 3
        Me.txPeso.Multiline = True
        Me.txPeso.Name = "txPeso"
        Me.txPeso.Size = New System.Drawing.Size(37, 19)
        Me.txPeso.TabIndex = 25
        Me.txPeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optExige_000)
        Me.Frame3.Controls.Add(Me.optExige_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(48, 136)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(169, 63)
        Me.Frame3.TabIndex = 22
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Este fator é (*):"
        '
        'optExige_000
        '
        Me.optExige_000.BackColor = System.Drawing.SystemColors.Control
        Me.optExige_000.Checked = True
        Me.optExige_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExige_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExige_000.Location = New System.Drawing.Point(24, 19)
        Me.optExige_000.Name = "optExige_000"
        Me.optExige_000.Size = New System.Drawing.Size(84, 17)
        Me.optExige_000.TabIndex = 24
        Me.optExige_000.TabStop = True
        Me.optExige_000.Text = "Exigível"
        Me.optExige_000.UseVisualStyleBackColor = False
        '
        'optExige_001
        '
        Me.optExige_001.BackColor = System.Drawing.SystemColors.Control
        Me.optExige_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optExige_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optExige_001.Location = New System.Drawing.Point(24, 39)
        Me.optExige_001.Name = "optExige_001"
        Me.optExige_001.Size = New System.Drawing.Size(87, 17)
        Me.optExige_001.TabIndex = 23
        Me.optExige_001.TabStop = True
        Me.optExige_001.Text = "Desejável"
        Me.optExige_001.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(13, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Grupo de Fatores"
        '
        'lblGrupoFatores
        '
        Me.lblGrupoFatores.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupoFatores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupoFatores.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupoFatores.Location = New System.Drawing.Point(226, 31)
        Me.lblGrupoFatores.Name = "lblGrupoFatores"
        Me.lblGrupoFatores.Size = New System.Drawing.Size(245, 17)
        Me.lblGrupoFatores.TabIndex = 44
        Me.lblGrupoFatores.Text = "Grupo"
        '
        'Label18
        '
        Me.Label18.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Window
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label18.Location = New System.Drawing.Point(19, 55)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 35
        Me.Label18.Text = "Fator"
        '
        'Label17
        '
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(19, 79)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 34
        Me.Label17.Text = "Grau"
        '
        'Label16
        '
        Me.Label16.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Window
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label16.Location = New System.Drawing.Point(145, 91)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(141, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Peso associado a este Fator"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(40, 115)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(246, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Número de Pontos associado a este Grau do Fator"
        '
        'Label14
        '
        Me.Label14.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Window
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(339, 91)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "(1 a 100)"
        '
        'f77CargoDescricaoNovo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(777, 588)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 150201000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(112, 73)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77CargoDescricaoNovo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "3202000"
        Me.Text = "Cargos"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.GridEssenciais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        CType(Me.GridEspecificas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.frUnidade.ResumeLayout(False)
        Me.frUnidade.PerformLayout()
        CType(Me.CRTBAR2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.FrGAP.ResumeLayout(False)
        Me.FrGAP.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
