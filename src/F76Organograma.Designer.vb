<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Organograma
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents picDados As VBLibrary.VB6PictureBox
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents lblQLExistente As VBLibrary.VB6Label
    Public WithEvents lblQLPlanejado As VBLibrary.VB6Label
    Public WithEvents lblResponsavel As VBLibrary.VB6Label
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents TVOrg As VBLibrary.VB6TreeView
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Organograma))
		Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
		Me.txeCompet = New VBLibrary.VB6MaskEdBox()
		Me.List1 = New VBLibrary.VB6ListBox()
		Me.picDados = New VBLibrary.VB6PictureBox()
		Me.lblLotacao = New VBLibrary.VB6Label()
		Me.lblQLExistente = New VBLibrary.VB6Label()
		Me.lblQLPlanejado = New VBLibrary.VB6Label()
		Me.lblResponsavel = New VBLibrary.VB6Label()
		Me.cmdBusca = New VBLibrary.VB6CommandButton()
		Me.TVOrg = New VBLibrary.VB6TreeView()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label3 = New VBLibrary.VB6Label()
		CType(Me.CRFILIAL1,System.ComponentModel.ISupportInitialize).BeginInit
		CType(Me.picDados,System.ComponentModel.ISupportInitialize).BeginInit
		Me.picDados.SuspendLayout
		CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
		Me.Picture1.SuspendLayout
		Me.SuspendLayout
		'
		'CRFILIAL1
		'
		Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
		Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.CRFILIAL1.Location = New System.Drawing.Point(146, 112)
		Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
		Me.CRFILIAL1.Name = "CRFILIAL1"
		Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
		Me.CRFILIAL1.TabIndex = 15
		'
		'txeCompet
		'
		Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.txeCompet.HidePromptOnLeave = true
		Me.txeCompet.Location = New System.Drawing.Point(143, 68)
		Me.txeCompet.Mask = "####\/##"
		Me.txeCompet.Name = "txeCompet"
		Me.txeCompet.ResetOnPrompt = false
		Me.txeCompet.ResetOnSpace = false
		Me.txeCompet.Size = New System.Drawing.Size(65, 20)
		Me.txeCompet.TabIndex = 13
		Me.txeCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		'
		'List1
		'
		Me.List1.BackColor = System.Drawing.Color.White
		Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.List1.Location = New System.Drawing.Point(8, 68)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(129, 69)
		Me.List1.TabIndex = 12
		'
		'picDados
		'
		Me.picDados.BackColor = System.Drawing.Color.Silver
		Me.picDados.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.picDados.Controls.Add(Me.lblLotacao)
		Me.picDados.Controls.Add(Me.lblQLExistente)
		Me.picDados.Controls.Add(Me.lblQLPlanejado)
		Me.picDados.Controls.Add(Me.lblResponsavel)
		Me.picDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.picDados.ForeColor = System.Drawing.SystemColors.ControlText
		Me.picDados.Location = New System.Drawing.Point(279, 52)
		Me.picDados.Name = "picDados"
		Me.picDados.Size = New System.Drawing.Size(229, 57)
		Me.picDados.TabIndex = 6
		'
		'lblLotacao
		'
		Me.lblLotacao.BackColor = System.Drawing.Color.Lime
		Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lblLotacao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblLotacao.Location = New System.Drawing.Point(0, 0)
		Me.lblLotacao.Name = "lblLotacao"
		Me.lblLotacao.Size = New System.Drawing.Size(221, 17)
		Me.lblLotacao.TabIndex = 10
		Me.ToolTip1.SetToolTip(Me.lblLotacao, "Código e Título da Lotação")
		'
		'lblQLExistente
		'
		Me.lblQLExistente.BackColor = System.Drawing.SystemColors.Control
		Me.lblQLExistente.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblQLExistente.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblQLExistente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lblQLExistente.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblQLExistente.Location = New System.Drawing.Point(44, 32)
		Me.lblQLExistente.Name = "lblQLExistente"
		Me.lblQLExistente.Size = New System.Drawing.Size(41, 17)
		Me.lblQLExistente.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.lblQLExistente, "Número de Colaboradores  Existente")
		'
		'lblQLPlanejado
		'
		Me.lblQLPlanejado.BackColor = System.Drawing.SystemColors.Control
		Me.lblQLPlanejado.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblQLPlanejado.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblQLPlanejado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lblQLPlanejado.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblQLPlanejado.Location = New System.Drawing.Point(0, 32)
		Me.lblQLPlanejado.Name = "lblQLPlanejado"
		Me.lblQLPlanejado.Size = New System.Drawing.Size(43, 17)
		Me.lblQLPlanejado.TabIndex = 8
		Me.ToolTip1.SetToolTip(Me.lblQLPlanejado, "Número de Colaboradores  Planejado")
		'
		'lblResponsavel
		'
		Me.lblResponsavel.BackColor = System.Drawing.SystemColors.Control
		Me.lblResponsavel.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblResponsavel.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.lblResponsavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.lblResponsavel.ForeColor = System.Drawing.Color.Red
		Me.lblResponsavel.Location = New System.Drawing.Point(0, 16)
		Me.lblResponsavel.Name = "lblResponsavel"
		Me.lblResponsavel.Size = New System.Drawing.Size(221, 17)
		Me.lblResponsavel.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.lblResponsavel, "Nome do Chefe ou Responsável")
		'
		'cmdBusca
		'
		Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBusca.Enabled = false
		Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBusca.Location = New System.Drawing.Point(213, 68)
		Me.cmdBusca.Name = "cmdBusca"
		Me.cmdBusca.Size = New System.Drawing.Size(55, 21)
		Me.cmdBusca.TabIndex = 5
		Me.cmdBusca.Text = "&Busca"
		Me.cmdBusca.UseVisualStyleBackColor = false
		'
		'TVOrg
		'
		Me.TVOrg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.TVOrg.HotTracking = true
		Me.TVOrg.Indent = 0
		Me.TVOrg.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TVOrg.Location = New System.Drawing.Point(8, 140)
		Me.TVOrg.Name = "TVOrg"
		Me.TVOrg.Size = New System.Drawing.Size(499, 265)
		Me.TVOrg.TabIndex = 4
		'
		'Picture1
		'
		Me.Picture1.AutoSize = true
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label1)
		Me.Picture1.Controls.Add(Me.Label2)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(516, 49)
		Me.Picture1.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = true
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 4)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(82, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Organograma"
		'
		'Label2
		'
		Me.Label2.AutoSize = true
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(32, 24)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(436, 13)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Representação da Estrutura Hierárquica da Empresa ou Filial na competência selec"& _ 
    "ionada."
		'
		'Label5
		'
		Me.Label5.AutoSize = true
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(141, 52)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(69, 13)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "Competência"
		'
		'Label4
		'
		Me.Label4.AutoSize = true
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 52)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(71, 13)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "QL Planejado"
		'
		'Label3
		'
		Me.Label3.AutoSize = true
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(143, 96)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(32, 13)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "Filiais"
		'
		'f76Organograma
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = true
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.ClientSize = New System.Drawing.Size(516, 416)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.CRFILIAL1)
		Me.Controls.Add(Me.txeCompet)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.picDados)
		Me.Controls.Add(Me.cmdBusca)
		Me.Controls.Add(Me.TVOrg)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.HelpContextID = 150305000
		Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(- 4, 0)
		Me.MaxButton = false
		Me.MDIChild = true
		Me.Name = "f76Organograma"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Lotação"
		CType(Me.CRFILIAL1,System.ComponentModel.ISupportInitialize).EndInit
		CType(Me.picDados,System.ComponentModel.ISupportInitialize).EndInit
		Me.picDados.ResumeLayout(false)
		CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
		Me.Picture1.ResumeLayout(false)
		Me.Picture1.PerformLayout
		Me.ResumeLayout(false)
		Me.PerformLayout

End Sub
#End Region 
End Class
