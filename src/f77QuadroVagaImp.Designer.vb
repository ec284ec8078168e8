<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77QuadroVagaImp
#Region "Código gerado pelo Windows Form Designer "

    Inherits VBLibrary.VB6Form

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public fraIntervaloDatas As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Frame)
    Public lblDataIni As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public ChkHabilitado As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
    Public Label4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public WithEvents fraOptRel As VBLibrary.VB6Frame
    Public WithEvents chkColabsSemVaga As VBLibrary.VB6CheckBox
    Public WithEvents chkVagasAtivas As VBLibrary.VB6CheckBox
    Public WithEvents chkTipoOcupante As VBLibrary.VB6CheckBox
    Public WithEvents chkVagasAbertas As VBLibrary.VB6CheckBox
    Public WithEvents fraIntervaloDatas_000 As VBLibrary.VB6Frame
    Public WithEvents chkAnaliticoDet As VBLibrary.VB6CheckBox
    Public WithEvents chkAnaliticoMA As VBLibrary.VB6CheckBox
    Public WithEvents mskCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents lblDataIni_000 As VBLibrary.VB6Label
    Public WithEvents fraQbr As VBLibrary.VB6Frame
    Public WithEvents chkPagNovaT As VBLibrary.VB6CheckBox
    Public WithEvents chkQbrTp As VBLibrary.VB6CheckBox
    Public WithEvents chkQbrFilial As VBLibrary.VB6CheckBox
    Public WithEvents chkQbrLot As VBLibrary.VB6CheckBox
    Public WithEvents chkPagNovaL As VBLibrary.VB6CheckBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton


    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    'Atributos de tela
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lstEmpresa As VBLibrary.VB6CheckedListBox
    Public WithEvents Label77 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents LblLotacao As VBLibrary.VB6Label
    Public WithEvents LblCargos As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Label4_000 As VBLibrary.VB6Label
    Public WithEvents lstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Label4_001 As VBLibrary.VB6Label
    Public WithEvents lstLotac As VBLibrary.VB6CheckedListBox
    Public WithEvents ChkHabilitado_000 As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Label4_002 As VBLibrary.VB6Label
    Public WithEvents lstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents ChkHabilitado_001 As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents Label4_003 As VBLibrary.VB6Label
    Public WithEvents lstGPS As VBLibrary.VB6CheckedListBox
    Public WithEvents ChkHabilitado_002 As VBLibrary.VB6CheckBox
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents lstTpPess As VBLibrary.VB6CheckedListBox
    'FIM Atributos de tela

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77QuadroVagaImp))
        Me.fraOptRel = New VBLibrary.VB6Frame()
        Me.chkColabsSemVaga = New VBLibrary.VB6CheckBox()
        Me.chkVagasAtivas = New VBLibrary.VB6CheckBox()
        Me.chkTipoOcupante = New VBLibrary.VB6CheckBox()
        Me.chkVagasAbertas = New VBLibrary.VB6CheckBox()
        Me.fraIntervaloDatas_000 = New VBLibrary.VB6Frame()
        Me.chkAnaliticoDet = New VBLibrary.VB6CheckBox()
        Me.chkAnaliticoMA = New VBLibrary.VB6CheckBox()
        Me.mskCompet = New VBLibrary.VB6MaskEdBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.lblDataIni_000 = New VBLibrary.VB6Label()
        Me.fraQbr = New VBLibrary.VB6Frame()
        Me.chkPagNovaT = New VBLibrary.VB6CheckBox()
        Me.chkQbrTp = New VBLibrary.VB6CheckBox()
        Me.chkQbrFilial = New VBLibrary.VB6CheckBox()
        Me.chkQbrLot = New VBLibrary.VB6CheckBox()
        Me.chkPagNovaL = New VBLibrary.VB6CheckBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lstEmpresa = New VBLibrary.VB6CheckedListBox()
        Me.Label77 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.LblLotacao = New VBLibrary.VB6Label()
        Me.LblCargos = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label4_000 = New VBLibrary.VB6Label()
        Me.lstFilial = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label4_001 = New VBLibrary.VB6Label()
        Me.lstLotac = New VBLibrary.VB6CheckedListBox()
        Me.ChkHabilitado_000 = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label4_002 = New VBLibrary.VB6Label()
        Me.lstCargo = New VBLibrary.VB6CheckedListBox()
        Me.ChkHabilitado_001 = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label4_003 = New VBLibrary.VB6Label()
        Me.lstGPS = New VBLibrary.VB6CheckedListBox()
        Me.ChkHabilitado_002 = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.lstTpPess = New VBLibrary.VB6CheckedListBox()
        Me.fraOptRel.SuspendLayout()
        Me.fraIntervaloDatas_000.SuspendLayout()
        Me.fraQbr.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraOptRel
        '
        Me.fraOptRel.BackColor = System.Drawing.SystemColors.Control
        Me.fraOptRel.Controls.Add(Me.chkColabsSemVaga)
        Me.fraOptRel.Controls.Add(Me.chkVagasAtivas)
        Me.fraOptRel.Controls.Add(Me.chkTipoOcupante)
        Me.fraOptRel.Controls.Add(Me.chkVagasAbertas)
        Me.fraOptRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOptRel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOptRel.Location = New System.Drawing.Point(432, 216)
        Me.fraOptRel.Name = "fraOptRel"
        Me.fraOptRel.Size = New System.Drawing.Size(191, 107)
        Me.fraOptRel.TabIndex = 44
        Me.fraOptRel.TabStop = False
        Me.fraOptRel.Text = "Filtro de Vagas"
        '
        'chkColabsSemVaga
        '
        Me.chkColabsSemVaga.BackColor = System.Drawing.SystemColors.Control
        Me.chkColabsSemVaga.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkColabsSemVaga.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkColabsSemVaga.Location = New System.Drawing.Point(21, 80)
        Me.chkColabsSemVaga.Name = "chkColabsSemVaga"
        Me.chkColabsSemVaga.Size = New System.Drawing.Size(147, 17)
        Me.chkColabsSemVaga.TabIndex = 6
        Me.chkColabsSemVaga.Text = "Colabs. sem Vagas"
        Me.chkColabsSemVaga.UseVisualStyleBackColor = False
        '
        'chkVagasAtivas
        '
        Me.chkVagasAtivas.BackColor = System.Drawing.SystemColors.Control
        Me.chkVagasAtivas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVagasAtivas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVagasAtivas.Location = New System.Drawing.Point(21, 59)
        Me.chkVagasAtivas.Name = "chkVagasAtivas"
        Me.chkVagasAtivas.Size = New System.Drawing.Size(147, 17)
        Me.chkVagasAtivas.TabIndex = 5
        Me.chkVagasAtivas.Text = "Somente vagas Ativas"
        Me.chkVagasAtivas.UseVisualStyleBackColor = False
        '
        'chkTipoOcupante
        '
        Me.chkTipoOcupante.BackColor = System.Drawing.SystemColors.Control
        Me.chkTipoOcupante.Checked = True
        Me.chkTipoOcupante.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTipoOcupante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTipoOcupante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTipoOcupante.Location = New System.Drawing.Point(21, 20)
        Me.chkTipoOcupante.Name = "chkTipoOcupante"
        Me.chkTipoOcupante.Size = New System.Drawing.Size(153, 16)
        Me.chkTipoOcupante.TabIndex = 3
        Me.chkTipoOcupante.Text = "Somente Ocupante Atual"
        Me.chkTipoOcupante.UseVisualStyleBackColor = False
        '
        'chkVagasAbertas
        '
        Me.chkVagasAbertas.BackColor = System.Drawing.SystemColors.Control
        Me.chkVagasAbertas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVagasAbertas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVagasAbertas.Location = New System.Drawing.Point(21, 39)
        Me.chkVagasAbertas.Name = "chkVagasAbertas"
        Me.chkVagasAbertas.Size = New System.Drawing.Size(147, 17)
        Me.chkVagasAbertas.TabIndex = 4
        Me.chkVagasAbertas.Text = "Somente vagas Livres"
        Me.chkVagasAbertas.UseVisualStyleBackColor = False
        '
        'fraIntervaloDatas_000
        '
        Me.fraIntervaloDatas_000.BackColor = System.Drawing.SystemColors.Control
        Me.fraIntervaloDatas_000.Controls.Add(Me.chkAnaliticoDet)
        Me.fraIntervaloDatas_000.Controls.Add(Me.chkAnaliticoMA)
        Me.fraIntervaloDatas_000.Controls.Add(Me.mskCompet)
        Me.fraIntervaloDatas_000.Controls.Add(Me.Label5)
        Me.fraIntervaloDatas_000.Controls.Add(Me.lblDataIni_000)
        Me.fraIntervaloDatas_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraIntervaloDatas_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraIntervaloDatas_000.Location = New System.Drawing.Point(432, 112)
        Me.fraIntervaloDatas_000.Name = "fraIntervaloDatas_000"
        Me.fraIntervaloDatas_000.Size = New System.Drawing.Size(191, 103)
        Me.fraIntervaloDatas_000.TabIndex = 36
        Me.fraIntervaloDatas_000.TabStop = False
        Me.fraIntervaloDatas_000.Text = "Filtro de Competência das Vagas"
        '
        'chkAnaliticoDet
        '
        Me.chkAnaliticoDet.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnaliticoDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnaliticoDet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnaliticoDet.Location = New System.Drawing.Point(37, 77)
        Me.chkAnaliticoDet.Name = "chkAnaliticoDet"
        Me.chkAnaliticoDet.Size = New System.Drawing.Size(83, 17)
        Me.chkAnaliticoDet.TabIndex = 2
        Me.chkAnaliticoDet.Text = "Detalhado"
        Me.chkAnaliticoDet.UseVisualStyleBackColor = False
        '
        'chkAnaliticoMA
        '
        Me.chkAnaliticoMA.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnaliticoMA.Checked = True
        Me.chkAnaliticoMA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAnaliticoMA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAnaliticoMA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnaliticoMA.Location = New System.Drawing.Point(21, 56)
        Me.chkAnaliticoMA.Name = "chkAnaliticoMA"
        Me.chkAnaliticoMA.Size = New System.Drawing.Size(73, 16)
        Me.chkAnaliticoMA.TabIndex = 1
        Me.chkAnaliticoMA.Text = "Analítico"
        Me.chkAnaliticoMA.UseVisualStyleBackColor = False
        '
        'mskCompet
        '
        Me.mskCompet.AllowPromptAsInput = False
        Me.mskCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskCompet.HidePromptOnLeave = True
        Me.mskCompet.Location = New System.Drawing.Point(85, 28)
        Me.mskCompet.Name = "mskCompet"
        Me.mskCompet.ResetOnPrompt = False
        Me.mskCompet.ResetOnSpace = False
        Me.mskCompet.Size = New System.Drawing.Size(83, 20)
        Me.mskCompet.TabIndex = 0
        Me.mskCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label5.Location = New System.Drawing.Point(26, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 17)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "L"
        '
        'lblDataIni_000
        '
        Me.lblDataIni_000.AutoSize = True
        Me.lblDataIni_000.BackColor = System.Drawing.SystemColors.Control
        Me.lblDataIni_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDataIni_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataIni_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDataIni_000.Location = New System.Drawing.Point(11, 32)
        Me.lblDataIni_000.Name = "lblDataIni_000"
        Me.lblDataIni_000.Size = New System.Drawing.Size(72, 13)
        Me.lblDataIni_000.TabIndex = 37
        Me.lblDataIni_000.Text = "Competência:"
        '
        'fraQbr
        '
        Me.fraQbr.BackColor = System.Drawing.SystemColors.Control
        Me.fraQbr.Controls.Add(Me.chkPagNovaT)
        Me.fraQbr.Controls.Add(Me.chkQbrTp)
        Me.fraQbr.Controls.Add(Me.chkQbrFilial)
        Me.fraQbr.Controls.Add(Me.chkQbrLot)
        Me.fraQbr.Controls.Add(Me.chkPagNovaL)
        Me.fraQbr.Controls.Add(Me.Label2)
        Me.fraQbr.Controls.Add(Me.Label1)
        Me.fraQbr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraQbr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraQbr.Location = New System.Drawing.Point(432, 325)
        Me.fraQbr.Name = "fraQbr"
        Me.fraQbr.Size = New System.Drawing.Size(191, 133)
        Me.fraQbr.TabIndex = 35
        Me.fraQbr.TabStop = False
        Me.fraQbr.Text = "Opção de Quebras"
        '
        'chkPagNovaT
        '
        Me.chkPagNovaT.BackColor = System.Drawing.SystemColors.Control
        Me.chkPagNovaT.Enabled = False
        Me.chkPagNovaT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagNovaT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPagNovaT.Location = New System.Drawing.Point(37, 109)
        Me.chkPagNovaT.Name = "chkPagNovaT"
        Me.chkPagNovaT.Size = New System.Drawing.Size(93, 17)
        Me.chkPagNovaT.TabIndex = 11
        Me.chkPagNovaT.Text = "Página Nova"
        Me.chkPagNovaT.UseVisualStyleBackColor = False
        '
        'chkQbrTp
        '
        Me.chkQbrTp.BackColor = System.Drawing.SystemColors.Control
        Me.chkQbrTp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQbrTp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQbrTp.Location = New System.Drawing.Point(21, 86)
        Me.chkQbrTp.Name = "chkQbrTp"
        Me.chkQbrTp.Size = New System.Drawing.Size(164, 17)
        Me.chkQbrTp.TabIndex = 10
        Me.chkQbrTp.Text = "Quebra por Tipo de Pessoa"
        Me.chkQbrTp.UseVisualStyleBackColor = False
        '
        'chkQbrFilial
        '
        Me.chkQbrFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkQbrFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQbrFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQbrFilial.Location = New System.Drawing.Point(21, 21)
        Me.chkQbrFilial.Name = "chkQbrFilial"
        Me.chkQbrFilial.Size = New System.Drawing.Size(110, 17)
        Me.chkQbrFilial.TabIndex = 7
        Me.chkQbrFilial.Text = "Quebra por Filial"
        Me.chkQbrFilial.UseVisualStyleBackColor = False
        '
        'chkQbrLot
        '
        Me.chkQbrLot.BackColor = System.Drawing.SystemColors.Control
        Me.chkQbrLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQbrLot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQbrLot.Location = New System.Drawing.Point(21, 43)
        Me.chkQbrLot.Name = "chkQbrLot"
        Me.chkQbrLot.Size = New System.Drawing.Size(125, 17)
        Me.chkQbrLot.TabIndex = 8
        Me.chkQbrLot.Text = "Quebra por Lotação"
        Me.chkQbrLot.UseVisualStyleBackColor = False
        '
        'chkPagNovaL
        '
        Me.chkPagNovaL.BackColor = System.Drawing.SystemColors.Control
        Me.chkPagNovaL.Enabled = False
        Me.chkPagNovaL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPagNovaL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPagNovaL.Location = New System.Drawing.Point(37, 65)
        Me.chkPagNovaL.Name = "chkPagNovaL"
        Me.chkPagNovaL.Size = New System.Drawing.Size(92, 16)
        Me.chkPagNovaL.TabIndex = 9
        Me.chkPagNovaL.Text = "Página Nova"
        Me.chkPagNovaL.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label2.Location = New System.Drawing.Point(26, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(10, 17)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "L"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Location = New System.Drawing.Point(27, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 17)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "L"
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(198, 426)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(105, 21)
        Me.cmdSelTodos.TabIndex = 17
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(307, 426)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(107, 21)
        Me.cmdDesmTodos.TabIndex = 16
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(630, 49)
        Me.Picture1.TabIndex = 12
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 13
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(176, 13)
        Me.Label96.TabIndex = 14
        Me.Label96.Text = "Emite o Quadro de Vagas existente."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(630, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(417, 361)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 18
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.lstEmpresa)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label77)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage0.Controls.Add(Me.LblLotacao)
        Me.SSTab1_TabPage0.Controls.Add(Me.LblCargos)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Empresa"
        '
        'lstEmpresa
        '
        Me.lstEmpresa.CheckOnClick = True
        Me.lstEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmpresa.Location = New System.Drawing.Point(16, 28)
        Me.lstEmpresa.Name = "lstEmpresa"
        Me.lstEmpresa.Size = New System.Drawing.Size(385, 274)
        Me.lstEmpresa.TabIndex = 24
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.SystemColors.Control
        Me.Label77.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(13, 11)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(185, 15)
        Me.Label77.TabIndex = 26
        Me.Label77.Text = "Código - Descrição"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(16, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(185, 17)
        Me.Label15.TabIndex = 30
        Me.Label15.Text = "Empresa - Código - Descrição"
        '
        'LblLotacao
        '
        Me.LblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.LblLotacao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.LblLotacao.Location = New System.Drawing.Point(16, 12)
        Me.LblLotacao.Name = "LblLotacao"
        Me.LblLotacao.Size = New System.Drawing.Size(177, 17)
        Me.LblLotacao.TabIndex = 29
        Me.LblLotacao.Text = "Empresa - Código - Descrição"
        '
        'LblCargos
        '
        Me.LblCargos.BackColor = System.Drawing.SystemColors.Control
        Me.LblCargos.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.LblCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCargos.ForeColor = System.Drawing.Color.Blue
        Me.LblCargos.Location = New System.Drawing.Point(16, 12)
        Me.LblCargos.Name = "LblCargos"
        Me.LblCargos.Size = New System.Drawing.Size(177, 17)
        Me.LblCargos.TabIndex = 28
        Me.LblCargos.Text = "Empresa - Código - Descrição"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(16, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(185, 17)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Empresa - Código - Descrição"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label4_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstFilial)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Filial"
        '
        'Label4_000
        '
        Me.Label4_000.AutoSize = True
        Me.Label4_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_000.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_000.ForeColor = System.Drawing.Color.Blue
        Me.Label4_000.Location = New System.Drawing.Point(13, 11)
        Me.Label4_000.Name = "Label4_000"
        Me.Label4_000.Size = New System.Drawing.Size(147, 13)
        Me.Label4_000.TabIndex = 31
        Me.Label4_000.Text = "Empresa - Código - Descrição"
        '
        'lstFilial
        '
        Me.lstFilial.CheckOnClick = True
        Me.lstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFilial.Location = New System.Drawing.Point(16, 28)
        Me.lstFilial.Name = "lstFilial"
        Me.lstFilial.Size = New System.Drawing.Size(385, 274)
        Me.lstFilial.TabIndex = 23
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.Label4_001)
        Me.SSTab1_TabPage2.Controls.Add(Me.lstLotac)
        Me.SSTab1_TabPage2.Controls.Add(Me.ChkHabilitado_000)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Lotação"
        '
        'Label4_001
        '
        Me.Label4_001.AutoSize = True
        Me.Label4_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_001.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_001.ForeColor = System.Drawing.Color.Blue
        Me.Label4_001.Location = New System.Drawing.Point(13, 11)
        Me.Label4_001.Name = "Label4_001"
        Me.Label4_001.Size = New System.Drawing.Size(147, 13)
        Me.Label4_001.TabIndex = 32
        Me.Label4_001.Text = "Empresa - Código - Descrição"
        '
        'lstLotac
        '
        Me.lstLotac.CheckOnClick = True
        Me.lstLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLotac.Location = New System.Drawing.Point(16, 28)
        Me.lstLotac.Name = "lstLotac"
        Me.lstLotac.Size = New System.Drawing.Size(385, 274)
        Me.lstLotac.TabIndex = 22
        '
        'ChkHabilitado_000
        '
        Me.ChkHabilitado_000.BackColor = System.Drawing.SystemColors.Control
        Me.ChkHabilitado_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHabilitado_000.ForeColor = System.Drawing.Color.Blue
        Me.ChkHabilitado_000.Location = New System.Drawing.Point(16, 308)
        Me.ChkHabilitado_000.Name = "ChkHabilitado_000"
        Me.ChkHabilitado_000.Size = New System.Drawing.Size(177, 17)
        Me.ChkHabilitado_000.TabIndex = 39
        Me.ChkHabilitado_000.Text = "Visualiza Lotações Desabilitadas"
        Me.ChkHabilitado_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.Label4_002)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstCargo)
        Me.SSTab1_TabPage3.Controls.Add(Me.ChkHabilitado_001)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Cargo"
        '
        'Label4_002
        '
        Me.Label4_002.AutoSize = True
        Me.Label4_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_002.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_002.ForeColor = System.Drawing.Color.Blue
        Me.Label4_002.Location = New System.Drawing.Point(13, 11)
        Me.Label4_002.Name = "Label4_002"
        Me.Label4_002.Size = New System.Drawing.Size(147, 13)
        Me.Label4_002.TabIndex = 33
        Me.Label4_002.Text = "Empresa - Código - Descrição"
        '
        'lstCargo
        '
        Me.lstCargo.CheckOnClick = True
        Me.lstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargo.Location = New System.Drawing.Point(16, 28)
        Me.lstCargo.Name = "lstCargo"
        Me.lstCargo.Size = New System.Drawing.Size(385, 274)
        Me.lstCargo.TabIndex = 21
        '
        'ChkHabilitado_001
        '
        Me.ChkHabilitado_001.BackColor = System.Drawing.SystemColors.Control
        Me.ChkHabilitado_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHabilitado_001.ForeColor = System.Drawing.Color.Blue
        Me.ChkHabilitado_001.Location = New System.Drawing.Point(16, 308)
        Me.ChkHabilitado_001.Name = "ChkHabilitado_001"
        Me.ChkHabilitado_001.Size = New System.Drawing.Size(169, 17)
        Me.ChkHabilitado_001.TabIndex = 38
        Me.ChkHabilitado_001.Text = "Visualiza Cargos Desabilitadas"
        Me.ChkHabilitado_001.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.Label4_003)
        Me.SSTab1_TabPage4.Controls.Add(Me.lstGPS)
        Me.SSTab1_TabPage4.Controls.Add(Me.ChkHabilitado_002)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "GPS"
        '
        'Label4_003
        '
        Me.Label4_003.AutoSize = True
        Me.Label4_003.BackColor = System.Drawing.SystemColors.Control
        Me.Label4_003.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4_003.ForeColor = System.Drawing.Color.Blue
        Me.Label4_003.Location = New System.Drawing.Point(13, 11)
        Me.Label4_003.Name = "Label4_003"
        Me.Label4_003.Size = New System.Drawing.Size(147, 13)
        Me.Label4_003.TabIndex = 34
        Me.Label4_003.Text = "Empresa - Código - Descrição"
        '
        'lstGPS
        '
        Me.lstGPS.CheckOnClick = True
        Me.lstGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGPS.Location = New System.Drawing.Point(16, 28)
        Me.lstGPS.Name = "lstGPS"
        Me.lstGPS.Size = New System.Drawing.Size(385, 274)
        Me.lstGPS.TabIndex = 20
        '
        'ChkHabilitado_002
        '
        Me.ChkHabilitado_002.BackColor = System.Drawing.SystemColors.Control
        Me.ChkHabilitado_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHabilitado_002.ForeColor = System.Drawing.Color.Blue
        Me.ChkHabilitado_002.Location = New System.Drawing.Point(16, 308)
        Me.ChkHabilitado_002.Name = "ChkHabilitado_002"
        Me.ChkHabilitado_002.Size = New System.Drawing.Size(177, 17)
        Me.ChkHabilitado_002.TabIndex = 40
        Me.ChkHabilitado_002.Text = "Visualiza GPS Desabilitados"
        Me.ChkHabilitado_002.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage5.Controls.Add(Me.lstTpPess)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(409, 333)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Tipo Pessoa"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(14, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(185, 13)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Código - Descrição"
        '
        'lstTpPess
        '
        Me.lstTpPess.CheckOnClick = True
        Me.lstTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPess.Location = New System.Drawing.Point(16, 28)
        Me.lstTpPess.Name = "lstTpPess"
        Me.lstTpPess.Size = New System.Drawing.Size(385, 274)
        Me.lstTpPess.TabIndex = 19
        '
        'f77QuadroVagaImp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(630, 465)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.fraOptRel)
        Me.Controls.Add(Me.fraIntervaloDatas_000)
        Me.Controls.Add(Me.fraQbr)
        Me.Controls.Add(Me.cmdSelTodos)
        Me.Controls.Add(Me.cmdDesmTodos)
        Me.Controls.Add(Me.SSTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(139, 65)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77QuadroVagaImp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relação de Quadro de Vagas"
        Me.fraOptRel.ResumeLayout(False)
        Me.fraIntervaloDatas_000.ResumeLayout(False)
        Me.fraIntervaloDatas_000.PerformLayout()
        Me.fraQbr.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

#End Region

End Class
