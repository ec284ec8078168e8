<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77QLExistente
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77QLExistente))
        Me.frParametros = New VBLibrary.VB6Frame()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.chkTratTransf = New VBLibrary.VB6CheckBox()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.cmdParSai = New VBLibrary.VB6CommandButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
        Me.txGrupoEncargosDet = New VBLibrary.VB6TextBox()
        Me.chkDetCompEnc = New VBLibrary.VB6CheckBox()
        Me.frEncTot = New VBLibrary.VB6Frame()
        Me.txGrupoEncargos = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.txEncAgregados = New VBLibrary.VB6TextBox()
        Me.chkPercent = New VBLibrary.VB6CheckBox()
        Me.txSubGrupoEncargos = New VBLibrary.VB6TextBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.optEncargos_002 = New VBLibrary.VB6OptionButton()
        Me.optEncargos_001 = New VBLibrary.VB6OptionButton()
        Me.optEncargos_000 = New VBLibrary.VB6OptionButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txSubGrupoRemun = New VBLibrary.VB6TextBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.txGrupoRemun = New VBLibrary.VB6TextBox()
        Me.optCalculo_001 = New VBLibrary.VB6OptionButton()
        Me.optCalculo_000 = New VBLibrary.VB6OptionButton()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblVarTpPessoa = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.lblQHAjuste = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.lblPercEncargos = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Frame6 = New VBLibrary.VB6Frame()
        Me.optRelatorio_003 = New VBLibrary.VB6OptionButton()
        Me.optRelatorio_002 = New VBLibrary.VB6OptionButton()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.cmdGrafico = New VBLibrary.VB6CommandButton()
        Me.CRTPES1 = New CRTPes80.CRTPES()
        Me.CRLOT1 = New CRSelLot80.CRLOT()
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
        Me.PL1 = New CRPLst80.PL()
        Me.chkPorFilial = New VBLibrary.VB6CheckBox()
        Me.chkPorLotacao = New VBLibrary.VB6CheckBox()
        Me.chkPorTpPessoa = New VBLibrary.VB6CheckBox()
        Me.grQLE = New VBLibrary.VB6MSFlexGrid()
        Me.chkConsolidado = New VBLibrary.VB6CheckBox()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.txeCompet = New VBLibrary.VB6MaskEdBox()
        Me.cmdParametros = New VBLibrary.VB6CommandButton()
        Me.cmdGera = New VBLibrary.VB6CommandButton()
        Me.cmdBusca = New VBLibrary.VB6CommandButton()
        Me.lblUltPlanejado = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.frParametros.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frEncTot.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame4.SuspendLayout()
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grQLE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frParametros
        '
        Me.frParametros.BackColor = System.Drawing.SystemColors.Control
        Me.frParametros.Controls.Add(Me.Frame5)
        Me.frParametros.Controls.Add(Me.Frame3)
        Me.frParametros.Controls.Add(Me.cmdParSai)
        Me.frParametros.Controls.Add(Me.Frame2)
        Me.frParametros.Controls.Add(Me.Frame1)
        Me.frParametros.Controls.Add(Me.lblVarTpPessoa)
        Me.frParametros.Controls.Add(Me.Label12)
        Me.frParametros.Controls.Add(Me.lblQHAjuste)
        Me.frParametros.Controls.Add(Me.Label13)
        Me.frParametros.Controls.Add(Me.lblPercEncargos)
        Me.frParametros.Controls.Add(Me.Label10)
        Me.frParametros.Controls.Add(Me.Label11)
        Me.frParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frParametros.Location = New System.Drawing.Point(303, 100)
        Me.frParametros.Name = "frParametros"
        Me.frParametros.Size = New System.Drawing.Size(457, 455)
        Me.frParametros.TabIndex = 17
        Me.frParametros.TabStop = False
        Me.frParametros.Text = "Parâmetros de Geração"
        Me.frParametros.Visible = False
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.chkTratTransf)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(12, 301)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(433, 37)
        Me.Frame5.TabIndex = 54
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Transferências"
        '
        'chkTratTransf
        '
        Me.chkTratTransf.BackColor = System.Drawing.SystemColors.Control
        Me.chkTratTransf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTratTransf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTratTransf.Location = New System.Drawing.Point(12, 16)
        Me.chkTratTransf.Name = "chkTratTransf"
        Me.chkTratTransf.Size = New System.Drawing.Size(359, 16)
        Me.chkTratTransf.TabIndex = 55
        Me.chkTratTransf.Text = "Trata Transferências de Lotação como Admissões e Demissões"
        Me.chkTratTransf.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label14)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 341)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(433, 53)
        Me.Frame3.TabIndex = 45
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Folhas Consolidadoras"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(8, 20)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(419, 30)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Este procedimento utiliza o conceito de folhas consolidadoras definidas no Cadast" & _
            "ro de Folhas e Procedimentos no módulo de Remuneração."
        '
        'cmdParSai
        '
        Me.cmdParSai.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParSai.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParSai.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParSai.Location = New System.Drawing.Point(360, 425)
        Me.cmdParSai.Name = "cmdParSai"
        Me.cmdParSai.Size = New System.Drawing.Size(85, 21)
        Me.cmdParSai.TabIndex = 34
        Me.cmdParSai.Text = "&Fecha"
        Me.cmdParSai.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmdPList_003)
        Me.Frame2.Controls.Add(Me.txGrupoEncargosDet)
        Me.Frame2.Controls.Add(Me.chkDetCompEnc)
        Me.Frame2.Controls.Add(Me.frEncTot)
        Me.Frame2.Controls.Add(Me.optEncargos_002)
        Me.Frame2.Controls.Add(Me.optEncargos_001)
        Me.Frame2.Controls.Add(Me.optEncargos_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 112)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(433, 182)
        Me.Frame2.TabIndex = 25
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Encargos"
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(339, 80)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 59
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'txGrupoEncargosDet
        '
        Me.txGrupoEncargosDet.Enabled = False
        Me.txGrupoEncargosDet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoEncargosDet.Location = New System.Drawing.Point(295, 81)
        Me.txGrupoEncargosDet.Name = "txGrupoEncargosDet"
        Me.txGrupoEncargosDet.Size = New System.Drawing.Size(41, 20)
        Me.txGrupoEncargosDet.TabIndex = 58
        '
        'chkDetCompEnc
        '
        Me.chkDetCompEnc.BackColor = System.Drawing.SystemColors.Control
        Me.chkDetCompEnc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDetCompEnc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDetCompEnc.Location = New System.Drawing.Point(74, 83)
        Me.chkDetCompEnc.Name = "chkDetCompEnc"
        Me.chkDetCompEnc.Size = New System.Drawing.Size(217, 16)
        Me.chkDetCompEnc.TabIndex = 57
        Me.chkDetCompEnc.Text = "Detalhado por Composição de Encargos"
        Me.chkDetCompEnc.UseVisualStyleBackColor = False
        '
        'frEncTot
        '
        Me.frEncTot.BackColor = System.Drawing.SystemColors.Control
        Me.frEncTot.Controls.Add(Me.txGrupoEncargos)
        Me.frEncTot.Controls.Add(Me.cmdPList_001)
        Me.frEncTot.Controls.Add(Me.txEncAgregados)
        Me.frEncTot.Controls.Add(Me.chkPercent)
        Me.frEncTot.Controls.Add(Me.txSubGrupoEncargos)
        Me.frEncTot.Controls.Add(Me.Label8)
        Me.frEncTot.Controls.Add(Me.Label9)
        Me.frEncTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEncTot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEncTot.Location = New System.Drawing.Point(54, 107)
        Me.frEncTot.Name = "frEncTot"
        Me.frEncTot.Size = New System.Drawing.Size(325, 65)
        Me.frEncTot.TabIndex = 56
        Me.frEncTot.TabStop = False
        Me.frEncTot.Text = "Encargos Totalizados"
        '
        'txGrupoEncargos
        '
        Me.txGrupoEncargos.Enabled = False
        Me.txGrupoEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoEncargos.Location = New System.Drawing.Point(168, 16)
        Me.txGrupoEncargos.Name = "txGrupoEncargos"
        Me.txGrupoEncargos.Size = New System.Drawing.Size(41, 20)
        Me.txGrupoEncargos.TabIndex = 60
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(256, 15)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 59
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'txEncAgregados
        '
        Me.txEncAgregados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEncAgregados.Location = New System.Drawing.Point(117, 40)
        Me.txEncAgregados.Multiline = True
        Me.txEncAgregados.Name = "txEncAgregados"
        Me.txEncAgregados.Size = New System.Drawing.Size(113, 19)
        Me.txEncAgregados.TabIndex = 58
        Me.txEncAgregados.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkPercent
        '
        Me.chkPercent.BackColor = System.Drawing.SystemColors.Control
        Me.chkPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPercent.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPercent.Location = New System.Drawing.Point(238, 44)
        Me.chkPercent.Name = "chkPercent"
        Me.chkPercent.Size = New System.Drawing.Size(78, 16)
        Me.chkPercent.TabIndex = 57
        Me.chkPercent.Text = "Percentual"
        Me.chkPercent.UseVisualStyleBackColor = False
        '
        'txSubGrupoEncargos
        '
        Me.txSubGrupoEncargos.Enabled = False
        Me.txSubGrupoEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubGrupoEncargos.Location = New System.Drawing.Point(212, 16)
        Me.txSubGrupoEncargos.Name = "txSubGrupoEncargos"
        Me.txSubGrupoEncargos.Size = New System.Drawing.Size(41, 20)
        Me.txSubGrupoEncargos.TabIndex = 56
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(159, 13)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Grupo de Rubricas de Encargos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 13)
        Me.Label9.TabIndex = 61
        Me.Label9.Text = "Encargos Agregados"
        '
        'optEncargos_002
        '
        Me.optEncargos_002.BackColor = System.Drawing.SystemColors.Control
        Me.optEncargos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEncargos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEncargos_002.Location = New System.Drawing.Point(20, 40)
        Me.optEncargos_002.Name = "optEncargos_002"
        Me.optEncargos_002.Size = New System.Drawing.Size(361, 17)
        Me.optEncargos_002.TabIndex = 52
        Me.optEncargos_002.TabStop = True
        Me.optEncargos_002.Text = "Percentual de Encargos Composto por Tipo de Pessoa - QL Planejado"
        Me.optEncargos_002.UseVisualStyleBackColor = False
        '
        'optEncargos_001
        '
        Me.optEncargos_001.BackColor = System.Drawing.SystemColors.Control
        Me.optEncargos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEncargos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEncargos_001.Location = New System.Drawing.Point(20, 60)
        Me.optEncargos_001.Name = "optEncargos_001"
        Me.optEncargos_001.Size = New System.Drawing.Size(277, 17)
        Me.optEncargos_001.TabIndex = 27
        Me.optEncargos_001.TabStop = True
        Me.optEncargos_001.Text = "Calcula Encargos com base em Grupo de Rubricas"
        Me.optEncargos_001.UseVisualStyleBackColor = False
        '
        'optEncargos_000
        '
        Me.optEncargos_000.BackColor = System.Drawing.SystemColors.Control
        Me.optEncargos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEncargos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEncargos_000.Location = New System.Drawing.Point(20, 20)
        Me.optEncargos_000.Name = "optEncargos_000"
        Me.optEncargos_000.Size = New System.Drawing.Size(249, 17)
        Me.optEncargos_000.TabIndex = 26
        Me.optEncargos_000.TabStop = True
        Me.optEncargos_000.Text = "Percentual de Encargos Fixo - QL Planejado"
        Me.optEncargos_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txSubGrupoRemun)
        Me.Frame1.Controls.Add(Me.cmdPList_000)
        Me.Frame1.Controls.Add(Me.txGrupoRemun)
        Me.Frame1.Controls.Add(Me.optCalculo_001)
        Me.Frame1.Controls.Add(Me.optCalculo_000)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 20)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(433, 89)
        Me.Frame1.TabIndex = 19
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Remuneração"
        '
        'txSubGrupoRemun
        '
        Me.txSubGrupoRemun.Enabled = False
        Me.txSubGrupoRemun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubGrupoRemun.Location = New System.Drawing.Point(300, 60)
        Me.txSubGrupoRemun.Name = "txSubGrupoRemun"
        Me.txSubGrupoRemun.Size = New System.Drawing.Size(41, 20)
        Me.txSubGrupoRemun.TabIndex = 35
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(344, 59)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 24
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txGrupoRemun
        '
        Me.txGrupoRemun.Enabled = False
        Me.txGrupoRemun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoRemun.Location = New System.Drawing.Point(256, 60)
        Me.txGrupoRemun.Name = "txGrupoRemun"
        Me.txGrupoRemun.Size = New System.Drawing.Size(41, 20)
        Me.txGrupoRemun.TabIndex = 23
        '
        'optCalculo_001
        '
        Me.optCalculo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optCalculo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCalculo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalculo_001.Location = New System.Drawing.Point(16, 40)
        Me.optCalculo_001.Name = "optCalculo_001"
        Me.optCalculo_001.Size = New System.Drawing.Size(308, 16)
        Me.optCalculo_001.TabIndex = 21
        Me.optCalculo_001.TabStop = True
        Me.optCalculo_001.Text = "Calcula Remuneração com base em Grupos de Rubricas"
        Me.optCalculo_001.UseVisualStyleBackColor = False
        '
        'optCalculo_000
        '
        Me.optCalculo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optCalculo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCalculo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCalculo_000.Location = New System.Drawing.Point(16, 20)
        Me.optCalculo_000.Name = "optCalculo_000"
        Me.optCalculo_000.Size = New System.Drawing.Size(288, 16)
        Me.optCalculo_000.TabIndex = 20
        Me.optCalculo_000.TabStop = True
        Me.optCalculo_000.Text = "Calcula Remuneração pelos Salários da Competência"
        Me.optCalculo_000.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(190, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Grupo de Rubricas para Remuneração"
        '
        'lblVarTpPessoa
        '
        Me.lblVarTpPessoa.AutoSize = True
        Me.lblVarTpPessoa.BackColor = System.Drawing.SystemColors.Control
        Me.lblVarTpPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVarTpPessoa.ForeColor = System.Drawing.Color.Blue
        Me.lblVarTpPessoa.Location = New System.Drawing.Point(214, 405)
        Me.lblVarTpPessoa.Name = "lblVarTpPessoa"
        Me.lblVarTpPessoa.Size = New System.Drawing.Size(81, 13)
        Me.lblVarTpPessoa.TabIndex = 53
        Me.lblVarTpPessoa.Text = "lblVarTpPessoa"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(18, 427)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 13)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Carga Horária de Ajuste"
        '
        'lblQHAjuste
        '
        Me.lblQHAjuste.BackColor = System.Drawing.SystemColors.Control
        Me.lblQHAjuste.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6bsFixedSingle
        Me.lblQHAjuste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQHAjuste.ForeColor = System.Drawing.Color.Blue
        Me.lblQHAjuste.Location = New System.Drawing.Point(140, 425)
        Me.lblQHAjuste.Name = "lblQHAjuste"
        Me.lblQHAjuste.Size = New System.Drawing.Size(53, 19)
        Me.lblQHAjuste.TabIndex = 41
        Me.lblQHAjuste.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(197, 427)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "Horas"
        '
        'lblPercEncargos
        '
        Me.lblPercEncargos.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercEncargos.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6bsFixedSingle
        Me.lblPercEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercEncargos.ForeColor = System.Drawing.Color.Blue
        Me.lblPercEncargos.Location = New System.Drawing.Point(140, 401)
        Me.lblPercEncargos.Name = "lblPercEncargos"
        Me.lblPercEncargos.Size = New System.Drawing.Size(53, 19)
        Me.lblPercEncargos.TabIndex = 39
        Me.lblPercEncargos.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(196, 405)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(48, 404)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Encargos padrão"
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.optRelatorio_003)
        Me.Frame6.Controls.Add(Me.optRelatorio_002)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(705, 95)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(156, 37)
        Me.Frame6.TabIndex = 56
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Relatório"
        '
        'optRelatorio_003
        '
        Me.optRelatorio_003.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorio_003.Checked = True
        Me.optRelatorio_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorio_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorio_003.Location = New System.Drawing.Point(82, 15)
        Me.optRelatorio_003.Name = "optRelatorio_003"
        Me.optRelatorio_003.Size = New System.Drawing.Size(70, 16)
        Me.optRelatorio_003.TabIndex = 58
        Me.optRelatorio_003.TabStop = True
        Me.optRelatorio_003.Text = "Sintético"
        Me.optRelatorio_003.UseVisualStyleBackColor = False
        '
        'optRelatorio_002
        '
        Me.optRelatorio_002.BackColor = System.Drawing.SystemColors.Control
        Me.optRelatorio_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRelatorio_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRelatorio_002.Location = New System.Drawing.Point(10, 15)
        Me.optRelatorio_002.Name = "optRelatorio_002"
        Me.optRelatorio_002.Size = New System.Drawing.Size(70, 16)
        Me.optRelatorio_002.TabIndex = 57
        Me.optRelatorio_002.TabStop = True
        Me.optRelatorio_002.Text = "Analítico"
        Me.optRelatorio_002.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.cmdGrafico)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(705, 132)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(156, 49)
        Me.Frame4.TabIndex = 50
        Me.Frame4.TabStop = False
        '
        'cmdGrafico
        '
        Me.cmdGrafico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrafico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGrafico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrafico.Location = New System.Drawing.Point(20, 16)
        Me.cmdGrafico.Name = "cmdGrafico"
        Me.cmdGrafico.Size = New System.Drawing.Size(113, 22)
        Me.cmdGrafico.TabIndex = 51
        Me.cmdGrafico.Text = "&Gráficos"
        Me.cmdGrafico.UseVisualStyleBackColor = False
        '
        'CRTPES1
        '
        Me.CRTPES1.AutoRedraw = True
        Me.CRTPES1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTPES1.CR_CodTipoPessoa = ""
        Me.CRTPES1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTPES1.Location = New System.Drawing.Point(323, 156)
        Me.CRTPES1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRTPES1.Name = "CRTPES1"
        Me.CRTPES1.Size = New System.Drawing.Size(365, 24)
        Me.CRTPES1.TabIndex = 49
        '
        'CRLOT1
        '
        Me.CRLOT1.AutoRedraw = True
        Me.CRLOT1.BackColor = System.Drawing.SystemColors.Control
        Me.CRLOT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRLOT1.Location = New System.Drawing.Point(323, 128)
        Me.CRLOT1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRLOT1.Name = "CRLOT1"
        Me.CRLOT1.Size = New System.Drawing.Size(365, 24)
        Me.CRLOT1.TabIndex = 48
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.AutoRedraw = True
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(323, 100)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 47
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(228, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 57
        '
        'chkPorFilial
        '
        Me.chkPorFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorFilial.Location = New System.Drawing.Point(303, 104)
        Me.chkPorFilial.Name = "chkPorFilial"
        Me.chkPorFilial.Size = New System.Drawing.Size(13, 13)
        Me.chkPorFilial.TabIndex = 16
        Me.chkPorFilial.UseVisualStyleBackColor = False
        '
        'chkPorLotacao
        '
        Me.chkPorLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorLotacao.Location = New System.Drawing.Point(303, 132)
        Me.chkPorLotacao.Name = "chkPorLotacao"
        Me.chkPorLotacao.Size = New System.Drawing.Size(13, 13)
        Me.chkPorLotacao.TabIndex = 15
        Me.chkPorLotacao.UseVisualStyleBackColor = False
        '
        'chkPorTpPessoa
        '
        Me.chkPorTpPessoa.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorTpPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorTpPessoa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorTpPessoa.Location = New System.Drawing.Point(303, 160)
        Me.chkPorTpPessoa.Name = "chkPorTpPessoa"
        Me.chkPorTpPessoa.Size = New System.Drawing.Size(13, 13)
        Me.chkPorTpPessoa.TabIndex = 14
        Me.chkPorTpPessoa.UseVisualStyleBackColor = False
        '
        'grQLE
        '
        Me.grQLE.AllowBigSelection = False
        Me.grQLE.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grQLE.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grQLE.BackColorBkg = System.Drawing.Color.Empty
        Me.grQLE.BackColorFixed = System.Drawing.Color.Empty
        Me.grQLE.BackColorSel = System.Drawing.Color.Empty
        Me.grQLE.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grQLE.FixedCols = 0
        Me.grQLE.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grQLE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grQLE.ForeColorFixed = System.Drawing.Color.Empty
        Me.grQLE.ForeColorSel = System.Drawing.Color.Red
        Me.grQLE.FormatString = Nothing
        Me.grQLE.GridColor = System.Drawing.Color.Empty
        Me.grQLE.GridColorFixed = System.Drawing.Color.Empty
        Me.grQLE.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQLE.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQLE.GridLineWidth = 0
        Me.grQLE.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grQLE.Location = New System.Drawing.Point(8, 220)
        Me.grQLE.Name = "grQLE"
        Me.grQLE.Redraw = False
        Me.grQLE.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grQLE.Size = New System.Drawing.Size(677, 333)
        Me.grQLE.TabIndex = 13
        Me.grQLE.TabStop = False
        '
        'chkConsolidado
        '
        Me.chkConsolidado.BackColor = System.Drawing.SystemColors.Control
        Me.chkConsolidado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConsolidado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConsolidado.Location = New System.Drawing.Point(467, 188)
        Me.chkConsolidado.Name = "chkConsolidado"
        Me.chkConsolidado.Size = New System.Drawing.Size(89, 17)
        Me.chkConsolidado.TabIndex = 6
        Me.chkConsolidado.Text = "Consolidado"
        Me.chkConsolidado.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.Color.White
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 108)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(125, 82)
        Me.List1.TabIndex = 4
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6bsFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(1138, 49)
        Me.Picture1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Quadro de Lotação Realizado/Orçamento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(328, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Quadros de Lotação por Competências com Orçamento de Pessoal."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(1138, 39)
        Me.CRTBAR1.TabIndex = 0
        '
        'txeCompet
        '
        Me.txeCompet.AllowPromptAsInput = False
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(144, 112)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 8
        '
        'cmdParametros
        '
        Me.cmdParametros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParametros.Enabled = False
        Me.cmdParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParametros.Location = New System.Drawing.Point(573, 188)
        Me.cmdParametros.Name = "cmdParametros"
        Me.cmdParametros.Size = New System.Drawing.Size(113, 21)
        Me.cmdParametros.TabIndex = 18
        Me.cmdParametros.Text = "&Parâmetros"
        Me.cmdParametros.UseVisualStyleBackColor = False
        '
        'cmdGera
        '
        Me.cmdGera.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGera.Enabled = False
        Me.cmdGera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGera.Location = New System.Drawing.Point(144, 168)
        Me.cmdGera.Name = "cmdGera"
        Me.cmdGera.Size = New System.Drawing.Size(85, 21)
        Me.cmdGera.TabIndex = 43
        Me.cmdGera.Text = "&Gera"
        Me.cmdGera.UseVisualStyleBackColor = False
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Enabled = False
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(144, 140)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(85, 21)
        Me.cmdBusca.TabIndex = 7
        Me.cmdBusca.Text = "&Busca"
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'lblUltPlanejado
        '
        Me.lblUltPlanejado.BackColor = System.Drawing.SystemColors.Control
        Me.lblUltPlanejado.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6bsFixedSingle
        Me.lblUltPlanejado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUltPlanejado.ForeColor = System.Drawing.Color.Blue
        Me.lblUltPlanejado.Location = New System.Drawing.Point(323, 188)
        Me.lblUltPlanejado.Name = "lblUltPlanejado"
        Me.lblUltPlanejado.Size = New System.Drawing.Size(135, 17)
        Me.lblUltPlanejado.TabIndex = 44
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vb6AppFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(271, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Filial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(255, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Lotação"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(235, 160)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Tipo Pessoa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vb6bsTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(142, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Competência"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Competências"
        '
        'lblMsg
        '
        Me.lblMsg.AutoSize = True
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(703, 188)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(270, 20)
        Me.lblMsg.TabIndex = 58
        Me.lblMsg.Text = "Aguarde! Consolidando os quadros..."
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMsg.Visible = False
        '
        'f77QLExistente
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1138, 559)
        Me.Controls.Add(Me.frParametros)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.CRTPES1)
        Me.Controls.Add(Me.CRLOT1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.chkPorFilial)
        Me.Controls.Add(Me.chkPorLotacao)
        Me.Controls.Add(Me.chkPorTpPessoa)
        Me.Controls.Add(Me.grQLE)
        Me.Controls.Add(Me.chkConsolidado)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.txeCompet)
        Me.Controls.Add(Me.cmdParametros)
        Me.Controls.Add(Me.cmdGera)
        Me.Controls.Add(Me.cmdBusca)
        Me.Controls.Add(Me.lblUltPlanejado)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.HelpContextID = 150302000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(135, 117)
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77QLExistente"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lotação"
        Me.frParametros.ResumeLayout(False)
        Me.frParametros.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.frEncTot.ResumeLayout(False)
        Me.frEncTot.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grQLE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frParametros As VBLibrary.VB6Frame
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents chkTratTransf As VBLibrary.VB6CheckBox
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents cmdParSai As VBLibrary.VB6CommandButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optEncargos_002 As VBLibrary.VB6OptionButton
    Public WithEvents optEncargos_001 As VBLibrary.VB6OptionButton
    Public WithEvents optEncargos_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txSubGrupoRemun As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoRemun As VBLibrary.VB6TextBox
    Public WithEvents optCalculo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optCalculo_000 As VBLibrary.VB6OptionButton
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblVarTpPessoa As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblQHAjuste As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents lblPercEncargos As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Frame6 As VBLibrary.VB6Frame
    Public WithEvents optRelatorio_003 As VBLibrary.VB6OptionButton
    Public WithEvents optRelatorio_002 As VBLibrary.VB6OptionButton
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents cmdGrafico As VBLibrary.VB6CommandButton
    Public WithEvents CRTPES1 As CRTPes80.CRTPES
    Public WithEvents CRLOT1 As CRSelLot80.CRLOT
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents chkPorFilial As VBLibrary.VB6CheckBox
    Public WithEvents chkPorLotacao As VBLibrary.VB6CheckBox
    Public WithEvents chkPorTpPessoa As VBLibrary.VB6CheckBox
    Public WithEvents grQLE As VBLibrary.VB6MSFlexGrid
    Public WithEvents chkConsolidado As VBLibrary.VB6CheckBox
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents txeCompet As VBLibrary.VB6MaskEdBox
    Public WithEvents cmdParametros As VBLibrary.VB6CommandButton
    Public WithEvents cmdGera As VBLibrary.VB6CommandButton
    Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents lblUltPlanejado As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Public WithEvents frEncTot As VBLibrary.VB6Frame
    Public WithEvents txGrupoEncargos As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents txEncAgregados As VBLibrary.VB6TextBox
    Public WithEvents chkPercent As VBLibrary.VB6CheckBox
    Public WithEvents txSubGrupoEncargos As VBLibrary.VB6TextBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents cmdPList_003 As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoEncargosDet As VBLibrary.VB6TextBox
    Public WithEvents chkDetCompEnc As VBLibrary.VB6CheckBox
End Class
