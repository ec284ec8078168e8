<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77GeracaoQuadroVagas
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

    'Required by the VB6 Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdSelTpPess As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTpPess As VBLibrary.VB6CommandButton
    Public WithEvents lstTpPess As VBLibrary.VB6CheckedListBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opAbrang_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAbrang_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents cmdGeraQL As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the VB6 Form Designer
    'It can be modified using the VB6 Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77GeracaoQuadroVagas))
        Me.cmdSelTpPess = New VBLibrary.VB6CommandButton
        Me.cmdDesmTpPess = New VBLibrary.VB6CommandButton
        Me.lstTpPess = New VBLibrary.VB6CheckedListBox
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.lblLotacao = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opAbrang_001 = New VBLibrary.VB6OptionButton
        Me.opAbrang_000 = New VBLibrary.VB6OptionButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.txeCompet = New VBLibrary.VB6MaskEdBox
        Me.Label5 = New VBLibrary.VB6Label
        Me.cmdGeraQL = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSelTpPess
        '
        Me.cmdSelTpPess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTpPess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTpPess.Location = New System.Drawing.Point(203, 272)
        Me.cmdSelTpPess.Name = "cmdSelTpPess"
        Me.cmdSelTpPess.Size = New System.Drawing.Size(114, 21)
        Me.cmdSelTpPess.TabIndex = 15
        Me.cmdSelTpPess.Text = "&Seleciona Todos"
        Me.cmdSelTpPess.UseVisualStyleBackColor = False
        '
        'cmdDesmTpPess
        '
        Me.cmdDesmTpPess.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTpPess.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTpPess.Location = New System.Drawing.Point(88, 272)
        Me.cmdDesmTpPess.Name = "cmdDesmTpPess"
        Me.cmdDesmTpPess.Size = New System.Drawing.Size(109, 21)
        Me.cmdDesmTpPess.TabIndex = 14
        Me.cmdDesmTpPess.Text = "&Desmarca Todos"
        Me.cmdDesmTpPess.UseVisualStyleBackColor = False
        '
        'lstTpPess
        '
        Me.lstTpPess.CheckOnClick = True
        Me.lstTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPess.ItemDataValues = "lstTpPess\r0"
        Me.lstTpPess.Location = New System.Drawing.Point(8, 144)
        Me.lstTpPess.Name = "lstTpPess"
        Me.lstTpPess.Size = New System.Drawing.Size(309, 124)
        Me.lstTpPess.TabIndex = 13
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lblLotacao)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 364)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(313, 45)
        Me.Frame3.TabIndex = 11
        Me.Frame3.TabStop = False
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(4, 10)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(303, 29)
        Me.lblLotacao.TabIndex = 12
        Me.lblLotacao.Text = "Rotina utilizada para gerar o quadro inicial de vagas a partir dos colaboradores a" & _
            "tivos existentes no Cadastro de Pessoal."
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opAbrang_001)
        Me.Frame2.Controls.Add(Me.opAbrang_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 296)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(309, 61)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Abrangência de Geração"
        '
        'opAbrang_001
        '
        Me.opAbrang_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrang_001.Checked = True
        Me.opAbrang_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrang_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrang_001.Location = New System.Drawing.Point(12, 40)
        Me.opAbrang_001.Name = "opAbrang_001"
        Me.opAbrang_001.Size = New System.Drawing.Size(146, 16)
        Me.opAbrang_001.TabIndex = 10
        Me.opAbrang_001.TabStop = True
        Me.opAbrang_001.Text = "Empresa Selecionada"
        Me.opAbrang_001.UseVisualStyleBackColor = False
        '
        'opAbrang_000
        '
        Me.opAbrang_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAbrang_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAbrang_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAbrang_000.Location = New System.Drawing.Point(12, 20)
        Me.opAbrang_000.Name = "opAbrang_000"
        Me.opAbrang_000.Size = New System.Drawing.Size(166, 16)
        Me.opAbrang_000.TabIndex = 9
        Me.opAbrang_000.TabStop = True
        Me.opAbrang_000.Text = "Geral (Todas as Empresas)"
        Me.opAbrang_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txeCompet)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 93)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(157, 46)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        '
        'txeCompet
        '
        Me.txeCompet.AllowPromptAsInput = False
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(80, 16)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 6
        Me.txeCompet.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Competência"
        '
        'cmdGeraQL
        '
        Me.cmdGeraQL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeraQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeraQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGeraQL.Location = New System.Drawing.Point(181, 420)
        Me.cmdGeraQL.Name = "cmdGeraQL"
        Me.cmdGeraQL.Size = New System.Drawing.Size(140, 22)
        Me.cmdGeraQL.TabIndex = 4
        Me.cmdGeraQL.Text = "Geração Quadro Inicial"
        Me.cmdGeraQL.UseVisualStyleBackColor = False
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
        Me.CRTBAR1.Size = New System.Drawing.Size(326, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(326, 49)
        Me.Picture1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Geração Quadro Inicial"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(236, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Geração inicial do quadro de vagas da empresa."
        '
        'f77GeracaoQuadroVagas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(326, 452)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdSelTpPess)
        Me.Controls.Add(Me.cmdDesmTpPess)
        Me.Controls.Add(Me.lstTpPess)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdGeraQL)
        Me.HelpContextID = 150306100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77GeracaoQuadroVagas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lotação"
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class 'formulario f77GeracaoQuadroVagas
