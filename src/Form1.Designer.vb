<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits AdmAvc.MasterForm

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.grGrade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.GridFat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Size = New System.Drawing.Size(603, 39)
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(12, 116)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(589, 427)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 6
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.grGrade)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(581, 399)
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
        Me.grGrade.Dock = System.Windows.Forms.DockStyle.Fill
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
        Me.grGrade.Location = New System.Drawing.Point(0, 0)
        Me.grGrade.Name = "grGrade"
        Me.grGrade.Padding = New System.Windows.Forms.Padding(3)
        Me.grGrade.Redraw = False
        Me.grGrade.ScrollBars = CType(2, VBLibrary.MSFlexGridLib.ScrollBarsSettings)
        Me.grGrade.SelectionMode = CType(1, VBLibrary.MSFlexGridLib.SelectionModeSettings)
        Me.grGrade.Size = New System.Drawing.Size(581, 399)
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
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(581, 399)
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
        Me.Grid1.Size = New System.Drawing.Size(565, 340)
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
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(581, 399)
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
        Me.TxDescFator.Location = New System.Drawing.Point(8, 235)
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
        Me.TxDescGrau.Location = New System.Drawing.Point(8, 323)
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
        Me.GridFat.Size = New System.Drawing.Size(565, 134)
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
        Me.Label3.Location = New System.Drawing.Point(6, 216)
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
        Me.Label2.Location = New System.Drawing.Point(6, 304)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 17)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Descrição do Grau"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(613, 575)
        Me.Controls.Add(Me.SSTab1)
        Me.Name = "Form1"
        Me.Controls.SetChildIndex(Me.SSTab1, 0)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.ResumeLayout(False)

    End Sub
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
End Class
