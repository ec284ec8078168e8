<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77Competencia
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        TxNomeGrupoAtv = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)(New VBLibrary.VB6TextBox() {TxNomeGrupoAtv_001, TxNomeGrupoAtv_000})
        Label1 = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)(New VBLibrary.VB6Label() {Label1_002, Label1_001, Label1_000})
        MyBase.ObjectIsInitializing = False
    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Competencia))
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.grGrade = New VBLibrary.VB6MSFlexGrid()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxNomeGrupoAtv_000 = New VBLibrary.VB6TextBox()
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid()
        Me.Label1_000 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.TxNomeGrupoCompet = New VBLibrary.VB6TextBox()
        Me.TxNomeGrupoAtv_001 = New VBLibrary.VB6TextBox()
        Me.TxDescFator = New VBLibrary.VB6TextBox()
        Me.TxDescGrau = New VBLibrary.VB6TextBox()
        Me.GridFat = New VBLibrary.VB6MSFlexGrid()
        Me.Label1_002 = New VBLibrary.VB6Label()
        Me.Label1_001 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.GridFat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(4, 94)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(589, 436)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrade)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(581, 408)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Grupos Atividade"
        '
        'grGrade
        '
        Me.grGrade.AllowBigSelection = False
        Me.grGrade.AllowUserResizing = CType(1, VBLibrary.MSFlexGridLib.AllowUserResizeSettings)
        Me.grGrade.Appearance = CType(0, VBLibrary.MSFlexGridLib.AppearanceSettings)
        Me.grGrade.BackColorBkg = System.Drawing.Color.Empty
        Me.grGrade.BackColorFixed = System.Drawing.Color.Empty
        Me.grGrade.BackColorSel = System.Drawing.Color.Empty
        Me.grGrade.BorderStyle = CType(0, VBLibrary.MSFlexGridLib.BorderStyleSettings)
        Me.grGrade.FixedCols = 0
        Me.grGrade.FocusRect = CType(0, VBLibrary.MSFlexGridLib.FocusRectSettings)
        Me.grGrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grGrade.ForeColorFixed = System.Drawing.Color.Empty
        Me.grGrade.ForeColorSel = System.Drawing.Color.Red
        Me.grGrade.FormatString = Nothing
        Me.grGrade.GridColor = System.Drawing.Color.Empty
        Me.grGrade.GridColorFixed = System.Drawing.Color.Empty
        Me.grGrade.GridLines = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.grGrade.GridLinesFixed = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.grGrade.GridLineWidth = CType(0, Short)
        Me.grGrade.HighLight = CType(0, VBLibrary.MSFlexGridLib.HighLightSettings)
        Me.grGrade.Location = New System.Drawing.Point(8, 12)
        Me.grGrade.Name = "grGrade"
        Me.grGrade.Redraw = False
        Me.grGrade.ScrollBars = CType(2, VBLibrary.MSFlexGridLib.ScrollBarsSettings)
        Me.grGrade.SelectionMode = CType(1, VBLibrary.MSFlexGridLib.SelectionModeSettings)
        Me.grGrade.Size = New System.Drawing.Size(565, 389)
        Me.grGrade.TabIndex = 5
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.TxNomeGrupoAtv_000)
        Me.SSTab1_TabPage1.Controls.Add(Me.Grid1)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label1_000)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(581, 408)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Grupos Competências"
        '
        'TxNomeGrupoAtv_000
        '
        Me.TxNomeGrupoAtv_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNomeGrupoAtv_000.Location = New System.Drawing.Point(112, 20)
        Me.TxNomeGrupoAtv_000.Name = "TxNomeGrupoAtv_000"
        Me.TxNomeGrupoAtv_000.ReadOnly = True
        Me.TxNomeGrupoAtv_000.Size = New System.Drawing.Size(461, 20)
        Me.TxNomeGrupoAtv_000.TabIndex = 8
        '
        'Grid1
        '
        Me.Grid1.AllowBigSelection = False
        Me.Grid1.AllowUserResizing = CType(1, VBLibrary.MSFlexGridLib.AllowUserResizeSettings)
        Me.Grid1.Appearance = CType(0, VBLibrary.MSFlexGridLib.AppearanceSettings)
        Me.Grid1.BackColorBkg = System.Drawing.Color.Empty
        Me.Grid1.BackColorFixed = System.Drawing.Color.Empty
        Me.Grid1.BackColorSel = System.Drawing.Color.Empty
        Me.Grid1.BorderStyle = CType(0, VBLibrary.MSFlexGridLib.BorderStyleSettings)
        Me.Grid1.FixedCols = 0
        Me.Grid1.FocusRect = CType(0, VBLibrary.MSFlexGridLib.FocusRectSettings)
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.ForeColorFixed = System.Drawing.Color.Empty
        Me.Grid1.ForeColorSel = System.Drawing.Color.Red
        Me.Grid1.FormatString = Nothing
        Me.Grid1.GridColor = System.Drawing.Color.Empty
        Me.Grid1.GridColorFixed = System.Drawing.Color.Empty
        Me.Grid1.GridLines = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.Grid1.GridLinesFixed = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.Grid1.GridLineWidth = CType(0, Short)
        Me.Grid1.HighLight = CType(0, VBLibrary.MSFlexGridLib.HighLightSettings)
        Me.Grid1.Location = New System.Drawing.Point(8, 52)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Redraw = False
        Me.Grid1.ScrollBars = CType(2, VBLibrary.MSFlexGridLib.ScrollBarsSettings)
        Me.Grid1.SelectionMode = CType(1, VBLibrary.MSFlexGridLib.SelectionModeSettings)
        Me.Grid1.Size = New System.Drawing.Size(565, 349)
        Me.Grid1.TabIndex = 6
        '
        'Label1_000
        '
        Me.Label1_000.AutoSize = True
        Me.Label1_000.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_000.Location = New System.Drawing.Point(11, 23)
        Me.Label1_000.Name = "Label1_000"
        Me.Label1_000.Size = New System.Drawing.Size(98, 13)
        Me.Label1_000.TabIndex = 7
        Me.Label1_000.Text = "Grupo de Atividade"
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.TxNomeGrupoCompet)
        Me.SSTab1_TabPage2.Controls.Add(Me.TxNomeGrupoAtv_001)
        Me.SSTab1_TabPage2.Controls.Add(Me.TxDescFator)
        Me.SSTab1_TabPage2.Controls.Add(Me.TxDescGrau)
        Me.SSTab1_TabPage2.Controls.Add(Me.GridFat)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label1_002)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label1_001)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label3)
        Me.SSTab1_TabPage2.Controls.Add(Me.Label2)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(581, 408)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Fatores e Grau"
        '
        'TxNomeGrupoCompet
        '
        Me.TxNomeGrupoCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNomeGrupoCompet.Location = New System.Drawing.Point(136, 44)
        Me.TxNomeGrupoCompet.Name = "TxNomeGrupoCompet"
        Me.TxNomeGrupoCompet.ReadOnly = True
        Me.TxNomeGrupoCompet.Size = New System.Drawing.Size(437, 20)
        Me.TxNomeGrupoCompet.TabIndex = 17
        '
        'TxNomeGrupoAtv_001
        '
        Me.TxNomeGrupoAtv_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxNomeGrupoAtv_001.Location = New System.Drawing.Point(136, 20)
        Me.TxNomeGrupoAtv_001.Name = "TxNomeGrupoAtv_001"
        Me.TxNomeGrupoAtv_001.ReadOnly = True
        Me.TxNomeGrupoAtv_001.Size = New System.Drawing.Size(437, 20)
        Me.TxNomeGrupoAtv_001.TabIndex = 14
        '
        'TxDescFator
        '
        Me.TxDescFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescFator.Location = New System.Drawing.Point(8, 244)
        Me.TxDescFator.Multiline = True
        Me.TxDescFator.Name = "TxDescFator"
        Me.TxDescFator.ReadOnly = True
        Me.TxDescFator.ScrollBars = CType(2, VBLibrary.VBRUN.ScrollBarConstants)
        Me.TxDescFator.Size = New System.Drawing.Size(565, 65)
        Me.TxDescFator.TabIndex = 13
        '
        'TxDescGrau
        '
        Me.TxDescGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxDescGrau.Location = New System.Drawing.Point(8, 332)
        Me.TxDescGrau.Multiline = True
        Me.TxDescGrau.Name = "TxDescGrau"
        Me.TxDescGrau.ReadOnly = True
        Me.TxDescGrau.ScrollBars = CType(2, VBLibrary.VBRUN.ScrollBarConstants)
        Me.TxDescGrau.Size = New System.Drawing.Size(565, 69)
        Me.TxDescGrau.TabIndex = 10
        '
        'GridFat
        '
        Me.GridFat.AllowBigSelection = False
        Me.GridFat.AllowUserResizing = CType(1, VBLibrary.MSFlexGridLib.AllowUserResizeSettings)
        Me.GridFat.Appearance = CType(0, VBLibrary.MSFlexGridLib.AppearanceSettings)
        Me.GridFat.BackColorBkg = System.Drawing.Color.Empty
        Me.GridFat.BackColorFixed = System.Drawing.Color.Empty
        Me.GridFat.BackColorSel = System.Drawing.Color.Empty
        Me.GridFat.BorderStyle = CType(0, VBLibrary.MSFlexGridLib.BorderStyleSettings)
        Me.GridFat.FixedCols = 0
        Me.GridFat.FocusRect = CType(0, VBLibrary.MSFlexGridLib.FocusRectSettings)
        Me.GridFat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridFat.ForeColorFixed = System.Drawing.Color.Empty
        Me.GridFat.ForeColorSel = System.Drawing.Color.Red
        Me.GridFat.FormatString = Nothing
        Me.GridFat.GridColor = System.Drawing.Color.Empty
        Me.GridFat.GridColorFixed = System.Drawing.Color.Empty
        Me.GridFat.GridLines = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.GridFat.GridLinesFixed = CType(0, VBLibrary.MSFlexGridLib.GridLineSettings)
        Me.GridFat.GridLineWidth = CType(0, Short)
        Me.GridFat.HighLight = CType(0, VBLibrary.MSFlexGridLib.HighLightSettings)
        Me.GridFat.Location = New System.Drawing.Point(8, 76)
        Me.GridFat.Name = "GridFat"
        Me.GridFat.Redraw = False
        Me.GridFat.ScrollBars = CType(2, VBLibrary.MSFlexGridLib.ScrollBarsSettings)
        Me.GridFat.SelectionMode = CType(1, VBLibrary.MSFlexGridLib.SelectionModeSettings)
        Me.GridFat.Size = New System.Drawing.Size(565, 141)
        Me.GridFat.TabIndex = 9
        '
        'Label1_002
        '
        Me.Label1_002.AutoSize = True
        Me.Label1_002.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_002.Location = New System.Drawing.Point(13, 47)
        Me.Label1_002.Name = "Label1_002"
        Me.Label1_002.Size = New System.Drawing.Size(121, 13)
        Me.Label1_002.TabIndex = 16
        Me.Label1_002.Text = "Grupo de Competências"
        '
        'Label1_001
        '
        Me.Label1_001.AutoSize = True
        Me.Label1_001.BackColor = System.Drawing.SystemColors.Control
        Me.Label1_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1_001.Location = New System.Drawing.Point(36, 23)
        Me.Label1_001.Name = "Label1_001"
        Me.Label1_001.Size = New System.Drawing.Size(98, 13)
        Me.Label1_001.TabIndex = 15
        Me.Label1_001.Text = "Grupo de Atividade"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 225)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Descrição do Fator"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 313)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Descrição do Grau"
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = CType(1, VBLibrary.VB6BorderStyleConstants)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.FillColor = System.Drawing.SystemColors.Window
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(601, 49)
        Me.Picture1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(266, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Descrição e Especificação das Competências"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(194, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Descrição dos Grupos e Competências."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = CType(1, VBLibrary.VBRUN.AlignConstants)
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(601, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'f77Competencia
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = CType(1, VBLibrary.VBRUN.FormBorderStyleConstants)
        Me.ClientSize = New System.Drawing.Size(601, 538)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.SSTab1)
        Me.HelpContextID = 150101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77Competencia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Competências/Habilidades"
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        CType(Me.grGrade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage2.PerformLayout()
        CType(Me.GridFat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public TxNomeGrupoAtv As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
    Public Label1 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents grGrade As VBLibrary.VB6MSFlexGrid
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents TxNomeGrupoAtv_000 As VBLibrary.VB6TextBox
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label1_000 As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents TxNomeGrupoCompet As VBLibrary.VB6TextBox
    Public WithEvents TxNomeGrupoAtv_001 As VBLibrary.VB6TextBox
    Public WithEvents TxDescFator As VBLibrary.VB6TextBox
    Public WithEvents TxDescGrau As VBLibrary.VB6TextBox
    Public WithEvents GridFat As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label1_002 As VBLibrary.VB6Label
    Public WithEvents Label1_001 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class
