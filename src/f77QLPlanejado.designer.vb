Partial Class f77QLPlanejado
    Inherits VBLibrary.VB6Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77QLPlanejado))
        Me.Frame6 = New VBLibrary.VB6Frame
        Me.opRel_000 = New VBLibrary.VB6OptionButton
        Me.opRel_001 = New VBLibrary.VB6OptionButton
        Me.frParametros = New VBLibrary.VB6Frame
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.Label10 = New VBLibrary.VB6Label
        Me.cmdFecha = New VBLibrary.VB6CommandButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.frEncargos = New VBLibrary.VB6Frame
        Me.cmdCompEncargos = New VBLibrary.VB6CommandButton
        Me.opTpEncargo_001 = New VBLibrary.VB6OptionButton
        Me.opTpEncargo_000 = New VBLibrary.VB6OptionButton
        Me.txPercEncargos = New VBLibrary.VB6TextBox
        Me.Label13 = New VBLibrary.VB6Label
        Me.frOrcam = New VBLibrary.VB6Frame
        Me.txNroMesesAvante = New VBLibrary.VB6TextBox
        Me.cmdRecalcOrcamento = New VBLibrary.VB6CommandButton
        Me.Label20 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.optOrcam_000 = New VBLibrary.VB6OptionButton
        Me.optOrcam_001 = New VBLibrary.VB6OptionButton
        Me.frValor = New VBLibrary.VB6Frame
        Me.optValor_000 = New VBLibrary.VB6OptionButton
        Me.optValor_001 = New VBLibrary.VB6OptionButton
        Me.txQHAjuste = New VBLibrary.VB6TextBox
        Me.lblCompet = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.frQtdeQuadroVagas = New VBLibrary.VB6Frame
        Me.chkQtdeQuadroVagas = New VBLibrary.VB6CheckBox
        Me.chkGeraAvante = New VBLibrary.VB6CheckBox
        Me.txMeses = New VBLibrary.VB6TextBox
        Me.optGeracao_000 = New VBLibrary.VB6OptionButton
        Me.optGeracao_001 = New VBLibrary.VB6OptionButton
        Me.cmdGeraQL = New VBLibrary.VB6CommandButton
        Me.optGeracao_002 = New VBLibrary.VB6OptionButton
        Me.txeCompetGeracao = New VBLibrary.VB6MaskEdBox
        Me.Label19 = New VBLibrary.VB6Label
        Me.CRLOT1 = New CRSelLot80.CRLOT
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL
        Me.PL1 = New CRPLst80.PL
        Me.CRTPES1 = New CRTPes80.CRTPES
        Me.chkPorTpPessoa = New VBLibrary.VB6CheckBox
        Me.chkPorLotacao = New VBLibrary.VB6CheckBox
        Me.chkPorFilial = New VBLibrary.VB6CheckBox
        Me.chkConsolidado = New VBLibrary.VB6CheckBox
        Me.cmdBusca = New VBLibrary.VB6CommandButton
        Me.List1 = New VBLibrary.VB6ListBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.txeCompet = New VBLibrary.VB6MaskEdBox
        Me.cmdParametros = New VBLibrary.VB6CommandButton
        Me.grQLP = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.cmdBuscaQtdeQdrVagas = New VBLibrary.VB6CommandButton
        Me.txValorCargo = New VBLibrary.VB6TextBox
        Me.txEncargos = New VBLibrary.VB6TextBox
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton
        Me.txCodCargo = New VBLibrary.VB6TextBox
        Me.txOrcamento = New VBLibrary.VB6TextBox
        Me.txQuantidade = New VBLibrary.VB6TextBox
        Me.lblCargo = New VBLibrary.VB6Label
        Me.lblTotal = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.lblPercentual = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.lblSituacao = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Frame6.SuspendLayout()
        Me.frParametros.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frEncargos.SuspendLayout()
        Me.frOrcam.SuspendLayout()
        Me.frValor.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frQtdeQuadroVagas.SuspendLayout()
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grQLP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.opRel_000)
        Me.Frame6.Controls.Add(Me.opRel_001)
        Me.Frame6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(595, 115)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(153, 34)
        Me.Frame6.TabIndex = 75
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Relatório"
        '
        'opRel_000
        '
        Me.opRel_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRel_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRel_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRel_000.Location = New System.Drawing.Point(10, 15)
        Me.opRel_000.Name = "opRel_000"
        Me.opRel_000.Size = New System.Drawing.Size(69, 16)
        Me.opRel_000.TabIndex = 77
        Me.opRel_000.TabStop = True
        Me.opRel_000.Text = "Analítico"
        Me.opRel_000.UseVisualStyleBackColor = False
        '
        'opRel_001
        '
        Me.opRel_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRel_001.Checked = True
        Me.opRel_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRel_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRel_001.Location = New System.Drawing.Point(82, 15)
        Me.opRel_001.Name = "opRel_001"
        Me.opRel_001.Size = New System.Drawing.Size(68, 16)
        Me.opRel_001.TabIndex = 76
        Me.opRel_001.TabStop = True
        Me.opRel_001.Text = "Sintético"
        Me.opRel_001.UseVisualStyleBackColor = False
        '
        'frParametros
        '
        Me.frParametros.BackColor = System.Drawing.SystemColors.Control
        Me.frParametros.Controls.Add(Me.Frame3)
        Me.frParametros.Controls.Add(Me.cmdFecha)
        Me.frParametros.Controls.Add(Me.Frame1)
        Me.frParametros.Controls.Add(Me.Frame2)
        Me.frParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frParametros.Location = New System.Drawing.Point(178, 120)
        Me.frParametros.Name = "frParametros"
        Me.frParametros.Size = New System.Drawing.Size(524, 409)
        Me.frParametros.TabIndex = 30
        Me.frParametros.TabStop = False
        Me.frParametros.Text = "Parâmetros do Quadro"
        Me.frParametros.Visible = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 322)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(503, 53)
        Me.Frame3.TabIndex = 48
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Folhas Consolidadoras"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(8, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(489, 30)
        Me.Label10.TabIndex = 49
        Me.Label10.Text = "Este procedimento utiliza o conceito de folhas consolidadoras definidas no Cadast" & _
            "ro de Folhas e Procedimentos no módulo de Remuneração."
        '
        'cmdFecha
        '
        Me.cmdFecha.BackColor = System.Drawing.SystemColors.Control
        Me.cmdFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFecha.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdFecha.Location = New System.Drawing.Point(431, 381)
        Me.cmdFecha.Name = "cmdFecha"
        Me.cmdFecha.Size = New System.Drawing.Size(85, 21)
        Me.cmdFecha.TabIndex = 46
        Me.cmdFecha.Text = "&Fecha"
        Me.cmdFecha.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.frEncargos)
        Me.Frame1.Controls.Add(Me.frOrcam)
        Me.Frame1.Controls.Add(Me.optOrcam_000)
        Me.Frame1.Controls.Add(Me.optOrcam_001)
        Me.Frame1.Controls.Add(Me.frValor)
        Me.Frame1.Controls.Add(Me.txQHAjuste)
        Me.Frame1.Controls.Add(Me.lblCompet)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(503, 203)
        Me.Frame1.TabIndex = 36
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Orçamento"
        '
        'frEncargos
        '
        Me.frEncargos.BackColor = System.Drawing.SystemColors.Control
        Me.frEncargos.Controls.Add(Me.cmdCompEncargos)
        Me.frEncargos.Controls.Add(Me.opTpEncargo_001)
        Me.frEncargos.Controls.Add(Me.opTpEncargo_000)
        Me.frEncargos.Controls.Add(Me.txPercEncargos)
        Me.frEncargos.Controls.Add(Me.Label13)
        Me.frEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEncargos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEncargos.Location = New System.Drawing.Point(32, 47)
        Me.frEncargos.Name = "frEncargos"
        Me.frEncargos.Size = New System.Drawing.Size(463, 61)
        Me.frEncargos.TabIndex = 66
        Me.frEncargos.TabStop = False
        '
        'cmdCompEncargos
        '
        Me.cmdCompEncargos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompEncargos.Enabled = False
        Me.cmdCompEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCompEncargos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompEncargos.Location = New System.Drawing.Point(312, 36)
        Me.cmdCompEncargos.Name = "cmdCompEncargos"
        Me.cmdCompEncargos.Size = New System.Drawing.Size(146, 21)
        Me.cmdCompEncargos.TabIndex = 71
        Me.cmdCompEncargos.Text = "Composição de Encargos"
        Me.cmdCompEncargos.UseVisualStyleBackColor = False
        '
        'opTpEncargo_001
        '
        Me.opTpEncargo_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpEncargo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpEncargo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpEncargo_001.Location = New System.Drawing.Point(8, 36)
        Me.opTpEncargo_001.Name = "opTpEncargo_001"
        Me.opTpEncargo_001.Size = New System.Drawing.Size(298, 17)
        Me.opTpEncargo_001.TabIndex = 70
        Me.opTpEncargo_001.TabStop = True
        Me.opTpEncargo_001.Text = "Percentual de Encargos Composto por Tipo de Pessoa"
        Me.opTpEncargo_001.UseVisualStyleBackColor = False
        '
        'opTpEncargo_000
        '
        Me.opTpEncargo_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpEncargo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpEncargo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpEncargo_000.Location = New System.Drawing.Point(8, 16)
        Me.opTpEncargo_000.Name = "opTpEncargo_000"
        Me.opTpEncargo_000.Size = New System.Drawing.Size(203, 17)
        Me.opTpEncargo_000.TabIndex = 69
        Me.opTpEncargo_000.TabStop = True
        Me.opTpEncargo_000.Text = "Percentual de Encargos Sociais Fixo"
        Me.opTpEncargo_000.UseVisualStyleBackColor = False
        '
        'txPercEncargos
        '
        Me.txPercEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPercEncargos.Location = New System.Drawing.Point(294, 12)
        Me.txPercEncargos.MaxLength = 6
        Me.txPercEncargos.Multiline = True
        Me.txPercEncargos.Name = "txPercEncargos"
        Me.txPercEncargos.Size = New System.Drawing.Size(65, 19)
        Me.txPercEncargos.TabIndex = 67
        Me.txPercEncargos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(367, 16)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 13)
        Me.Label13.TabIndex = 68
        Me.Label13.Text = "(Formato 0,nn...)"
        '
        'frOrcam
        '
        Me.frOrcam.BackColor = System.Drawing.SystemColors.Control
        Me.frOrcam.Controls.Add(Me.txNroMesesAvante)
        Me.frOrcam.Controls.Add(Me.cmdRecalcOrcamento)
        Me.frOrcam.Controls.Add(Me.Label20)
        Me.frOrcam.Controls.Add(Me.Label18)
        Me.frOrcam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frOrcam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frOrcam.Location = New System.Drawing.Point(354, 130)
        Me.frOrcam.Name = "frOrcam"
        Me.frOrcam.Size = New System.Drawing.Size(141, 65)
        Me.frOrcam.TabIndex = 59
        Me.frOrcam.TabStop = False
        Me.frOrcam.Text = "Recálculo"
        '
        'txNroMesesAvante
        '
        Me.txNroMesesAvante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroMesesAvante.Location = New System.Drawing.Point(50, 16)
        Me.txNroMesesAvante.Name = "txNroMesesAvante"
        Me.txNroMesesAvante.Size = New System.Drawing.Size(33, 20)
        Me.txNroMesesAvante.TabIndex = 61
        Me.txNroMesesAvante.Text = "1"
        '
        'cmdRecalcOrcamento
        '
        Me.cmdRecalcOrcamento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecalcOrcamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecalcOrcamento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecalcOrcamento.Location = New System.Drawing.Point(8, 39)
        Me.cmdRecalcOrcamento.Name = "cmdRecalcOrcamento"
        Me.cmdRecalcOrcamento.Size = New System.Drawing.Size(125, 22)
        Me.cmdRecalcOrcamento.TabIndex = 60
        Me.cmdRecalcOrcamento.Text = "Recalcula Orçamento"
        Me.cmdRecalcOrcamento.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(88, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "mes(es)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(16, 19)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(32, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "Para "
        '
        'optOrcam_000
        '
        Me.optOrcam_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOrcam_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrcam_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrcam_000.Location = New System.Drawing.Point(12, 15)
        Me.optOrcam_000.Name = "optOrcam_000"
        Me.optOrcam_000.Size = New System.Drawing.Size(117, 17)
        Me.optOrcam_000.TabIndex = 42
        Me.optOrcam_000.TabStop = True
        Me.optOrcam_000.Text = "Sempre informado"
        Me.optOrcam_000.UseVisualStyleBackColor = False
        '
        'optOrcam_001
        '
        Me.optOrcam_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOrcam_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrcam_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrcam_001.Location = New System.Drawing.Point(12, 32)
        Me.optOrcam_001.Name = "optOrcam_001"
        Me.optOrcam_001.Size = New System.Drawing.Size(81, 18)
        Me.optOrcam_001.TabIndex = 41
        Me.optOrcam_001.TabStop = True
        Me.optOrcam_001.Text = "Calculado"
        Me.optOrcam_001.UseVisualStyleBackColor = False
        '
        'frValor
        '
        Me.frValor.BackColor = System.Drawing.SystemColors.Control
        Me.frValor.Controls.Add(Me.optValor_000)
        Me.frValor.Controls.Add(Me.optValor_001)
        Me.frValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frValor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frValor.Location = New System.Drawing.Point(36, 130)
        Me.frValor.Name = "frValor"
        Me.frValor.Size = New System.Drawing.Size(312, 65)
        Me.frValor.TabIndex = 38
        Me.frValor.TabStop = False
        Me.frValor.Text = "Valores para o Cargo"
        '
        'optValor_000
        '
        Me.optValor_000.BackColor = System.Drawing.SystemColors.Control
        Me.optValor_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optValor_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optValor_000.Location = New System.Drawing.Point(12, 20)
        Me.optValor_000.Name = "optValor_000"
        Me.optValor_000.Size = New System.Drawing.Size(286, 21)
        Me.optValor_000.TabIndex = 40
        Me.optValor_000.TabStop = True
        Me.optValor_000.Text = "Usa Nível Admissional da Classe do Cargo, se houver"
        Me.optValor_000.UseVisualStyleBackColor = False
        '
        'optValor_001
        '
        Me.optValor_001.BackColor = System.Drawing.SystemColors.Control
        Me.optValor_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optValor_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optValor_001.Location = New System.Drawing.Point(12, 44)
        Me.optValor_001.Name = "optValor_001"
        Me.optValor_001.Size = New System.Drawing.Size(274, 17)
        Me.optValor_001.TabIndex = 39
        Me.optValor_001.TabStop = True
        Me.optValor_001.Text = "Usa Valor Médio dos Salários do mesmo Cargo"
        Me.optValor_001.UseVisualStyleBackColor = False
        '
        'txQHAjuste
        '
        Me.txQHAjuste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQHAjuste.Location = New System.Drawing.Point(231, 111)
        Me.txQHAjuste.MaxLength = 6
        Me.txQHAjuste.Multiline = True
        Me.txQHAjuste.Name = "txQHAjuste"
        Me.txQHAjuste.Size = New System.Drawing.Size(57, 19)
        Me.txQHAjuste.TabIndex = 37
        Me.txQHAjuste.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCompet
        '
        Me.lblCompet.BackColor = System.Drawing.SystemColors.Control
        Me.lblCompet.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCompet.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblCompet.Location = New System.Drawing.Point(420, 12)
        Me.lblCompet.Name = "lblCompet"
        Me.lblCompet.Size = New System.Drawing.Size(61, 17)
        Me.lblCompet.TabIndex = 51
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(34, 114)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(184, 13)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "Carga Horária de Ajuste para Horistas"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.frQtdeQuadroVagas)
        Me.Frame2.Controls.Add(Me.chkGeraAvante)
        Me.Frame2.Controls.Add(Me.txMeses)
        Me.Frame2.Controls.Add(Me.optGeracao_000)
        Me.Frame2.Controls.Add(Me.optGeracao_001)
        Me.Frame2.Controls.Add(Me.cmdGeraQL)
        Me.Frame2.Controls.Add(Me.optGeracao_002)
        Me.Frame2.Controls.Add(Me.txeCompetGeracao)
        Me.Frame2.Controls.Add(Me.Label19)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 224)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(503, 97)
        Me.Frame2.TabIndex = 31
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Geração Inicial do Quadro"
        '
        'frQtdeQuadroVagas
        '
        Me.frQtdeQuadroVagas.BackColor = System.Drawing.SystemColors.Control
        Me.frQtdeQuadroVagas.Controls.Add(Me.chkQtdeQuadroVagas)
        Me.frQtdeQuadroVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frQtdeQuadroVagas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frQtdeQuadroVagas.Location = New System.Drawing.Point(342, 16)
        Me.frQtdeQuadroVagas.Name = "frQtdeQuadroVagas"
        Me.frQtdeQuadroVagas.Size = New System.Drawing.Size(153, 33)
        Me.frQtdeQuadroVagas.TabIndex = 73
        Me.frQtdeQuadroVagas.TabStop = False
        '
        'chkQtdeQuadroVagas
        '
        Me.chkQtdeQuadroVagas.BackColor = System.Drawing.SystemColors.Control
        Me.chkQtdeQuadroVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQtdeQuadroVagas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkQtdeQuadroVagas.Location = New System.Drawing.Point(8, 12)
        Me.chkQtdeQuadroVagas.Name = "chkQtdeQuadroVagas"
        Me.chkQtdeQuadroVagas.Size = New System.Drawing.Size(139, 17)
        Me.chkQtdeQuadroVagas.TabIndex = 74
        Me.chkQtdeQuadroVagas.Text = "Qtde. Quadro de Vagas"
        Me.ToolTip1.SetToolTip(Me.chkQtdeQuadroVagas, "Busca a quantidade planejada a partir do Quadro de Vagas.")
        Me.chkQtdeQuadroVagas.UseVisualStyleBackColor = False
        '
        'chkGeraAvante
        '
        Me.chkGeraAvante.BackColor = System.Drawing.SystemColors.Control
        Me.chkGeraAvante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGeraAvante.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGeraAvante.Location = New System.Drawing.Point(16, 73)
        Me.chkGeraAvante.Name = "chkGeraAvante"
        Me.chkGeraAvante.Size = New System.Drawing.Size(193, 16)
        Me.chkGeraAvante.TabIndex = 58
        Me.chkGeraAvante.Text = "Replica o Quadro para os próximos"
        Me.chkGeraAvante.UseVisualStyleBackColor = False
        '
        'txMeses
        '
        Me.txMeses.Enabled = False
        Me.txMeses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMeses.Location = New System.Drawing.Point(211, 72)
        Me.txMeses.Multiline = True
        Me.txMeses.Name = "txMeses"
        Me.txMeses.Size = New System.Drawing.Size(33, 19)
        Me.txMeses.TabIndex = 57
        Me.txMeses.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'optGeracao_000
        '
        Me.optGeracao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optGeracao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGeracao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGeracao_000.Location = New System.Drawing.Point(16, 16)
        Me.optGeracao_000.Name = "optGeracao_000"
        Me.optGeracao_000.Size = New System.Drawing.Size(279, 16)
        Me.optGeracao_000.TabIndex = 35
        Me.optGeracao_000.TabStop = True
        Me.optGeracao_000.Text = "Gera com os dados atuais do Cadastro de Pessoal"
        Me.optGeracao_000.UseVisualStyleBackColor = False
        '
        'optGeracao_001
        '
        Me.optGeracao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optGeracao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGeracao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGeracao_001.Location = New System.Drawing.Point(16, 35)
        Me.optGeracao_001.Name = "optGeracao_001"
        Me.optGeracao_001.Size = New System.Drawing.Size(323, 16)
        Me.optGeracao_001.TabIndex = 34
        Me.optGeracao_001.TabStop = True
        Me.optGeracao_001.Text = "Gera com base nos dados da Folha da competência indicada"
        Me.optGeracao_001.UseVisualStyleBackColor = False
        '
        'cmdGeraQL
        '
        Me.cmdGeraQL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGeraQL.Enabled = False
        Me.cmdGeraQL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGeraQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGeraQL.Location = New System.Drawing.Point(355, 68)
        Me.cmdGeraQL.Name = "cmdGeraQL"
        Me.cmdGeraQL.Size = New System.Drawing.Size(141, 21)
        Me.cmdGeraQL.TabIndex = 33
        Me.cmdGeraQL.Text = "&Gera Quadro Planejado"
        Me.cmdGeraQL.UseVisualStyleBackColor = False
        '
        'optGeracao_002
        '
        Me.optGeracao_002.BackColor = System.Drawing.SystemColors.Control
        Me.optGeracao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGeracao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optGeracao_002.Location = New System.Drawing.Point(16, 54)
        Me.optGeracao_002.Name = "optGeracao_002"
        Me.optGeracao_002.Size = New System.Drawing.Size(255, 16)
        Me.optGeracao_002.TabIndex = 32
        Me.optGeracao_002.TabStop = True
        Me.optGeracao_002.Text = "Gera a partir do QL Planejado da competência "
        Me.optGeracao_002.UseVisualStyleBackColor = False
        '
        'txeCompetGeracao
        '
        Me.txeCompetGeracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompetGeracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompetGeracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompetGeracao.HidePromptOnLeave = True
        Me.txeCompetGeracao.Location = New System.Drawing.Point(272, 53)
        Me.txeCompetGeracao.Mask = "####\/##"
        Me.txeCompetGeracao.Name = "txeCompetGeracao"
        Me.txeCompetGeracao.ResetOnPrompt = False
        Me.txeCompetGeracao.ResetOnSpace = False
        Me.txeCompetGeracao.Size = New System.Drawing.Size(61, 20)
        Me.txeCompetGeracao.TabIndex = 47
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(251, 75)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "meses"
        '
        'CRLOT1
        '
        Me.CRLOT1.AutoRedraw = True
        Me.CRLOT1.BackColor = System.Drawing.SystemColors.Control
        Me.CRLOT1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRLOT1.Location = New System.Drawing.Point(224, 148)
        Me.CRLOT1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRLOT1.Name = "CRLOT1"
        Me.CRLOT1.Size = New System.Drawing.Size(365, 24)
        Me.CRLOT1.TabIndex = 65
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.AutoRedraw = True
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(224, 120)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 64
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(136, 124)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 76
        '
        'CRTPES1
        '
        Me.CRTPES1.AutoRedraw = True
        Me.CRTPES1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTPES1.CR_CodTipoPessoa = ""
        Me.CRTPES1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTPES1.Location = New System.Drawing.Point(224, 176)
        Me.CRTPES1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRTPES1.Name = "CRTPES1"
        Me.CRTPES1.Size = New System.Drawing.Size(365, 24)
        Me.CRTPES1.TabIndex = 23
        '
        'chkPorTpPessoa
        '
        Me.chkPorTpPessoa.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorTpPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorTpPessoa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorTpPessoa.Location = New System.Drawing.Point(204, 179)
        Me.chkPorTpPessoa.Name = "chkPorTpPessoa"
        Me.chkPorTpPessoa.Size = New System.Drawing.Size(13, 13)
        Me.chkPorTpPessoa.TabIndex = 26
        Me.chkPorTpPessoa.UseVisualStyleBackColor = False
        '
        'chkPorLotacao
        '
        Me.chkPorLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorLotacao.Location = New System.Drawing.Point(204, 151)
        Me.chkPorLotacao.Name = "chkPorLotacao"
        Me.chkPorLotacao.Size = New System.Drawing.Size(13, 13)
        Me.chkPorLotacao.TabIndex = 25
        Me.chkPorLotacao.UseVisualStyleBackColor = False
        '
        'chkPorFilial
        '
        Me.chkPorFilial.BackColor = System.Drawing.SystemColors.Control
        Me.chkPorFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPorFilial.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPorFilial.Location = New System.Drawing.Point(204, 122)
        Me.chkPorFilial.Name = "chkPorFilial"
        Me.chkPorFilial.Size = New System.Drawing.Size(13, 17)
        Me.chkPorFilial.TabIndex = 24
        Me.chkPorFilial.UseVisualStyleBackColor = False
        '
        'chkConsolidado
        '
        Me.chkConsolidado.BackColor = System.Drawing.SystemColors.Control
        Me.chkConsolidado.Enabled = False
        Me.chkConsolidado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConsolidado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConsolidado.Location = New System.Drawing.Point(493, 101)
        Me.chkConsolidado.Name = "chkConsolidado"
        Me.chkConsolidado.Size = New System.Drawing.Size(86, 17)
        Me.chkConsolidado.TabIndex = 16
        Me.chkConsolidado.Text = "Consolidado"
        Me.chkConsolidado.UseVisualStyleBackColor = False
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Enabled = False
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(284, 96)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(85, 21)
        Me.cmdBusca.TabIndex = 14
        Me.cmdBusca.Text = "&Busca"
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 108)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(113, 459)
        Me.List1.TabIndex = 9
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
        Me.CRTBAR1.Size = New System.Drawing.Size(789, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(789, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Quadro de Lotação Planejado/Orçamento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(326, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Quadros Planejados por Competências com Orçamento de Pessoal."
        '
        'txeCompet
        '
        Me.txeCompet.AllowPromptAsInput = False
        Me.txeCompet.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeCompet.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeCompet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeCompet.HidePromptOnLeave = True
        Me.txeCompet.Location = New System.Drawing.Point(208, 96)
        Me.txeCompet.Mask = "####\/##"
        Me.txeCompet.Name = "txeCompet"
        Me.txeCompet.ResetOnPrompt = False
        Me.txeCompet.ResetOnSpace = False
        Me.txeCompet.Size = New System.Drawing.Size(61, 20)
        Me.txeCompet.TabIndex = 10
        '
        'cmdParametros
        '
        Me.cmdParametros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdParametros.Enabled = False
        Me.cmdParametros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdParametros.Location = New System.Drawing.Point(595, 171)
        Me.cmdParametros.Name = "cmdParametros"
        Me.cmdParametros.Size = New System.Drawing.Size(151, 26)
        Me.cmdParametros.TabIndex = 45
        Me.cmdParametros.Text = "&Parâmetros"
        Me.cmdParametros.UseVisualStyleBackColor = False
        '
        'grQLP
        '
        Me.grQLP.AllowBigSelection = False
        Me.grQLP.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grQLP.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grQLP.BackColorBkg = System.Drawing.Color.Empty
        Me.grQLP.BackColorFixed = System.Drawing.Color.Empty
        Me.grQLP.BackColorSel = System.Drawing.Color.Empty
        Me.grQLP.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grQLP.FixedCols = 0
        Me.grQLP.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grQLP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grQLP.ForeColorFixed = System.Drawing.Color.Empty
        Me.grQLP.ForeColorSel = System.Drawing.Color.Red
        Me.grQLP.FormatString = Nothing
        Me.grQLP.GridColor = System.Drawing.Color.Empty
        Me.grQLP.GridColorFixed = System.Drawing.Color.Empty
        Me.grQLP.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQLP.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQLP.GridLineWidth = CType(0, Short)
        Me.grQLP.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grQLP.Location = New System.Drawing.Point(136, 208)
        Me.grQLP.Name = "grQLP"
        Me.grQLP.Redraw = False
        Me.grQLP.Size = New System.Drawing.Size(644, 361)
        Me.grQLP.TabIndex = 44
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.cmdBuscaQtdeQdrVagas)
        Me.frEdicao.Controls.Add(Me.txValorCargo)
        Me.frEdicao.Controls.Add(Me.txEncargos)
        Me.frEdicao.Controls.Add(Me.cmdPList_000)
        Me.frEdicao.Controls.Add(Me.txCodCargo)
        Me.frEdicao.Controls.Add(Me.txOrcamento)
        Me.frEdicao.Controls.Add(Me.txQuantidade)
        Me.frEdicao.Controls.Add(Me.lblCargo)
        Me.frEdicao.Controls.Add(Me.lblTotal)
        Me.frEdicao.Controls.Add(Me.Label17)
        Me.frEdicao.Controls.Add(Me.Label11)
        Me.frEdicao.Controls.Add(Me.Label16)
        Me.frEdicao.Controls.Add(Me.lblPercentual)
        Me.frEdicao.Controls.Add(Me.Label14)
        Me.frEdicao.Controls.Add(Me.Label9)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(675, 203)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(401, 197)
        Me.frEdicao.TabIndex = 17
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'cmdBuscaQtdeQdrVagas
        '
        Me.cmdBuscaQtdeQdrVagas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBuscaQtdeQdrVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscaQtdeQdrVagas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuscaQtdeQdrVagas.Location = New System.Drawing.Point(248, 16)
        Me.cmdBuscaQtdeQdrVagas.Name = "cmdBuscaQtdeQdrVagas"
        Me.cmdBuscaQtdeQdrVagas.Size = New System.Drawing.Size(145, 21)
        Me.cmdBuscaQtdeQdrVagas.TabIndex = 72
        Me.cmdBuscaQtdeQdrVagas.Text = "Busca Qtde. Quadro Vagas"
        Me.cmdBuscaQtdeQdrVagas.UseVisualStyleBackColor = False
        '
        'txValorCargo
        '
        Me.txValorCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValorCargo.Location = New System.Drawing.Point(96, 92)
        Me.txValorCargo.Multiline = True
        Me.txValorCargo.Name = "txValorCargo"
        Me.txValorCargo.Size = New System.Drawing.Size(121, 19)
        Me.txValorCargo.TabIndex = 52
        Me.txValorCargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txEncargos
        '
        Me.txEncargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEncargos.Location = New System.Drawing.Point(96, 140)
        Me.txEncargos.MaxLength = 12
        Me.txEncargos.Multiline = True
        Me.txEncargos.Name = "txEncargos"
        Me.txEncargos.Size = New System.Drawing.Size(121, 19)
        Me.txEncargos.TabIndex = 3
        Me.txEncargos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(136, 19)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 0
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'txCodCargo
        '
        Me.txCodCargo.Enabled = False
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(56, 20)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(77, 20)
        Me.txCodCargo.TabIndex = 21
        '
        'txOrcamento
        '
        Me.txOrcamento.Enabled = False
        Me.txOrcamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrcamento.Location = New System.Drawing.Point(96, 116)
        Me.txOrcamento.MaxLength = 18
        Me.txOrcamento.Multiline = True
        Me.txOrcamento.Name = "txOrcamento"
        Me.txOrcamento.Size = New System.Drawing.Size(121, 19)
        Me.txOrcamento.TabIndex = 2
        Me.txOrcamento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txQuantidade
        '
        Me.txQuantidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQuantidade.Location = New System.Drawing.Point(96, 68)
        Me.txQuantidade.MaxLength = 5
        Me.txQuantidade.Multiline = True
        Me.txQuantidade.Name = "txQuantidade"
        Me.txQuantidade.Size = New System.Drawing.Size(61, 19)
        Me.txQuantidade.TabIndex = 1
        Me.txQuantidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(56, 44)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(326, 13)
        Me.lblCargo.TabIndex = 22
        Me.lblCargo.Text = "Cargo"
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotal.Location = New System.Drawing.Point(96, 164)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(121, 17)
        Me.lblTotal.TabIndex = 55
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(220, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(154, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "(Valor do Cargo cf. Parâmetros)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(22, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 13)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Valor Unitário"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(160, 70)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(202, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "(Tecle ENTER após digitar a quantidade)"
        '
        'lblPercentual
        '
        Me.lblPercentual.AutoSize = True
        Me.lblPercentual.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercentual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercentual.ForeColor = System.Drawing.Color.Blue
        Me.lblPercentual.Location = New System.Drawing.Point(221, 143)
        Me.lblPercentual.Name = "lblPercentual"
        Me.lblPercentual.Size = New System.Drawing.Size(45, 13)
        Me.lblPercentual.TabIndex = 28
        Me.lblPercentual.Text = "Label16"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(40, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Encargos"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(18, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Cargo"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(18, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Remuneração"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(29, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Quantidade"
        '
        'lblSituacao
        '
        Me.lblSituacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSituacao.ForeColor = System.Drawing.Color.Red
        Me.lblSituacao.Location = New System.Drawing.Point(371, 100)
        Me.lblSituacao.Name = "lblSituacao"
        Me.lblSituacao.Size = New System.Drawing.Size(120, 13)
        Me.lblSituacao.TabIndex = 50
        Me.lblSituacao.Text = "Planejamento fechado"
        Me.lblSituacao.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(137, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Tipo Pessoa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(137, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(69, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Competência"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(156, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Lotação"
        '
        'Label15
        '
        Me.Label15.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Window
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label15.Location = New System.Drawing.Point(175, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Filial"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Competências"
        '
        'f77QLPlanejado
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(789, 580)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.frParametros)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.CRLOT1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTPES1)
        Me.Controls.Add(Me.chkPorTpPessoa)
        Me.Controls.Add(Me.chkPorLotacao)
        Me.Controls.Add(Me.chkPorFilial)
        Me.Controls.Add(Me.chkConsolidado)
        Me.Controls.Add(Me.cmdBusca)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.txeCompet)
        Me.Controls.Add(Me.cmdParametros)
        Me.Controls.Add(Me.grQLP)
        Me.Controls.Add(Me.lblSituacao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label3)
        Me.HelpContextID = 150301000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(109, 66)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77QLPlanejado"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lotação"
        Me.Frame6.ResumeLayout(False)
        Me.frParametros.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frEncargos.ResumeLayout(False)
        Me.frEncargos.PerformLayout()
        Me.frOrcam.ResumeLayout(False)
        Me.frOrcam.PerformLayout()
        Me.frValor.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.frQtdeQuadroVagas.ResumeLayout(False)
        CType(Me.CRLOT1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grQLP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
