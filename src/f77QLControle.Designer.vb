<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77QLControle
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.dispose()
				End If
			End If
		Finally
			MyBase.dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components as System.ComponentModel.IContainer
	Public optSituacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77QLControle))
Me.List1 = New VBLibrary.VB6ListBox
Me.frEdicao = New VBLibrary.VB6Frame
Me.ProgressBar1 = New VBLibrary.VB6ProgressBar
Me.Frame1 = New VBLibrary.VB6Frame
Me.optSituacao_000 = New VBLibrary.VB6OptionButton
Me.optSituacao_001 = New VBLibrary.VB6OptionButton
Me.txeExercicio = New VBLibrary.VB6MaskEdBox
Me.Label1 = New VBLibrary.VB6Label
Me.Picture1 = New VBLibrary.VB6PictureBox
Me.Label8 = New VBLibrary.VB6Label
Me.Label9 = New VBLibrary.VB6Label
Me.CRTBAR1 = New CRToolBar80.CRTBAR
Me.Label3 = New VBLibrary.VB6Label
Me.Label2 = New VBLibrary.VB6Label
Me.frEdicao.SuspendLayout
Me.Frame1.SuspendLayout
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit
Me.Picture1.SuspendLayout
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit
Me.SuspendLayout
'
'List1
'
Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.List1.Location = New System.Drawing.Point(8, 108)
Me.List1.Name = "List1"
Me.List1.Size = New System.Drawing.Size(93, 160)
Me.List1.TabIndex = 11
'
'frEdicao
'
Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
Me.frEdicao.Controls.Add(Me.ProgressBar1)
Me.frEdicao.Controls.Add(Me.Frame1)
Me.frEdicao.Controls.Add(Me.txeExercicio)
Me.frEdicao.Controls.Add(Me.Label1)
Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
Me.frEdicao.Location = New System.Drawing.Point(116, 104)
Me.frEdicao.Name = "frEdicao"
Me.frEdicao.Size = New System.Drawing.Size(273, 93)
Me.frEdicao.TabIndex = 5
Me.frEdicao.TabStop = false
'
'ProgressBar1
'
Me.ProgressBar1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignNone
Me.ProgressBar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ProgressBar1.Location = New System.Drawing.Point(80, 20)
Me.ProgressBar1.Name = "ProgressBar1"
Me.ProgressBar1.Size = New System.Drawing.Size(2, 5)
Me.ProgressBar1.TabIndex = 13
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.optSituacao_000)
Me.Frame1.Controls.Add(Me.optSituacao_001)
Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(12, 40)
Me.Frame1.Name = "Frame1"
Me.Frame1.Size = New System.Drawing.Size(193, 45)
Me.Frame1.TabIndex = 8
Me.Frame1.TabStop = false
Me.Frame1.Text = "Situação"
'
'optSituacao_000
'
Me.optSituacao_000.BackColor = System.Drawing.SystemColors.Control
Me.optSituacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.optSituacao_000.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSituacao_000.Location = New System.Drawing.Point(20, 20)
Me.optSituacao_000.Name = "optSituacao_000"
Me.optSituacao_000.Size = New System.Drawing.Size(68, 17)
Me.optSituacao_000.TabIndex = 10
Me.optSituacao_000.TabStop = true
Me.optSituacao_000.Text = "&Aberto"
Me.optSituacao_000.UseVisualStyleBackColor = false
'
'optSituacao_001
'
Me.optSituacao_001.BackColor = System.Drawing.SystemColors.Control
Me.optSituacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.optSituacao_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.optSituacao_001.Location = New System.Drawing.Point(104, 20)
Me.optSituacao_001.Name = "optSituacao_001"
Me.optSituacao_001.Size = New System.Drawing.Size(80, 17)
Me.optSituacao_001.TabIndex = 9
Me.optSituacao_001.TabStop = true
Me.optSituacao_001.Text = "&Fechado"
Me.optSituacao_001.UseVisualStyleBackColor = false
'
'txeExercicio
'
Me.txeExercicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
Me.txeExercicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
Me.txeExercicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txeExercicio.HidePromptOnLeave = true
Me.txeExercicio.Location = New System.Drawing.Point(68, 16)
Me.txeExercicio.Mask = "####"
Me.txeExercicio.Name = "txeExercicio"
Me.txeExercicio.ResetOnPrompt = false
Me.txeExercicio.ResetOnSpace = false
Me.txeExercicio.Size = New System.Drawing.Size(37, 20)
Me.txeExercicio.TabIndex = 7
Me.txeExercicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
'
'Label1
'
Me.Label1.AutoSize = true
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(14, 19)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(52, 13)
Me.Label1.TabIndex = 6
Me.Label1.Text = "Exercício"
'
'Picture1
'
Me.Picture1.BackColor = System.Drawing.SystemColors.Window
Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
Me.Picture1.Controls.Add(Me.Label8)
Me.Picture1.Controls.Add(Me.Label9)
Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Picture1.Location = New System.Drawing.Point(0, 0)
Me.Picture1.Name = "Picture1"
Me.Picture1.Size = New System.Drawing.Size(402, 49)
Me.Picture1.TabIndex = 0
'
'Label8
'
Me.Label8.AutoSize = true
Me.Label8.BackColor = System.Drawing.SystemColors.Control
Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label8.Location = New System.Drawing.Point(12, 8)
Me.Label8.Name = "Label8"
Me.Label8.Size = New System.Drawing.Size(155, 13)
Me.Label8.TabIndex = 2
Me.Label8.Text = "Situação do Planejamento"
'
'Label9
'
Me.Label9.AutoSize = true
Me.Label9.BackColor = System.Drawing.SystemColors.Control
Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label9.Location = New System.Drawing.Point(28, 28)
Me.Label9.Name = "Label9"
Me.Label9.Size = New System.Drawing.Size(299, 13)
Me.Label9.TabIndex = 1
Me.Label9.Text = "Controle da situação do Planejamento do Quadro de Lotação."
'
'CRTBAR1
'
Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
Me.CRTBAR1.Name = "CRTBAR1"
Me.CRTBAR1.Size = New System.Drawing.Size(402, 39)
Me.CRTBAR1.TabIndex = 3
'
'Label3
'
Me.Label3.AutoSize = true
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(4, 92)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(57, 13)
Me.Label3.TabIndex = 12
Me.Label3.Text = "Exercícios"
'
'Label2
'
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.Color.Blue
Me.Label2.Location = New System.Drawing.Point(112, 212)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(276, 61)
Me.Label2.TabIndex = 4
Me.Label2.Text = "Situação Fechado: nenhuma competência poderá ser incluída ou alterada para o Exe"& _ 
    "rcício especificado. Assume a Empresa correntemente selecionada como titular do Q"& _ 
    "L planejado."
'
'f77QLControle
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.AutoSize = true
Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
Me.ClientSize = New System.Drawing.Size(402, 291)
Me.Controls.Add(Me.CRTBAR1)
Me.Controls.Add(Me.Picture1)
Me.Controls.Add(Me.List1)
Me.Controls.Add(Me.frEdicao)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label2)
Me.HelpContextID = 150303000
Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
Me.Location = New System.Drawing.Point(0, 4)
Me.MaxButton = false
Me.MDIChild = true
Me.MinButton = false
Me.MinimizeBox = false
Me.Name = "f77QLControle"
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Situação do Planejamento"
Me.frEdicao.ResumeLayout(false)
Me.frEdicao.PerformLayout
Me.Frame1.ResumeLayout(false)
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit
Me.Picture1.ResumeLayout(false)
Me.Picture1.PerformLayout
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit
Me.ResumeLayout(false)
Me.PerformLayout

End Sub
	Public WithEvents List1 As VBLibrary.VB6ListBox
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents ProgressBar1 As VBLibrary.VB6ProgressBar
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents optSituacao_000 As VBLibrary.VB6OptionButton
	Public WithEvents optSituacao_001 As VBLibrary.VB6OptionButton
	Public WithEvents txeExercicio As VBLibrary.VB6MaskEdBox
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
#End Region 
End Class
