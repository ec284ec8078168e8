<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Rotatividade
#Region "Form overrides dispose to clean up the component list."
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
#End Region

#Region "VB6 Form Designer"

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Rotatividade))
        Me.CRLOT1 = New CRSelLot80.CRLOT
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL
        Me.frDetalhe = New VBLibrary.VB6Frame
        Me.cmdSai = New VBLibrary.VB6CommandButton
        Me.Label21 = New VBLibrary.VB6Label
        Me.lblIndice = New VBLibrary.VB6Label
        Me.Label20 = New VBLibrary.VB6Label
        Me.lblDeslig = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.lblAdm = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.lblQLf = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.lblQLi = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.lblCompet = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.txNroMeses = New VBLibrary.VB6TextBox
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.grRot = New VBLibrary.VB6MSFlexGrid
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.Label13 = New VBLibrary.VB6Label
        Me.frParametros = New VBLibrary.VB6Frame
        Me.chkAdm = New VBLibrary.VB6CheckBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optQdro_000 = New VBLibrary.VB6OptionButton
        Me.optQdro_001 = New VBLibrary.VB6OptionButton
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.cmdArredondamento = New VBLibrary.VB6CommandButton
        Me.chkDecimais = New VBLibrary.VB6CheckBox
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Shape1 = New VBLibrary.VB6Shape
        Me.Command1 = New VBLibrary.VB6CommandButton
        Me.List1 = New VBLibrary.VB6ListBox
        Me.chkPorLotacao = New VBLibrary.VB6CheckBox
        Me.chkPorFilial = New VBLibrary.VB6CheckBox
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.txeCompet = New VBLibrary.VB6MaskEdBox
        Me.cmdGrafico = New VBLibrary.VB6CommandButton
        Me.cmdBusca = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frDetalhe.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grRot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.frParametros.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CRLOT1
        '
        Me.CRLOT1.BackColor = System.Drawing.SystemColors.Control
        Me.CRLOT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRLOT1.Location = New System.Drawing.Point(208, 152)
        Me.CRLOT1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRLOT1.Name = "CRLOT1"
        Me.CRLOT1.Size = New System.Drawing.Size(365, 24)
        Me.CRLOT1.TabIndex = 49
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(208, 124)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 48
        '
        'frDetalhe
        '
        Me.frDetalhe.BackColor = System.Drawing.SystemColors.Control
        Me.frDetalhe.Controls.Add(Me.cmdSai)
        Me.frDetalhe.Controls.Add(Me.Label21)
        Me.frDetalhe.Controls.Add(Me.lblIndice)
        Me.frDetalhe.Controls.Add(Me.Label20)
        Me.frDetalhe.Controls.Add(Me.lblDeslig)
        Me.frDetalhe.Controls.Add(Me.Label19)
        Me.frDetalhe.Controls.Add(Me.lblAdm)
        Me.frDetalhe.Controls.Add(Me.Label18)
        Me.frDetalhe.Controls.Add(Me.lblQLf)
        Me.frDetalhe.Controls.Add(Me.Label17)
        Me.frDetalhe.Controls.Add(Me.lblQLi)
        Me.frDetalhe.Controls.Add(Me.Label16)
        Me.frDetalhe.Controls.Add(Me.lblCompet)
        Me.frDetalhe.Controls.Add(Me.Label14)
        Me.frDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDetalhe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDetalhe.Location = New System.Drawing.Point(204, 8)
        Me.frDetalhe.Name = "frDetalhe"
        Me.frDetalhe.Size = New System.Drawing.Size(265, 217)
        Me.frDetalhe.TabIndex = 33
        Me.frDetalhe.TabStop = False
        Me.frDetalhe.Text = "Detalhe do Cálculo"
        Me.frDetalhe.Visible = False
        '
        'cmdSai
        '
        Me.cmdSai.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSai.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSai.Location = New System.Drawing.Point(184, 188)
        Me.cmdSai.Name = "cmdSai"
        Me.cmdSai.Size = New System.Drawing.Size(73, 21)
        Me.cmdSai.TabIndex = 46
        Me.cmdSai.Text = "&Sai"
        Me.cmdSai.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label21.Location = New System.Drawing.Point(48, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(168, 13)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "Conforme parâmetros assinalados."
        '
        'lblIndice
        '
        Me.lblIndice.BackColor = System.Drawing.SystemColors.Control
        Me.lblIndice.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblIndice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIndice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIndice.Location = New System.Drawing.Point(128, 160)
        Me.lblIndice.Name = "lblIndice"
        Me.lblIndice.Size = New System.Drawing.Size(129, 17)
        Me.lblIndice.TabIndex = 45
        Me.lblIndice.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(83, 161)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 44
        Me.Label20.Text = "Índice"
        '
        'lblDeslig
        '
        Me.lblDeslig.BackColor = System.Drawing.SystemColors.Control
        Me.lblDeslig.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblDeslig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeslig.ForeColor = System.Drawing.Color.Red
        Me.lblDeslig.Location = New System.Drawing.Point(128, 112)
        Me.lblDeslig.Name = "lblDeslig"
        Me.lblDeslig.Size = New System.Drawing.Size(129, 17)
        Me.lblDeslig.TabIndex = 43
        Me.lblDeslig.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(37, 113)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 13)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Desligamentos (-)"
        '
        'lblAdm
        '
        Me.lblAdm.BackColor = System.Drawing.SystemColors.Control
        Me.lblAdm.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdm.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblAdm.Location = New System.Drawing.Point(128, 88)
        Me.lblAdm.Name = "lblAdm"
        Me.lblAdm.Size = New System.Drawing.Size(129, 17)
        Me.lblAdm.TabIndex = 41
        Me.lblAdm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(53, 89)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "Admissões (+)"
        '
        'lblQLf
        '
        Me.lblQLf.BackColor = System.Drawing.SystemColors.Control
        Me.lblQLf.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblQLf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQLf.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblQLf.Location = New System.Drawing.Point(128, 136)
        Me.lblQLf.Name = "lblQLf"
        Me.lblQLf.Size = New System.Drawing.Size(129, 17)
        Me.lblQLf.TabIndex = 39
        Me.lblQLf.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(58, 137)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Quadro Final"
        '
        'lblQLi
        '
        Me.lblQLi.BackColor = System.Drawing.SystemColors.Control
        Me.lblQLi.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblQLi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQLi.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblQLi.Location = New System.Drawing.Point(128, 64)
        Me.lblQLi.Name = "lblQLi"
        Me.lblQLi.Size = New System.Drawing.Size(129, 17)
        Me.lblQLi.TabIndex = 37
        Me.lblQLi.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(52, 65)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Quadro Inicial"
        '
        'lblCompet
        '
        Me.lblCompet.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompet.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.lblCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompet.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCompet.Location = New System.Drawing.Point(128, 40)
        Me.lblCompet.Name = "lblCompet"
        Me.lblCompet.Size = New System.Drawing.Size(129, 17)
        Me.lblCompet.TabIndex = 35
        Me.lblCompet.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(56, 40)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(69, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "Competência"
        '
        'txNroMeses
        '
        Me.txNroMeses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroMeses.Location = New System.Drawing.Point(364, 100)
        Me.txNroMeses.Multiline = True
        Me.txNroMeses.Name = "txNroMeses"
        Me.txNroMeses.Size = New System.Drawing.Size(29, 19)
        Me.txNroMeses.TabIndex = 31
        Me.txNroMeses.Text = "1"
        Me.txNroMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(140, 179)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(720, 281)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 15
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grRot)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(712, 253)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'grRot
        '
        Me.grRot.AllowBigSelection = False
        Me.grRot.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.[flexResizeColumns]
        Me.grRot.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.[flexFlat]
        Me.grRot.BackColor = System.Drawing.Color.White
        Me.grRot.BackColorBkg = System.Drawing.Color.Empty
        Me.grRot.BackColorFixed = System.Drawing.Color.Empty
        Me.grRot.BackColorSel = System.Drawing.SystemColors.Window
        Me.grRot.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.[flexBorderNone]
        Me.grRot.FixedCols = 0
        Me.grRot.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.[flexFocusNone]
        Me.grRot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grRot.ForeColorFixed = System.Drawing.Color.Empty
        Me.grRot.ForeColorSel = System.Drawing.Color.Red
        Me.grRot.FormatString = Nothing
        Me.grRot.GridColor = System.Drawing.Color.Empty
        Me.grRot.GridColorFixed = System.Drawing.Color.Empty
        Me.grRot.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.[flexGridNone]
        Me.grRot.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.[flexGridNone]
        Me.grRot.GridLineWidth = CType(0, Short)
        Me.grRot.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.[flexHighlightNever]
        Me.grRot.Location = New System.Drawing.Point(8, 8)
        Me.grRot.Name = "grRot"
        Me.grRot.Redraw = False
        Me.grRot.Rows = 3
        Me.grRot.Size = New System.Drawing.Size(697, 241)
        Me.grRot.TabIndex = 30
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage1.Controls.Add(Me.frParametros)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(712, 253)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Parâmetros"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label13.Location = New System.Drawing.Point(12, 108)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(677, 137)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Esses parâmetros são usados no cálculo dinâmico dos índices de rotitividades, em f" & _
            "unção dos dados dos QL existentes, das admissões e demissões dos períodos."
        '
        'frParametros
        '
        Me.frParametros.BackColor = System.Drawing.SystemColors.Control
        Me.frParametros.Controls.Add(Me.chkAdm)
        Me.frParametros.Controls.Add(Me.Frame1)
        Me.frParametros.Controls.Add(Me.cmdArredondamento)
        Me.frParametros.Controls.Add(Me.chkDecimais)
        Me.frParametros.Controls.Add(Me.Label6)
        Me.frParametros.Controls.Add(Me.Label3)
        Me.frParametros.Controls.Add(Me.Label8)
        Me.frParametros.Controls.Add(Me.Label2)
        Me.frParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frParametros.Location = New System.Drawing.Point(8, 8)
        Me.frParametros.Name = "frParametros"
        Me.frParametros.Size = New System.Drawing.Size(553, 93)
        Me.frParametros.TabIndex = 16
        Me.frParametros.TabStop = False
        Me.frParametros.Text = "Parâmetros"
        '
        'chkAdm
        '
        Me.chkAdm.BackColor = System.Drawing.SystemColors.Control
        Me.chkAdm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAdm.Location = New System.Drawing.Point(8, 56)
        Me.chkAdm.Name = "chkAdm"
        Me.chkAdm.Size = New System.Drawing.Size(244, 16)
        Me.chkAdm.TabIndex = 25
        Me.chkAdm.Text = "Considerar admissões na fórmula do cálculo"
        Me.chkAdm.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optQdro_000)
        Me.Frame1.Controls.Add(Me.optQdro_001)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(324, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(217, 73)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Efetivo (E)"
        '
        'optQdro_000
        '
        Me.optQdro_000.BackColor = System.Drawing.SystemColors.Control
        Me.optQdro_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQdro_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQdro_000.Location = New System.Drawing.Point(20, 32)
        Me.optQdro_000.Name = "optQdro_000"
        Me.optQdro_000.Size = New System.Drawing.Size(94, 17)
        Me.optQdro_000.TabIndex = 21
        Me.optQdro_000.TabStop = True
        Me.optQdro_000.Text = "Efetivo Médio"
        Me.optQdro_000.UseVisualStyleBackColor = False
        '
        'optQdro_001
        '
        Me.optQdro_001.BackColor = System.Drawing.SystemColors.Control
        Me.optQdro_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optQdro_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optQdro_001.Location = New System.Drawing.Point(20, 52)
        Me.optQdro_001.Name = "optQdro_001"
        Me.optQdro_001.Size = New System.Drawing.Size(86, 17)
        Me.optQdro_001.TabIndex = 20
        Me.optQdro_001.TabStop = True
        Me.optQdro_001.Text = "Quadro Final"
        Me.optQdro_001.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(120, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "E= Qf"
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.ccFlat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(120, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "E=(Qi + Qf) / 2"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.ccFlat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Considerar"
        '
        'cmdArredondamento
        '
        Me.cmdArredondamento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdArredondamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArredondamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdArredondamento.Location = New System.Drawing.Point(208, 16)
        Me.cmdArredondamento.Name = "cmdArredondamento"
        Me.cmdArredondamento.Size = New System.Drawing.Size(96, 21)
        Me.cmdArredondamento.TabIndex = 18
        Me.cmdArredondamento.Text = "Arredondamento"
        Me.cmdArredondamento.UseVisualStyleBackColor = False
        '
        'chkDecimais
        '
        Me.chkDecimais.BackColor = System.Drawing.SystemColors.Control
        Me.chkDecimais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDecimais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDecimais.Location = New System.Drawing.Point(8, 72)
        Me.chkDecimais.Name = "chkDecimais"
        Me.chkDecimais.Size = New System.Drawing.Size(203, 16)
        Me.chkDecimais.TabIndex = 17
        Me.chkDecimais.Text = "Usar 4 casas decimais (padrão=2)"
        Me.chkDecimais.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(174, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "onde, M=Movimentação, E=Efetivo"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Fórmula geral"
        '
        'Label8
        '
        Me.Label8.Appearance = VBLibrary.VB6AppearanceConstants.ccFlat
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Window
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Red
        Me.Label8.Location = New System.Drawing.Point(92, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "M x 100 / E"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.ccFlat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(256, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "M=D"
        '
        'Shape1
        '
        Me.Shape1.Container = Me.frParametros
        Me.Shape1.Height = 315.0!
        Me.Shape1.Left = 1200.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 240.0!
        Me.Shape1.Width = 1395.0!
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(804, 92)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(49, 21)
        Me.Command1.TabIndex = 13
        Me.Command1.Text = "Print"
        Me.Command1.UseVisualStyleBackColor = False
        Me.Command1.Visible = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 100)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(121, 355)
        Me.List1.TabIndex = 12
        '
        'chkPorLotacao
        '
        Me.chkPorLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorLotacao.Location = New System.Drawing.Point(188, 155)
        Me.chkPorLotacao.Name = "chkPorLotacao"
        Me.chkPorLotacao.Size = New System.Drawing.Size(13, 13)
        Me.chkPorLotacao.TabIndex = 9
        Me.chkPorLotacao.UseVisualStyleBackColor = False
        '
        'chkPorFilial
        '
        Me.chkPorFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorFilial.Location = New System.Drawing.Point(188, 126)
        Me.chkPorFilial.Name = "chkPorFilial"
        Me.chkPorFilial.Size = New System.Drawing.Size(13, 13)
        Me.chkPorFilial.TabIndex = 8
        Me.chkPorFilial.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.[FixedSingle]
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Controls.Add(Me.Label11)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(862, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(145, 13)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Rotatividade de Pessoal"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(24, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(437, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Mostra os índices de rotatividade conforme parâmetros. Calculados sobre os QL rea" & _
            "lizados."
        '
        'txeCompet
        '
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Enabled = False
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(216, 100)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 3
        '
        'cmdGrafico
        '
        Me.cmdGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrafico.Enabled = False
        Me.cmdGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrafico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrafico.Location = New System.Drawing.Point(496, 100)
        Me.cmdGrafico.Name = "cmdGrafico"
        Me.cmdGrafico.Size = New System.Drawing.Size(75, 21)
        Me.cmdGrafico.TabIndex = 2
        Me.cmdGrafico.Text = "&Gráfico"
        Me.cmdGrafico.UseVisualStyleBackColor = False
        Me.cmdGrafico.Visible = False
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(414, 100)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(79, 21)
        Me.cmdBusca.TabIndex = 0
        Me.cmdBusca.Text = "&Busca"
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(862, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(288, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Nro. de meses"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(140, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Lotação"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.ccFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(158, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Filial"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.ccTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(144, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Competência"
        '
        'f77Rotatividade
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(862, 463)
        Me.Controls.Add(Me.frDetalhe)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRLOT1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.txNroMeses)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.chkPorLotacao)
        Me.Controls.Add(Me.chkPorFilial)
        Me.Controls.Add(Me.txeCompet)
        Me.Controls.Add(Me.cmdGrafico)
        Me.Controls.Add(Me.cmdBusca)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 150304000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(63, 72)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Rotatividade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "3401000"
        Me.Text = "Lotação"
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frDetalhe.ResumeLayout(False)
        Me.frDetalhe.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grRot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.frParametros.ResumeLayout(False)
        Me.frParametros.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public optQdro As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents CRLOT1 As CRSelLot80.CRLOT
	Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
	Public WithEvents frDetalhe As VBLibrary.VB6Frame
    Public WithEvents cmdSai As VBLibrary.VB6CommandButton
	Public WithEvents Label21 As VBLibrary.VB6Label
	Public WithEvents lblIndice As VBLibrary.VB6Label
	Public WithEvents Label20 As VBLibrary.VB6Label
	Public WithEvents lblDeslig As VBLibrary.VB6Label
	Public WithEvents Label19 As VBLibrary.VB6Label
	Public WithEvents lblAdm As VBLibrary.VB6Label
	Public WithEvents Label18 As VBLibrary.VB6Label
	Public WithEvents lblQLf As VBLibrary.VB6Label
	Public WithEvents Label17 As VBLibrary.VB6Label
	Public WithEvents lblQLi As VBLibrary.VB6Label
	Public WithEvents Label16 As VBLibrary.VB6Label
	Public WithEvents lblCompet As VBLibrary.VB6Label
	Public WithEvents Label14 As VBLibrary.VB6Label
	Public WithEvents txNroMeses As VBLibrary.VB6TextBox
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grRot As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents frParametros As VBLibrary.VB6Frame
	Public WithEvents chkAdm As VBLibrary.VB6CheckBox
	Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optQdro_000 As VBLibrary.VB6OptionButton
    Public WithEvents optQdro_001 As VBLibrary.VB6OptionButton
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents cmdArredondamento As VBLibrary.VB6CommandButton
    Public WithEvents chkDecimais As VBLibrary.VB6CheckBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents Command1 As VBLibrary.VB6CommandButton
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents chkPorLotacao As VBLibrary.VB6CheckBox
    Public WithEvents chkPorFilial As VBLibrary.VB6CheckBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents cmdGrafico As VBLibrary.VB6CommandButton
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label15 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
#End Region
End Class
