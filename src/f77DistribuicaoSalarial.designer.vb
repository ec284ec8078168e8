<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77DistribuicaoSalarial
#Region " Designer - Code "
#Region "Windows Form Designer generated code"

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

    Private components As System.ComponentModel.IContainer

    '''NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    '''Pode ser modificado usando o Windows Form Designer.  
    '''Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77DistribuicaoSalarial))
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
        Me.PL1 = New CRPLst80.PL()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txSubGrupoRemun = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.txGrupoRemun = New VBLibrary.VB6TextBox()
        Me.optCalculo_001 = New VBLibrary.VB6OptionButton()
        Me.optCalculo_000 = New VBLibrary.VB6OptionButton()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frFolha = New VBLibrary.VB6Frame()
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
        Me.lblNomeFolha = New VBLibrary.VB6Label()
        Me.lblFimVigencia = New VBLibrary.VB6Label()
        Me.lblIniVigencia = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.lblFolha = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.txQHAjuste = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.chkPorFilial = New VBLibrary.VB6CheckBox()
        Me.chkPorLotacao = New VBLibrary.VB6CheckBox()
        Me.chkPorCargo = New VBLibrary.VB6CheckBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.txCargo = New VBLibrary.VB6TextBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.txeCompet = New VBLibrary.VB6MaskEdBox()
        Me.cmdGeraDistribuicao = New VBLibrary.VB6CommandButton()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.CRLOT1 = New CRSelLot80.CRLOT()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frFolha.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.AutoRedraw = True
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(92, 124)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 34
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(437, 94)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 36
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(12, 212)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(444, 285)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 15
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Grid1)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(436, 257)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Distribição"
        '
        'Grid1
        '
        Me.Grid1.AllowBigSelection = False
        Me.Grid1.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.Grid1.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.Grid1.BackColor = System.Drawing.Color.White
        Me.Grid1.BackColorBkg = System.Drawing.Color.Empty
        Me.Grid1.BackColorFixed = System.Drawing.Color.Empty
        Me.Grid1.BackColorSel = System.Drawing.Color.Empty
        Me.Grid1.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.Grid1.FixedCols = 0
        Me.Grid1.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.ForeColorFixed = System.Drawing.Color.Empty
        Me.Grid1.ForeColorSel = System.Drawing.Color.Red
        Me.Grid1.FormatString = Nothing
        Me.Grid1.GridColor = System.Drawing.Color.Empty
        Me.Grid1.GridColorFixed = System.Drawing.Color.Empty
        Me.Grid1.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.Grid1.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.Grid1.GridLineWidth = 0
        Me.Grid1.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.Grid1.Location = New System.Drawing.Point(10, 8)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Redraw = False
        Me.Grid1.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Size = New System.Drawing.Size(419, 249)
        Me.Grid1.TabIndex = 33
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.frFolha)
        Me.SSTab1_TabPage1.Controls.Add(Me.txQHAjuste)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(436, 257)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Parâmetros"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(17, 215)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(184, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Carga Horária de Ajuste para Horistas"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txSubGrupoRemun)
        Me.Frame1.Controls.Add(Me.cmdPList_001)
        Me.Frame1.Controls.Add(Me.txGrupoRemun)
        Me.Frame1.Controls.Add(Me.optCalculo_001)
        Me.Frame1.Controls.Add(Me.optCalculo_000)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(20, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(405, 89)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Distribuição"
        '
        'txSubGrupoRemun
        '
        Me.txSubGrupoRemun.Enabled = False
        Me.txSubGrupoRemun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubGrupoRemun.Location = New System.Drawing.Point(286, 60)
        Me.txSubGrupoRemun.Name = "txSubGrupoRemun"
        Me.txSubGrupoRemun.Size = New System.Drawing.Size(41, 20)
        Me.txSubGrupoRemun.TabIndex = 21
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(330, 59)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 20
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'txGrupoRemun
        '
        Me.txGrupoRemun.Enabled = False
        Me.txGrupoRemun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoRemun.Location = New System.Drawing.Point(242, 60)
        Me.txGrupoRemun.Name = "txGrupoRemun"
        Me.txGrupoRemun.Size = New System.Drawing.Size(41, 20)
        Me.txGrupoRemun.TabIndex = 19
        '
        'optCalculo_001
        '
        Me.optCalculo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optCalculo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCalculo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalculo_001.Location = New System.Drawing.Point(16, 40)
        Me.optCalculo_001.Name = "optCalculo_001"
        Me.optCalculo_001.Size = New System.Drawing.Size(305, 17)
        Me.optCalculo_001.TabIndex = 18
        Me.optCalculo_001.TabStop = True
        Me.optCalculo_001.Text = "Calcula Distribuição com base em Grupos de Rubricas"
        Me.optCalculo_001.UseVisualStyleBackColor = False
        '
        'optCalculo_000
        '
        Me.optCalculo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optCalculo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCalculo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalculo_000.Location = New System.Drawing.Point(16, 20)
        Me.optCalculo_000.Name = "optCalculo_000"
        Me.optCalculo_000.Size = New System.Drawing.Size(285, 17)
        Me.optCalculo_000.TabIndex = 17
        Me.optCalculo_000.TabStop = True
        Me.optCalculo_000.Text = "Calcula Distribuição pelos Salários da Competência"
        Me.optCalculo_000.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(36, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(190, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Grupo de Rubricas para Remuneração"
        '
        'frFolha
        '
        Me.frFolha.BackColor = System.Drawing.SystemColors.Control
        Me.frFolha.Controls.Add(Me.cmdPList_002)
        Me.frFolha.Controls.Add(Me.lblNomeFolha)
        Me.frFolha.Controls.Add(Me.lblFimVigencia)
        Me.frFolha.Controls.Add(Me.lblIniVigencia)
        Me.frFolha.Controls.Add(Me.Label16)
        Me.frFolha.Controls.Add(Me.lblFolha)
        Me.frFolha.Controls.Add(Me.Label14)
        Me.frFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frFolha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frFolha.Location = New System.Drawing.Point(20, 116)
        Me.frFolha.Name = "frFolha"
        Me.frFolha.Size = New System.Drawing.Size(405, 85)
        Me.frFolha.TabIndex = 23
        Me.frFolha.TabStop = False
        Me.frFolha.Text = "Ficha Financeira"
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.Enabled = False
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(260, 39)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 21)
        Me.cmdPList_002.TabIndex = 24
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'lblNomeFolha
        '
        Me.lblNomeFolha.BackColor = System.Drawing.SystemColors.Control
        Me.lblNomeFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeFolha.ForeColor = System.Drawing.Color.Blue
        Me.lblNomeFolha.Location = New System.Drawing.Point(44, 64)
        Me.lblNomeFolha.Name = "lblNomeFolha"
        Me.lblNomeFolha.Size = New System.Drawing.Size(345, 13)
        Me.lblNomeFolha.TabIndex = 30
        Me.lblNomeFolha.Text = "folha"
        '
        'lblFimVigencia
        '
        Me.lblFimVigencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblFimVigencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblFimVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFimVigencia.ForeColor = System.Drawing.Color.Blue
        Me.lblFimVigencia.Location = New System.Drawing.Point(176, 40)
        Me.lblFimVigencia.Name = "lblFimVigencia"
        Me.lblFimVigencia.Size = New System.Drawing.Size(81, 19)
        Me.lblFimVigencia.TabIndex = 29
        '
        'lblIniVigencia
        '
        Me.lblIniVigencia.BackColor = System.Drawing.SystemColors.Control
        Me.lblIniVigencia.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblIniVigencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIniVigencia.ForeColor = System.Drawing.Color.Blue
        Me.lblIniVigencia.Location = New System.Drawing.Point(92, 40)
        Me.lblIniVigencia.Name = "lblIniVigencia"
        Me.lblIniVigencia.Size = New System.Drawing.Size(81, 19)
        Me.lblIniVigencia.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(7, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Folha"
        '
        'lblFolha
        '
        Me.lblFolha.BackColor = System.Drawing.SystemColors.Control
        Me.lblFolha.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblFolha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolha.ForeColor = System.Drawing.Color.Blue
        Me.lblFolha.Location = New System.Drawing.Point(44, 40)
        Me.lblFolha.Name = "lblFolha"
        Me.lblFolha.Size = New System.Drawing.Size(45, 19)
        Me.lblFolha.TabIndex = 26
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(12, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(348, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Selecione uma Folha de Pagamento  base de Valores de Remuneração."
        '
        'txQHAjuste
        '
        Me.txQHAjuste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQHAjuste.Location = New System.Drawing.Point(214, 212)
        Me.txQHAjuste.MaxLength = 6
        Me.txQHAjuste.Multiline = True
        Me.txQHAjuste.Name = "txQHAjuste"
        Me.txQHAjuste.Size = New System.Drawing.Size(57, 19)
        Me.txQHAjuste.TabIndex = 31
        Me.txQHAjuste.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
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
        Me.CRTBAR1.Size = New System.Drawing.Size(471, 39)
        Me.CRTBAR1.TabIndex = 14
        '
        'chkPorFilial
        '
        Me.chkPorFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorFilial.Location = New System.Drawing.Point(72, 126)
        Me.chkPorFilial.Name = "chkPorFilial"
        Me.chkPorFilial.Size = New System.Drawing.Size(13, 17)
        Me.chkPorFilial.TabIndex = 13
        Me.chkPorFilial.UseVisualStyleBackColor = False
        '
        'chkPorLotacao
        '
        Me.chkPorLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorLotacao.Location = New System.Drawing.Point(72, 155)
        Me.chkPorLotacao.Name = "chkPorLotacao"
        Me.chkPorLotacao.Size = New System.Drawing.Size(13, 13)
        Me.chkPorLotacao.TabIndex = 12
        Me.chkPorLotacao.UseVisualStyleBackColor = False
        '
        'chkPorCargo
        '
        Me.chkPorCargo.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorCargo.Location = New System.Drawing.Point(72, 183)
        Me.chkPorCargo.Name = "chkPorCargo"
        Me.chkPorCargo.Size = New System.Drawing.Size(13, 13)
        Me.chkPorCargo.TabIndex = 11
        Me.chkPorCargo.UseVisualStyleBackColor = False
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Enabled = False
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(431, 179)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 10
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txCargo
        '
        Me.txCargo.Enabled = False
        Me.txCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCargo.Location = New System.Drawing.Point(92, 180)
        Me.txCargo.Name = "txCargo"
        Me.txCargo.Size = New System.Drawing.Size(335, 20)
        Me.txCargo.TabIndex = 9
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(471, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(188, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Distribuição Salarial por Valores"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(20, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(365, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Distribuição das frequências dos Valores de Salário, ajustados a CH padrão."
        '
        'txeCompet
        '
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(92, 100)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 0
        '
        'cmdGeraDistribuicao
        '
        Me.cmdGeraDistribuicao.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeraDistribuicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeraDistribuicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGeraDistribuicao.Location = New System.Drawing.Point(159, 100)
        Me.cmdGeraDistribuicao.Name = "cmdGeraDistribuicao"
        Me.cmdGeraDistribuicao.Size = New System.Drawing.Size(108, 21)
        Me.cmdGeraDistribuicao.TabIndex = 1
        Me.cmdGeraDistribuicao.Text = "&Gera Distribuição"
        Me.cmdGeraDistribuicao.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(34, 183)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Cargo"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(23, 155)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Lotação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(20, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Competência"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(41, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Filial"
        '
        'CRLOT1
        '
        Me.CRLOT1.AutoRedraw = True
        Me.CRLOT1.BackColor = System.Drawing.SystemColors.Control
        Me.CRLOT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRLOT1.Location = New System.Drawing.Point(92, 152)
        Me.CRLOT1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRLOT1.Name = "CRLOT1"
        Me.CRLOT1.Size = New System.Drawing.Size(365, 24)
        Me.CRLOT1.TabIndex = 35
        '
        'f77DistribuicaoSalarial
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(471, 509)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRLOT1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.chkPorFilial)
        Me.Controls.Add(Me.chkPorLotacao)
        Me.Controls.Add(Me.chkPorCargo)
        Me.Controls.Add(Me.cmdPList_000)
        Me.Controls.Add(Me.txCargo)
        Me.Controls.Add(Me.txeCompet)
        Me.Controls.Add(Me.cmdGeraDistribuicao)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label15)
        Me.HelpContextID = 150202000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(46, 70)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77DistribuicaoSalarial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Salários"
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frFolha.ResumeLayout(False)
        Me.frFolha.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optCalculo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents CRLOT1 As CRSelLot80.CRLOT
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txSubGrupoRemun As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoRemun As VBLibrary.VB6TextBox
    Public WithEvents optCalculo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optCalculo_000 As VBLibrary.VB6OptionButton
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents frFolha As VBLibrary.VB6Frame
    Public WithEvents cmdPList_002 As VBLibrary.VB6CommandButton
    Public WithEvents lblNomeFolha As VBLibrary.VB6Label
    Public WithEvents lblFimVigencia As VBLibrary.VB6Label
    Public WithEvents lblIniVigencia As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents lblFolha As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents txQHAjuste As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents chkPorFilial As VBLibrary.VB6CheckBox
    Public WithEvents chkPorLotacao As VBLibrary.VB6CheckBox
    Public WithEvents chkPorCargo As VBLibrary.VB6CheckBox
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCargo As VBLibrary.VB6TextBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents cmdGeraDistribuicao As VBLibrary.VB6CommandButton
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
#End Region
#End Region
End Class
