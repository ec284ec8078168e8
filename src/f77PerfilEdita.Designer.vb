<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77PerfilEdita
#Region "Código gerado pelo Windows Form Designer"

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
      MyBase.New()
      'This call is required by the Windows Form Designer.
      InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not components Is Nothing Then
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
  Public WithEvents PL1 As CRPLst80.PL
  Public WithEvents CmdPklist As VBLibrary.VB6CommandButton
  Public WithEvents cmdPickList As VBLibrary.VB6CommandButton
  Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
  Public WithEvents Picture1 As VBLibrary.VB6PictureBox
  Public WithEvents Label5 As VBLibrary.VB6Label
  Public WithEvents Label4 As VBLibrary.VB6Label
  Public WithEvents cmdPlst As VBLibrary.VB6CommandButton
  Public WithEvents txGrau As VBLibrary.VB6TextBox
  Public WithEvents txCdFator As VBLibrary.VB6TextBox
  Public WithEvents lblGrupoAtv As VBLibrary.VB6Label
  Public WithEvents lblCodGrupoAtv As VBLibrary.VB6Label
  Public WithEvents Label6 As VBLibrary.VB6Label
  Public WithEvents Label3 As VBLibrary.VB6Label
  Public WithEvents lblCodGrupoFator As VBLibrary.VB6Label
  Public WithEvents lblGrupofator As VBLibrary.VB6Label
  Public WithEvents Label2 As VBLibrary.VB6Label
  Public WithEvents Label1 As VBLibrary.VB6Label
  Public WithEvents lblFator As VBLibrary.VB6Label
  <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77PerfilEdita))
    Me.PL1 = New CRPLst80.PL()
    Me.CmdPklist = New VBLibrary.VB6CommandButton()
    Me.cmdPickList = New VBLibrary.VB6CommandButton()
    Me.CRTBAR1 = New CRToolBar80.CRTBAR()
    Me.Picture1 = New VBLibrary.VB6PictureBox()
    Me.Label4 = New VBLibrary.VB6Label()
    Me.Label5 = New VBLibrary.VB6Label()
    Me.cmdPlst = New VBLibrary.VB6CommandButton()
    Me.txGrau = New VBLibrary.VB6TextBox()
    Me.txCdFator = New VBLibrary.VB6TextBox()
    Me.lblGrupoAtv = New VBLibrary.VB6Label()
    Me.lblCodGrupoAtv = New VBLibrary.VB6Label()
    Me.Label6 = New VBLibrary.VB6Label()
    Me.Label3 = New VBLibrary.VB6Label()
    Me.lblCodGrupoFator = New VBLibrary.VB6Label()
    Me.lblGrupofator = New VBLibrary.VB6Label()
    Me.Label2 = New VBLibrary.VB6Label()
    Me.Label1 = New VBLibrary.VB6Label()
    Me.lblFator = New VBLibrary.VB6Label()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    Me.SuspendLayout()
    '
    'PL1
    '
    Me.PL1.AutoRedraw = True
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(8, 192)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 0
    '
    'CmdPklist
    '
    Me.CmdPklist.BackColor = System.Drawing.SystemColors.Control
    Me.CmdPklist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CmdPklist.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdPklist.Location = New System.Drawing.Point(177, 99)
    Me.CmdPklist.Name = "CmdPklist"
    Me.CmdPklist.Size = New System.Drawing.Size(24, 22)
    Me.CmdPklist.TabIndex = 0
    Me.CmdPklist.Text = "..."
    Me.CmdPklist.UseVisualStyleBackColor = False
    '
    'cmdPickList
    '
    Me.cmdPickList.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPickList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPickList.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPickList.Location = New System.Drawing.Point(177, 139)
    Me.cmdPickList.Name = "cmdPickList"
    Me.cmdPickList.Size = New System.Drawing.Size(24, 22)
    Me.cmdPickList.TabIndex = 1
    Me.cmdPickList.Text = "..."
    Me.cmdPickList.UseVisualStyleBackColor = False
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
    Me.CRTBAR1.Size = New System.Drawing.Size(431, 39)
    Me.CRTBAR1.TabIndex = 9
    '
    'Picture1
    '
    Me.Picture1.BackColor = System.Drawing.SystemColors.Window
    Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.Picture1.Controls.Add(Me.Label4)
    Me.Picture1.Controls.Add(Me.Label5)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(431, 49)
    Me.Picture1.TabIndex = 8
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(8, 4)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(100, 13)
    Me.Label4.TabIndex = 10
    Me.Label4.Text = "Fatores de Perfil"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.SystemColors.Control
    Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(24, 24)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(209, 13)
    Me.Label5.TabIndex = 11
    Me.Label5.Text = "Permite a manutenção dos fatores de Perfil"
    '
    'cmdPlst
    '
    Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlst.DisabledPicture = CType(resources.GetObject("cmdPlst.DisabledPicture"), System.Drawing.Image)
    Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlst.Location = New System.Drawing.Point(177, 179)
    Me.cmdPlst.Name = "cmdPlst"
    Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
    Me.cmdPlst.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlst.TabIndex = 2
    Me.cmdPlst.Text = "..."
    Me.cmdPlst.UseVisualStyleBackColor = False
    '
    'txGrau
    '
    Me.txGrau.Enabled = False
    Me.txGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txGrau.Location = New System.Drawing.Point(99, 224)
    Me.txGrau.Name = "txGrau"
    Me.txGrau.Size = New System.Drawing.Size(57, 20)
    Me.txGrau.TabIndex = 4
    '
    'txCdFator
    '
    Me.txCdFator.Enabled = False
    Me.txCdFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCdFator.Location = New System.Drawing.Point(99, 180)
    Me.txCdFator.Name = "txCdFator"
    Me.txCdFator.Size = New System.Drawing.Size(73, 20)
    Me.txCdFator.TabIndex = 3
    '
    'lblGrupoAtv
    '
    Me.lblGrupoAtv.BackColor = System.Drawing.SystemColors.Control
    Me.lblGrupoAtv.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblGrupoAtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblGrupoAtv.ForeColor = System.Drawing.Color.Blue
    Me.lblGrupoAtv.Location = New System.Drawing.Point(96, 121)
    Me.lblGrupoAtv.Name = "lblGrupoAtv"
    Me.lblGrupoAtv.Size = New System.Drawing.Size(329, 17)
    Me.lblGrupoAtv.TabIndex = 17
    Me.lblGrupoAtv.Text = "GrupoATV"
    '
    'lblCodGrupoAtv
    '
    Me.lblCodGrupoAtv.BackColor = System.Drawing.SystemColors.Control
    Me.lblCodGrupoAtv.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.lblCodGrupoAtv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCodGrupoAtv.ForeColor = System.Drawing.Color.Blue
    Me.lblCodGrupoAtv.Location = New System.Drawing.Point(99, 100)
    Me.lblCodGrupoAtv.Name = "lblCodGrupoAtv"
    Me.lblCodGrupoAtv.Size = New System.Drawing.Size(73, 20)
    Me.lblCodGrupoAtv.TabIndex = 16
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(8, 103)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(88, 13)
    Me.Label6.TabIndex = 15
    Me.Label6.Text = "Grupo Atividades"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(6, 143)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(89, 13)
    Me.Label3.TabIndex = 14
    Me.Label3.Text = "Grupo de Fatores"
    '
    'lblCodGrupoFator
    '
    Me.lblCodGrupoFator.BackColor = System.Drawing.SystemColors.Control
    Me.lblCodGrupoFator.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
    Me.lblCodGrupoFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCodGrupoFator.ForeColor = System.Drawing.Color.Blue
    Me.lblCodGrupoFator.Location = New System.Drawing.Point(99, 140)
    Me.lblCodGrupoFator.Name = "lblCodGrupoFator"
    Me.lblCodGrupoFator.Size = New System.Drawing.Size(73, 20)
    Me.lblCodGrupoFator.TabIndex = 13
    '
    'lblGrupofator
    '
    Me.lblGrupofator.BackColor = System.Drawing.SystemColors.Control
    Me.lblGrupofator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblGrupofator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblGrupofator.ForeColor = System.Drawing.Color.Blue
    Me.lblGrupofator.Location = New System.Drawing.Point(96, 162)
    Me.lblGrupofator.Name = "lblGrupofator"
    Me.lblGrupofator.Size = New System.Drawing.Size(329, 17)
    Me.lblGrupofator.TabIndex = 12
    Me.lblGrupofator.Text = "Grupo"
    '
    'Label2
    '
    Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Window
    Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label2.Location = New System.Drawing.Point(65, 227)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(30, 13)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "Grau"
    '
    'Label1
    '
    Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Window
    Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label1.Location = New System.Drawing.Point(64, 183)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(31, 13)
    Me.Label1.TabIndex = 5
    Me.Label1.Text = "Fator"
    '
    'lblFator
    '
    Me.lblFator.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
    Me.lblFator.BackColor = System.Drawing.SystemColors.Window
    Me.lblFator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
    Me.lblFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblFator.ForeColor = System.Drawing.Color.Blue
    Me.lblFator.Location = New System.Drawing.Point(96, 204)
    Me.lblFator.Name = "lblFator"
    Me.lblFator.Size = New System.Drawing.Size(325, 13)
    Me.lblFator.TabIndex = 6
    Me.lblFator.Text = "Fator"
    '
    'f77PerfilEdita
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(431, 258)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.PL1)
    Me.Controls.Add(Me.CmdPklist)
    Me.Controls.Add(Me.cmdPickList)
    Me.Controls.Add(Me.cmdPlst)
    Me.Controls.Add(Me.txGrau)
    Me.Controls.Add(Me.txCdFator)
    Me.Controls.Add(Me.lblGrupoAtv)
    Me.Controls.Add(Me.lblCodGrupoAtv)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.lblCodGrupoFator)
    Me.Controls.Add(Me.lblGrupofator)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.lblFator)
    Me.HelpContextID = 150101000
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(121, 167)
    Me.MaxButton = False
    Me.MinButton = False
    Me.MinimizeBox = False
    Me.Name = "f77PerfilEdita"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Perfil"
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region
End Class
