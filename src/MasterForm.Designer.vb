<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MasterForm
    Inherits System.Windows.Forms.Form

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
        Me.pnlControles = New System.Windows.Forms.Panel()
        Me.MasterTabControl = New System.Windows.Forms.TabControl()
        Me.tpItens1 = New System.Windows.Forms.TabPage()
        Me.btnSupressMenu = New System.Windows.Forms.Button()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnMin = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnMax = New System.Windows.Forms.Button()
        Me.MasterlblTitulo = New System.Windows.Forms.Label()
        Me.pnlBorderLeft = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBorderRight = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.MasterSSTrip = New System.Windows.Forms.StatusStrip()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.pnlControles.SuspendLayout()
        Me.MasterTabControl.SuspendLayout()
        Me.tpItens1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlControles
        '
        Me.pnlControles.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.pnlControles.Controls.Add(Me.MasterTabControl)
        Me.pnlControles.Controls.Add(Me.PictureBox1)
        Me.pnlControles.Controls.Add(Me.btnMin)
        Me.pnlControles.Controls.Add(Me.btnClose)
        Me.pnlControles.Controls.Add(Me.btnMax)
        Me.pnlControles.Controls.Add(Me.MasterlblTitulo)
        Me.pnlControles.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlControles.Location = New System.Drawing.Point(0, 0)
        Me.pnlControles.Name = "pnlControles"
        Me.pnlControles.Size = New System.Drawing.Size(717, 105)
        Me.pnlControles.TabIndex = 0
        '
        'MasterTabControl
        '
        Me.MasterTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MasterTabControl.Controls.Add(Me.tpItens1)
        Me.MasterTabControl.Location = New System.Drawing.Point(1, 39)
        Me.MasterTabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.MasterTabControl.Name = "MasterTabControl"
        Me.MasterTabControl.Padding = New System.Drawing.Point(0, 0)
        Me.MasterTabControl.SelectedIndex = 0
        Me.MasterTabControl.Size = New System.Drawing.Size(715, 66)
        Me.MasterTabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.MasterTabControl.TabIndex = 6
        '
        'tpItens1
        '
        Me.tpItens1.BackColor = System.Drawing.Color.White
        Me.tpItens1.Controls.Add(Me.btnSupressMenu)
        Me.tpItens1.Controls.Add(Me.CRTBAR1)
        Me.tpItens1.Location = New System.Drawing.Point(4, 22)
        Me.tpItens1.Margin = New System.Windows.Forms.Padding(0)
        Me.tpItens1.Name = "tpItens1"
        Me.tpItens1.Size = New System.Drawing.Size(707, 40)
        Me.tpItens1.TabIndex = 0
        Me.tpItens1.Text = "Ações"
        '
        'btnSupressMenu
        '
        Me.btnSupressMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSupressMenu.BackColor = System.Drawing.Color.White
        Me.btnSupressMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnSupressMenu.FlatAppearance.BorderSize = 0
        Me.btnSupressMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSupressMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSupressMenu.ForeColor = System.Drawing.Color.Gray
        Me.btnSupressMenu.Image = My.Resources.Resources.setaCima
        Me.btnSupressMenu.Location = New System.Drawing.Point(672, 21)
        Me.btnSupressMenu.Name = "btnSupressMenu"
        Me.btnSupressMenu.Size = New System.Drawing.Size(32, 16)
        Me.btnSupressMenu.TabIndex = 6
        Me.btnSupressMenu.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSupressMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnSupressMenu.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(707, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(9, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'btnMin
        '
        Me.btnMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMin.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.btnMin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMin.FlatAppearance.BorderSize = 0
        Me.btnMin.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.btnMin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMin.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMin.Location = New System.Drawing.Point(578, 1)
        Me.btnMin.Name = "btnMin"
        Me.btnMin.Size = New System.Drawing.Size(46, 33)
        Me.btnMin.TabIndex = 7
        Me.btnMin.Text = "0"
        Me.btnMin.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(94, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.btnClose.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Red
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnClose.Location = New System.Drawing.Point(670, 1)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(46, 33)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "×"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'btnMax
        '
        Me.btnMax.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMax.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.btnMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btnMax.FlatAppearance.BorderSize = 0
        Me.btnMax.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(91, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.btnMax.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(23, Byte), Integer), CType(CType(143, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btnMax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMax.Font = New System.Drawing.Font("Webdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btnMax.Location = New System.Drawing.Point(624, 1)
        Me.btnMax.Name = "btnMax"
        Me.btnMax.Size = New System.Drawing.Size(46, 33)
        Me.btnMax.TabIndex = 6
        Me.btnMax.Text = "2"
        Me.btnMax.UseVisualStyleBackColor = False
        '
        'MasterlblTitulo
        '
        Me.MasterlblTitulo.BackColor = System.Drawing.Color.Transparent
        Me.MasterlblTitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.MasterlblTitulo.ForeColor = System.Drawing.Color.White
        Me.MasterlblTitulo.Location = New System.Drawing.Point(0, 0)
        Me.MasterlblTitulo.Name = "MasterlblTitulo"
        Me.MasterlblTitulo.Size = New System.Drawing.Size(717, 39)
        Me.MasterlblTitulo.TabIndex = 5
        Me.MasterlblTitulo.Text = "Cadastros - Atividades"
        Me.MasterlblTitulo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlBorderLeft
        '
        Me.pnlBorderLeft.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.pnlBorderLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlBorderLeft.Location = New System.Drawing.Point(0, 105)
        Me.pnlBorderLeft.MinimumSize = New System.Drawing.Size(1, 1)
        Me.pnlBorderLeft.Name = "pnlBorderLeft"
        Me.pnlBorderLeft.Size = New System.Drawing.Size(1, 306)
        Me.pnlBorderLeft.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 411)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(717, 1)
        Me.Panel1.TabIndex = 4
        '
        'pnlBorderRight
        '
        Me.pnlBorderRight.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(113, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.pnlBorderRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlBorderRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlBorderRight.Location = New System.Drawing.Point(716, 105)
        Me.pnlBorderRight.Margin = New System.Windows.Forms.Padding(1)
        Me.pnlBorderRight.MinimumSize = New System.Drawing.Size(1, 1)
        Me.pnlBorderRight.Name = "pnlBorderRight"
        Me.pnlBorderRight.Size = New System.Drawing.Size(1, 306)
        Me.pnlBorderRight.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.MasterSSTrip)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(1, 380)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(715, 31)
        Me.Panel2.TabIndex = 7
        '
        'MasterSSTrip
        '
        Me.MasterSSTrip.AutoSize = False
        Me.MasterSSTrip.Location = New System.Drawing.Point(0, 9)
        Me.MasterSSTrip.Margin = New System.Windows.Forms.Padding(2)
        Me.MasterSSTrip.Name = "MasterSSTrip"
        Me.MasterSSTrip.Size = New System.Drawing.Size(715, 22)
        Me.MasterSSTrip.TabIndex = 6
        Me.MasterSSTrip.Text = "MasterSSTrip"
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(1, 105)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(715, 11)
        Me.Panel3.TabIndex = 8
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(1, 116)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(11, 264)
        Me.Panel4.TabIndex = 9
        '
        'Panel5
        '
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(705, 116)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(11, 264)
        Me.Panel5.TabIndex = 10
        '
        'MasterForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(717, 412)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlBorderRight)
        Me.Controls.Add(Me.pnlBorderLeft)
        Me.Controls.Add(Me.pnlControles)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "MasterForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MasterForm"
        Me.pnlControles.ResumeLayout(False)
        Me.MasterTabControl.ResumeLayout(False)
        Me.tpItens1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlControles As System.Windows.Forms.Panel
    Friend WithEvents pnlBorderLeft As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnMax As System.Windows.Forms.Button
    Friend WithEvents btnMin As System.Windows.Forms.Button
    Friend WithEvents MasterlblTitulo As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MasterTabControl As System.Windows.Forms.TabControl
    Friend WithEvents tpItens1 As System.Windows.Forms.TabPage
    Friend WithEvents btnSupressMenu As System.Windows.Forms.Button
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Friend WithEvents pnlBorderRight As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents MasterSSTrip As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
End Class
