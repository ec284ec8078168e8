<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77GrafQLRealizado
Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77GrafQLRealizado))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.SSTab1 = New VBLibrary.VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Label1 = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.txAnoInicial = New VBLibrary.VB6TextBox
        Me.txAnoFinal = New VBLibrary.VB6TextBox
        Me.opTpAbrang_001 = New VBLibrary.VB6OptionButton
        Me.opTpAbrang_000 = New VBLibrary.VB6OptionButton
        Me.txeCompet_000 = New VBLibrary.VB6MaskEdBox
        Me.txeCompet_001 = New VBLibrary.VB6MaskEdBox
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.txSubTitulo = New VBLibrary.VB6TextBox
        Me.Frame6 = New VBLibrary.VB6Frame
        Me.opGeracao_000 = New VBLibrary.VB6OptionButton
        Me.opGeracao_001 = New VBLibrary.VB6OptionButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton
        Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton
        Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.optOpc_003 = New VBLibrary.VB6OptionButton
        Me.optOpc_002 = New VBLibrary.VB6OptionButton
        Me.optOpc_001 = New VBLibrary.VB6OptionButton
        Me.optOpc_000 = New VBLibrary.VB6OptionButton
        Me.Frame8 = New VBLibrary.VB6Frame
        Me.opCriAbr_002 = New VBLibrary.VB6OptionButton
        Me.opCriAbr_000 = New VBLibrary.VB6OptionButton
        Me.opCriAbr_001 = New VBLibrary.VB6OptionButton
        Me.chkAtuBaseGraf = New VBLibrary.VB6CheckBox
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_004 = New VBLibrary.VB6CommandButton
        Me.cmdMarca_004 = New VBLibrary.VB6CommandButton
        Me.LstFilial = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_003 = New VBLibrary.VB6CommandButton
        Me.cmdMarca_003 = New VBLibrary.VB6CommandButton
        Me.LstLotacao = New VBLibrary.VB6CheckedListBox
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.LstCargo = New VBLibrary.VB6CheckedListBox
        Me.cmdMarca_002 = New VBLibrary.VB6CommandButton
        Me.cmdDesmarca_002 = New VBLibrary.VB6CommandButton
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_006 = New VBLibrary.VB6CommandButton
        Me.cmdMarca_006 = New VBLibrary.VB6CommandButton
        Me.LstTpPes = New VBLibrary.VB6CheckedListBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(642, 45)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 1
        Me.lblTitulo.Text = "Impressão"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(305, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Geração de gráficos referentes ao quadro de lotação realizado."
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
        Me.SSTab1.Location = New System.Drawing.Point(7, 110)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(630, 271)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 4
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 3
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.txSubTitulo)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame6)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame4)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame8)
        Me.SSTab1_TabPage0.Controls.Add(Me.chkAtuBaseGraf)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(622, 243)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "SubTítulo"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txAnoInicial)
        Me.Frame2.Controls.Add(Me.txAnoFinal)
        Me.Frame2.Controls.Add(Me.opTpAbrang_001)
        Me.Frame2.Controls.Add(Me.opTpAbrang_000)
        Me.Frame2.Controls.Add(Me.txeCompet_000)
        Me.Frame2.Controls.Add(Me.txeCompet_001)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(328, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(289, 113)
        Me.Frame2.TabIndex = 16
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Período de Abrangência dos Gráficos"
        '
        'txAnoInicial
        '
        Me.txAnoInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnoInicial.Location = New System.Drawing.Point(104, 84)
        Me.txAnoInicial.MaxLength = 4
        Me.txAnoInicial.Name = "txAnoInicial"
        Me.txAnoInicial.Size = New System.Drawing.Size(49, 20)
        Me.txAnoInicial.TabIndex = 30
        '
        'txAnoFinal
        '
        Me.txAnoFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAnoFinal.Location = New System.Drawing.Point(224, 84)
        Me.txAnoFinal.MaxLength = 4
        Me.txAnoFinal.Name = "txAnoFinal"
        Me.txAnoFinal.Size = New System.Drawing.Size(53, 20)
        Me.txAnoFinal.TabIndex = 29
        '
        'opTpAbrang_001
        '
        Me.opTpAbrang_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpAbrang_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpAbrang_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpAbrang_001.Location = New System.Drawing.Point(20, 64)
        Me.opTpAbrang_001.Name = "opTpAbrang_001"
        Me.opTpAbrang_001.Size = New System.Drawing.Size(189, 17)
        Me.opTpAbrang_001.TabIndex = 28
        Me.opTpAbrang_001.TabStop = True
        Me.opTpAbrang_001.Text = "Anual (Consolidado por Ano)"
        Me.opTpAbrang_001.UseVisualStyleBackColor = False
        '
        'opTpAbrang_000
        '
        Me.opTpAbrang_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpAbrang_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpAbrang_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpAbrang_000.Location = New System.Drawing.Point(20, 20)
        Me.opTpAbrang_000.Name = "opTpAbrang_000"
        Me.opTpAbrang_000.Size = New System.Drawing.Size(201, 17)
        Me.opTpAbrang_000.TabIndex = 27
        Me.opTpAbrang_000.TabStop = True
        Me.opTpAbrang_000.Text = "Competência (Período de 12 meses)"
        Me.opTpAbrang_000.UseVisualStyleBackColor = False
        '
        'txeCompet_000
        '
        Me.txeCompet_000.AllowPromptAsInput = False
        Me.txeCompet_000.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet_000.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet_000.HidePromptOnLeave = True
        Me.txeCompet_000.Location = New System.Drawing.Point(80, 40)
        Me.txeCompet_000.Name = "txeCompet_000"
        Me.txeCompet_000.ResetOnPrompt = False
        Me.txeCompet_000.ResetOnSpace = False
        Me.txeCompet_000.Size = New System.Drawing.Size(75, 20)
        Me.txeCompet_000.TabIndex = 17
        Me.txeCompet_000.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeCompet_001
        '
        Me.txeCompet_001.AllowPromptAsInput = False
        Me.txeCompet_001.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet_001.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet_001.HidePromptOnLeave = True
        Me.txeCompet_001.Location = New System.Drawing.Point(200, 40)
        Me.txeCompet_001.Name = "txeCompet_001"
        Me.txeCompet_001.ResetOnPrompt = False
        Me.txeCompet_001.ResetOnSpace = False
        Me.txeCompet_001.Size = New System.Drawing.Size(75, 20)
        Me.txeCompet_001.TabIndex = 18
        Me.txeCompet_001.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(170, 87)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Ano Final"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(45, 87)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Ano Inicial"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(43, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(36, 13)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Inicial"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(167, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Final"
        '
        'txSubTitulo
        '
        Me.txSubTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubTitulo.Location = New System.Drawing.Point(12, 216)
        Me.txSubTitulo.Name = "txSubTitulo"
        Me.txSubTitulo.Size = New System.Drawing.Size(605, 20)
        Me.txSubTitulo.TabIndex = 21
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opGeracao_000)
        Me.Frame6.Controls.Add(Me.opGeracao_001)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(328, 124)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(289, 41)
        Me.Frame6.TabIndex = 24
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Opção de Geração do Gráfico"
        '
        'opGeracao_000
        '
        Me.opGeracao_000.BackColor = System.Drawing.SystemColors.Control
        Me.opGeracao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGeracao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGeracao_000.Location = New System.Drawing.Point(184, 20)
        Me.opGeracao_000.Name = "opGeracao_000"
        Me.opGeracao_000.Size = New System.Drawing.Size(97, 17)
        Me.opGeracao_000.TabIndex = 26
        Me.opGeracao_000.TabStop = True
        Me.opGeracao_000.Text = "Consolidado"
        Me.opGeracao_000.UseVisualStyleBackColor = False
        '
        'opGeracao_001
        '
        Me.opGeracao_001.BackColor = System.Drawing.SystemColors.Control
        Me.opGeracao_001.Checked = True
        Me.opGeracao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opGeracao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opGeracao_001.Location = New System.Drawing.Point(16, 20)
        Me.opGeracao_001.Name = "opGeracao_001"
        Me.opGeracao_001.Size = New System.Drawing.Size(157, 17)
        Me.opGeracao_001.TabIndex = 25
        Me.opGeracao_001.TabStop = True
        Me.opGeracao_001.Text = "Período de Abrangência"
        Me.opGeracao_001.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOpcEmis_002)
        Me.Frame1.Controls.Add(Me.optOpcEmis_001)
        Me.Frame1.Controls.Add(Me.optOpcEmis_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(113, 103)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Quebra Principal"
        '
        'optOpcEmis_002
        '
        Me.optOpcEmis_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_002.Checked = True
        Me.optOpcEmis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_002.Location = New System.Drawing.Point(16, 72)
        Me.optOpcEmis_002.Name = "optOpcEmis_002"
        Me.optOpcEmis_002.Size = New System.Drawing.Size(76, 17)
        Me.optOpcEmis_002.TabIndex = 36
        Me.optOpcEmis_002.TabStop = True
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = False
        '
        'optOpcEmis_001
        '
        Me.optOpcEmis_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_001.Location = New System.Drawing.Point(16, 48)
        Me.optOpcEmis_001.Name = "optOpcEmis_001"
        Me.optOpcEmis_001.Size = New System.Drawing.Size(60, 17)
        Me.optOpcEmis_001.TabIndex = 35
        Me.optOpcEmis_001.TabStop = True
        Me.optOpcEmis_001.Text = "Filial"
        Me.optOpcEmis_001.UseVisualStyleBackColor = False
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 24)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(72, 17)
        Me.optOpcEmis_000.TabIndex = 34
        Me.optOpcEmis_000.TabStop = True
        Me.optOpcEmis_000.Text = "Empresa"
        Me.optOpcEmis_000.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.optOpc_003)
        Me.Frame4.Controls.Add(Me.optOpc_002)
        Me.Frame4.Controls.Add(Me.optOpc_001)
        Me.Frame4.Controls.Add(Me.optOpc_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(136, 92)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(185, 103)
        Me.Frame4.TabIndex = 37
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Detalhamento da Quebra Principal"
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(16, 80)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(165, 17)
        Me.optOpc_003.TabIndex = 41
        Me.optOpc_003.TabStop = True
        Me.optOpc_003.Text = "Consolidado (Sem quebras)"
        Me.ToolTip1.SetToolTip(Me.optOpc_003, "Não quebre por nenhum dos campos acima.")
        Me.optOpc_003.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 60)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(65, 17)
        Me.optOpc_002.TabIndex = 40
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Cargo"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 40)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(121, 17)
        Me.optOpc_001.TabIndex = 39
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Tipo de Pessoa"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Checked = True
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(153, 17)
        Me.optOpc_000.TabIndex = 38
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Tipo de Pessoa e Cargo"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.opCriAbr_002)
        Me.Frame8.Controls.Add(Me.opCriAbr_000)
        Me.Frame8.Controls.Add(Me.opCriAbr_001)
        Me.Frame8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(12, 8)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(309, 79)
        Me.Frame8.TabIndex = 42
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Critério de Abrangência"
        '
        'opCriAbr_002
        '
        Me.opCriAbr_002.BackColor = System.Drawing.SystemColors.Control
        Me.opCriAbr_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriAbr_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriAbr_002.Location = New System.Drawing.Point(16, 58)
        Me.opCriAbr_002.Name = "opCriAbr_002"
        Me.opCriAbr_002.Size = New System.Drawing.Size(238, 17)
        Me.opCriAbr_002.TabIndex = 45
        Me.opCriAbr_002.TabStop = True
        Me.opCriAbr_002.Text = "Todas as empresas da base consolidadas"
        Me.opCriAbr_002.UseVisualStyleBackColor = False
        '
        'opCriAbr_000
        '
        Me.opCriAbr_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCriAbr_000.Checked = True
        Me.opCriAbr_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriAbr_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriAbr_000.Location = New System.Drawing.Point(16, 18)
        Me.opCriAbr_000.Name = "opCriAbr_000"
        Me.opCriAbr_000.Size = New System.Drawing.Size(146, 17)
        Me.opCriAbr_000.TabIndex = 44
        Me.opCriAbr_000.TabStop = True
        Me.opCriAbr_000.Text = "Empresa Selecionada"
        Me.opCriAbr_000.UseVisualStyleBackColor = False
        '
        'opCriAbr_001
        '
        Me.opCriAbr_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCriAbr_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCriAbr_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCriAbr_001.Location = New System.Drawing.Point(16, 38)
        Me.opCriAbr_001.Name = "opCriAbr_001"
        Me.opCriAbr_001.Size = New System.Drawing.Size(246, 17)
        Me.opCriAbr_001.TabIndex = 43
        Me.opCriAbr_001.TabStop = True
        Me.opCriAbr_001.Text = "Todas as empresas da base individualizadas"
        Me.opCriAbr_001.UseVisualStyleBackColor = False
        '
        'chkAtuBaseGraf
        '
        Me.chkAtuBaseGraf.BackColor = System.Drawing.SystemColors.Control
        Me.chkAtuBaseGraf.Checked = True
        Me.chkAtuBaseGraf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAtuBaseGraf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtuBaseGraf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtuBaseGraf.Location = New System.Drawing.Point(328, 177)
        Me.chkAtuBaseGraf.Name = "chkAtuBaseGraf"
        Me.chkAtuBaseGraf.Size = New System.Drawing.Size(237, 18)
        Me.chkAtuBaseGraf.TabIndex = 46
        Me.chkAtuBaseGraf.Text = "Atualiza Base de Dados dos Gráficos"
        Me.chkAtuBaseGraf.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarca_004)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdMarca_004)
        Me.SSTab1_TabPage1.Controls.Add(Me.LstFilial)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(622, 243)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Filiais"
        '
        'cmdDesmarca_004
        '
        Me.cmdDesmarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_004.Location = New System.Drawing.Point(436, 46)
        Me.cmdDesmarca_004.Name = "cmdDesmarca_004"
        Me.cmdDesmarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_004.TabIndex = 4
        Me.cmdDesmarca_004.Text = "Desmarca Todos"
        Me.cmdDesmarca_004.UseVisualStyleBackColor = False
        '
        'cmdMarca_004
        '
        Me.cmdMarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_004.Location = New System.Drawing.Point(436, 20)
        Me.cmdMarca_004.Name = "cmdMarca_004"
        Me.cmdMarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_004.TabIndex = 5
        Me.cmdMarca_004.Text = "Marca Todos"
        Me.cmdMarca_004.UseVisualStyleBackColor = False
        '
        'LstFilial
        '
        Me.LstFilial.CheckOnClick = True
        Me.LstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstFilial.Location = New System.Drawing.Point(12, 20)
        Me.LstFilial.Name = "LstFilial"
        Me.LstFilial.Size = New System.Drawing.Size(413, 214)
        Me.LstFilial.TabIndex = 6
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmarca_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdMarca_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.LstLotacao)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(622, 243)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Lotações"
        '
        'cmdDesmarca_003
        '
        Me.cmdDesmarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_003.Location = New System.Drawing.Point(436, 46)
        Me.cmdDesmarca_003.Name = "cmdDesmarca_003"
        Me.cmdDesmarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_003.TabIndex = 7
        Me.cmdDesmarca_003.Text = "Desmarca Todos"
        Me.cmdDesmarca_003.UseVisualStyleBackColor = False
        '
        'cmdMarca_003
        '
        Me.cmdMarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_003.Location = New System.Drawing.Point(436, 20)
        Me.cmdMarca_003.Name = "cmdMarca_003"
        Me.cmdMarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_003.TabIndex = 8
        Me.cmdMarca_003.Text = "Marca Todos"
        Me.cmdMarca_003.UseVisualStyleBackColor = False
        '
        'LstLotacao
        '
        Me.LstLotacao.CheckOnClick = True
        Me.LstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstLotacao.Location = New System.Drawing.Point(12, 20)
        Me.LstLotacao.Name = "LstLotacao"
        Me.LstLotacao.Size = New System.Drawing.Size(413, 214)
        Me.LstLotacao.TabIndex = 9
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.LstCargo)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdMarca_002)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesmarca_002)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(622, 243)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Cargos"
        '
        'LstCargo
        '
        Me.LstCargo.CheckOnClick = True
        Me.LstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCargo.ItemDataValues = "LstCargo\r0"
        Me.LstCargo.Location = New System.Drawing.Point(12, 20)
        Me.LstCargo.Name = "LstCargo"
        Me.LstCargo.Size = New System.Drawing.Size(413, 214)
        Me.LstCargo.TabIndex = 10
        '
        'cmdMarca_002
        '
        Me.cmdMarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_002.Location = New System.Drawing.Point(436, 20)
        Me.cmdMarca_002.Name = "cmdMarca_002"
        Me.cmdMarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_002.TabIndex = 11
        Me.cmdMarca_002.Text = "Marca Todos"
        Me.cmdMarca_002.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_002
        '
        Me.cmdDesmarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_002.Location = New System.Drawing.Point(436, 46)
        Me.cmdDesmarca_002.Name = "cmdDesmarca_002"
        Me.cmdDesmarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_002.TabIndex = 12
        Me.cmdDesmarca_002.Text = "Desmarca Todos"
        Me.cmdDesmarca_002.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesmarca_006)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdMarca_006)
        Me.SSTab1_TabPage4.Controls.Add(Me.LstTpPes)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(622, 243)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Tipos de Pessoa"
        '
        'cmdDesmarca_006
        '
        Me.cmdDesmarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_006.Location = New System.Drawing.Point(317, 46)
        Me.cmdDesmarca_006.Name = "cmdDesmarca_006"
        Me.cmdDesmarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_006.TabIndex = 15
        Me.cmdDesmarca_006.Text = "Desmarca Todos"
        Me.cmdDesmarca_006.UseVisualStyleBackColor = False
        '
        'cmdMarca_006
        '
        Me.cmdMarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_006.Location = New System.Drawing.Point(317, 20)
        Me.cmdMarca_006.Name = "cmdMarca_006"
        Me.cmdMarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_006.TabIndex = 14
        Me.cmdMarca_006.Text = "Marca Todos"
        Me.cmdMarca_006.UseVisualStyleBackColor = False
        '
        'LstTpPes
        '
        Me.LstTpPes.CheckOnClick = True
        Me.LstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstTpPes.ItemDataValues = "LstTpPes\r0"
        Me.LstTpPes.Location = New System.Drawing.Point(12, 20)
        Me.LstTpPes.Name = "LstTpPes"
        Me.LstTpPes.Size = New System.Drawing.Size(293, 214)
        Me.LstTpPes.TabIndex = 13
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(642, 39)
        Me.CRTBAR1.TabIndex = 23
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.Top
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 84)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(642, 22)
        Me.stBar_Control.TabIndex = 34
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.Color.Red
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(600, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1095" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Plano"
        '
        'f77GrafQLRealizado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(642, 390)
        Me.Controls.Add(Me.stBar_Control)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 30400000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 64)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77GrafQLRealizado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gráficos Quadro de Lotação Realizado"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#Region "VBFixedArrays"
    Public opCriAbr As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opGeracao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpAbrang As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public txeCompet As VBLibrary.VB6ControlArray(Of VBLibrary.VB6MaskEdBox)
    Public cmdDesmarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdMarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
#End Region

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txAnoInicial As VBLibrary.VB6TextBox
    Public WithEvents txAnoFinal As VBLibrary.VB6TextBox
    Public WithEvents opTpAbrang_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpAbrang_000 As VBLibrary.VB6OptionButton
    Public WithEvents txeCompet_000 As VBLibrary.VB6MaskEdBox
    Public WithEvents txeCompet_001 As VBLibrary.VB6MaskEdBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents txSubTitulo As VBLibrary.VB6TextBox
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents opGeracao_000 As VBLibrary.VB6OptionButton
    Public WithEvents opGeracao_001 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optOpcEmis_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpcEmis_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents optOpc_003 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame8 As VBLibrary.VB6Frame
    Public WithEvents opCriAbr_002 As VBLibrary.VB6OptionButton
    Public WithEvents opCriAbr_000 As VBLibrary.VB6OptionButton
    Public WithEvents opCriAbr_001 As VBLibrary.VB6OptionButton
    Public WithEvents chkAtuBaseGraf As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents LstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents LstLotacao As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents LstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents LstTpPes As VBLibrary.VB6CheckedListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
