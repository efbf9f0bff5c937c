Partial Class f77EstatisticasEscolaridade
    Inherits VBLibrary.VB6Form

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77EstatisticasEscolaridade))
        Me.PL1 = New CRPLst80.PL()
        Me.subTitulo = New VBLibrary.VB6TextBox()
        Me.Frame7 = New VBLibrary.VB6Frame()
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.txNomeArea = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.txNomeLotacao = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.opAndamento_004 = New VBLibrary.VB6OptionButton()
        Me.opAndamento_003 = New VBLibrary.VB6OptionButton()
        Me.opAndamento_002 = New VBLibrary.VB6OptionButton()
        Me.opAndamento_000 = New VBLibrary.VB6OptionButton()
        Me.opAndamento_001 = New VBLibrary.VB6OptionButton()
        Me.frPadrão = New VBLibrary.VB6Frame()
        Me.opAnSin_001 = New VBLibrary.VB6OptionButton()
        Me.opAnSin_003 = New VBLibrary.VB6OptionButton()
        Me.opAnSin_004 = New VBLibrary.VB6OptionButton()
        Me.opAnSin_000 = New VBLibrary.VB6OptionButton()
        Me.opAnSin_002 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.optOpcEmis_002 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_001 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_000 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_003 = New VBLibrary.VB6OptionButton()
        Me.optOpcEmis_004 = New VBLibrary.VB6OptionButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.optOpc_003 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstEmpresas = New VBLibrary.VB6CheckedListBox()
        Me.CmdSelTodosEmp = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodosEmp = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.lstTpPes = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.lstGrupoCursos = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodosGrpCursos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodosGrpCursos = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.lstGrauInstr = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodosGrInstr = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodosGrInstr = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.LstSituacao = New VBLibrary.VB6CheckedListBox()
        Me.cmdSelTodosSituacao_005 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodosSituacao_005 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.txRegionalI = New VBLibrary.VB6TextBox()
        Me.lstRegionalI = New VBLibrary.VB6CheckedListBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.lstRegionalII = New VBLibrary.VB6CheckedListBox()
        Me.txRegionalII = New VBLibrary.VB6TextBox()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.lstRegionalIII = New VBLibrary.VB6CheckedListBox()
        Me.txRegionalIII = New VBLibrary.VB6TextBox()
        Me.SSTab2_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lstRegionalIV = New VBLibrary.VB6CheckedListBox()
        Me.txRegionalIV = New VBLibrary.VB6TextBox()
        Me.SSTab2_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lstRegionalV = New VBLibrary.VB6CheckedListBox()
        Me.txRegionalV = New VBLibrary.VB6TextBox()
        Me.Label14 = New VBLibrary.VB6Label()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame7.SuspendLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.frPadrão.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.SSTab2_TabPage3.SuspendLayout()
        Me.SSTab2_TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(464, 396)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 0
        '
        'subTitulo
        '
        Me.subTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.subTitulo.Location = New System.Drawing.Point(8, 420)
        Me.subTitulo.MaxLength = 150
        Me.subTitulo.Name = "subTitulo"
        Me.subTitulo.Size = New System.Drawing.Size(533, 20)
        Me.subTitulo.TabIndex = 13
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.CRFILIAL1)
        Me.Frame7.Controls.Add(Me.cmdPLst_000)
        Me.Frame7.Controls.Add(Me.txNomeArea)
        Me.Frame7.Controls.Add(Me.cmdPLst_001)
        Me.Frame7.Controls.Add(Me.txNomeLotacao)
        Me.Frame7.Controls.Add(Me.Label2)
        Me.Frame7.Controls.Add(Me.Label1)
        Me.Frame7.Controls.Add(Me.Label3)
        Me.Frame7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 300)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(533, 97)
        Me.Frame7.TabIndex = 4
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Opções Específicas"
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(80, 20)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 69
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.DisabledPicture = CType(resources.GetObject("cmdPLst_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(496, 43)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 10
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txNomeArea
        '
        Me.txNomeArea.Enabled = False
        Me.txNomeArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeArea.Location = New System.Drawing.Point(80, 44)
        Me.txNomeArea.Name = "txNomeArea"
        Me.txNomeArea.Size = New System.Drawing.Size(411, 20)
        Me.txNomeArea.TabIndex = 9
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(496, 68)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 6
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txNomeLotacao
        '
        Me.txNomeLotacao.Enabled = False
        Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeLotacao.Location = New System.Drawing.Point(80, 68)
        Me.txNomeLotacao.Name = "txNomeLotacao"
        Me.txNomeLotacao.Size = New System.Drawing.Size(411, 20)
        Me.txNomeLotacao.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Área Física"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(31, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Lotação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(50, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(27, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Filial"
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(550, 49)
        Me.Picture1.TabIndex = 0
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 2
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(374, 13)
        Me.Label96.TabIndex = 1
        Me.Label96.Text = "Emissão de estatísticas relacionadas ao grau de instrução dos colaboradores."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(550, 39)
        Me.CRTBAR1.TabIndex = 3
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 96)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(533, 201)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 12
        Me.SSTab1.TabMaxWidth = CType(0, Single)
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage0.Controls.Add(Me.frPadrão)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opAndamento_004)
        Me.Frame3.Controls.Add(Me.opAndamento_003)
        Me.Frame3.Controls.Add(Me.opAndamento_002)
        Me.Frame3.Controls.Add(Me.opAndamento_000)
        Me.Frame3.Controls.Add(Me.opAndamento_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(388, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(129, 105)
        Me.Frame3.TabIndex = 44
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Situação do Curso"
        '
        'opAndamento_004
        '
        Me.opAndamento_004.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_004.Checked = True
        Me.opAndamento_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_004.Location = New System.Drawing.Point(16, 20)
        Me.opAndamento_004.Name = "opAndamento_004"
        Me.opAndamento_004.Size = New System.Drawing.Size(92, 16)
        Me.opAndamento_004.TabIndex = 49
        Me.opAndamento_004.TabStop = True
        Me.opAndamento_004.Text = "Todos"
        Me.opAndamento_004.UseVisualStyleBackColor = False
        '
        'opAndamento_003
        '
        Me.opAndamento_003.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_003.Location = New System.Drawing.Point(16, 84)
        Me.opAndamento_003.Name = "opAndamento_003"
        Me.opAndamento_003.Size = New System.Drawing.Size(92, 16)
        Me.opAndamento_003.TabIndex = 48
        Me.opAndamento_003.TabStop = True
        Me.opAndamento_003.Text = "Abandonado"
        Me.opAndamento_003.UseVisualStyleBackColor = False
        '
        'opAndamento_002
        '
        Me.opAndamento_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_002.Location = New System.Drawing.Point(16, 68)
        Me.opAndamento_002.Name = "opAndamento_002"
        Me.opAndamento_002.Size = New System.Drawing.Size(88, 16)
        Me.opAndamento_002.TabIndex = 47
        Me.opAndamento_002.TabStop = True
        Me.opAndamento_002.Text = "Interrompido"
        Me.opAndamento_002.UseVisualStyleBackColor = False
        '
        'opAndamento_000
        '
        Me.opAndamento_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_000.Location = New System.Drawing.Point(16, 36)
        Me.opAndamento_000.Name = "opAndamento_000"
        Me.opAndamento_000.Size = New System.Drawing.Size(80, 16)
        Me.opAndamento_000.TabIndex = 46
        Me.opAndamento_000.TabStop = True
        Me.opAndamento_000.Text = "Concluído"
        Me.opAndamento_000.UseVisualStyleBackColor = False
        '
        'opAndamento_001
        '
        Me.opAndamento_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_001.Location = New System.Drawing.Point(16, 52)
        Me.opAndamento_001.Name = "opAndamento_001"
        Me.opAndamento_001.Size = New System.Drawing.Size(84, 16)
        Me.opAndamento_001.TabIndex = 45
        Me.opAndamento_001.TabStop = True
        Me.opAndamento_001.Text = "Andamento"
        Me.opAndamento_001.UseVisualStyleBackColor = False
        '
        'frPadrão
        '
        Me.frPadrão.BackColor = System.Drawing.SystemColors.Control
        Me.frPadrão.Controls.Add(Me.opAnSin_001)
        Me.frPadrão.Controls.Add(Me.opAnSin_003)
        Me.frPadrão.Controls.Add(Me.opAnSin_004)
        Me.frPadrão.Controls.Add(Me.opAnSin_000)
        Me.frPadrão.Controls.Add(Me.opAnSin_002)
        Me.frPadrão.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPadrão.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPadrão.Location = New System.Drawing.Point(12, 113)
        Me.frPadrão.Name = "frPadrão"
        Me.frPadrão.Size = New System.Drawing.Size(505, 57)
        Me.frPadrão.TabIndex = 40
        Me.frPadrão.TabStop = False
        Me.frPadrão.Text = "Relatório"
        '
        'opAnSin_001
        '
        Me.opAnSin_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAnSin_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAnSin_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAnSin_001.Location = New System.Drawing.Point(216, 16)
        Me.opAnSin_001.Name = "opAnSin_001"
        Me.opAnSin_001.Size = New System.Drawing.Size(216, 16)
        Me.opAnSin_001.TabIndex = 68
        Me.opAnSin_001.TabStop = True
        Me.opAnSin_001.Text = "Estatística Escolaridade - Regionais"
        Me.opAnSin_001.UseVisualStyleBackColor = False
        '
        'opAnSin_003
        '
        Me.opAnSin_003.BackColor = System.Drawing.SystemColors.Control
        Me.opAnSin_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAnSin_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAnSin_003.Location = New System.Drawing.Point(216, 36)
        Me.opAnSin_003.Name = "opAnSin_003"
        Me.opAnSin_003.Size = New System.Drawing.Size(160, 16)
        Me.opAnSin_003.TabIndex = 67
        Me.opAnSin_003.TabStop = True
        Me.opAnSin_003.Text = "Colaboradores - Entidade"
        Me.opAnSin_003.UseVisualStyleBackColor = False
        '
        'opAnSin_004
        '
        Me.opAnSin_004.BackColor = System.Drawing.SystemColors.Control
        Me.opAnSin_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAnSin_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAnSin_004.Location = New System.Drawing.Point(424, 36)
        Me.opAnSin_004.Name = "opAnSin_004"
        Me.opAnSin_004.Size = New System.Drawing.Size(76, 16)
        Me.opAnSin_004.TabIndex = 50
        Me.opAnSin_004.TabStop = True
        Me.opAnSin_004.Text = "Gráfico"
        Me.opAnSin_004.UseVisualStyleBackColor = False
        '
        'opAnSin_000
        '
        Me.opAnSin_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAnSin_000.Checked = True
        Me.opAnSin_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAnSin_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAnSin_000.Location = New System.Drawing.Point(16, 16)
        Me.opAnSin_000.Name = "opAnSin_000"
        Me.opAnSin_000.Size = New System.Drawing.Size(192, 16)
        Me.opAnSin_000.TabIndex = 42
        Me.opAnSin_000.TabStop = True
        Me.opAnSin_000.Text = "Estatística Escolaridade - Geral"
        Me.opAnSin_000.UseVisualStyleBackColor = False
        '
        'opAnSin_002
        '
        Me.opAnSin_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAnSin_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAnSin_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAnSin_002.Location = New System.Drawing.Point(16, 36)
        Me.opAnSin_002.Name = "opAnSin_002"
        Me.opAnSin_002.Size = New System.Drawing.Size(196, 16)
        Me.opAnSin_002.TabIndex = 41
        Me.opAnSin_002.TabStop = True
        Me.opAnSin_002.Text = "Colaboradores - Grau de Instrução"
        Me.opAnSin_002.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optOpcEmis_002)
        Me.Frame2.Controls.Add(Me.optOpcEmis_001)
        Me.Frame2.Controls.Add(Me.optOpcEmis_000)
        Me.Frame2.Controls.Add(Me.optOpcEmis_003)
        Me.Frame2.Controls.Add(Me.optOpcEmis_004)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(165, 105)
        Me.Frame2.TabIndex = 34
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Quebra"
        '
        'optOpcEmis_002
        '
        Me.optOpcEmis_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_002.Location = New System.Drawing.Point(16, 84)
        Me.optOpcEmis_002.Name = "optOpcEmis_002"
        Me.optOpcEmis_002.Size = New System.Drawing.Size(71, 16)
        Me.optOpcEmis_002.TabIndex = 39
        Me.optOpcEmis_002.TabStop = True
        Me.optOpcEmis_002.Text = "Lotação"
        Me.optOpcEmis_002.UseVisualStyleBackColor = False
        '
        'optOpcEmis_001
        '
        Me.optOpcEmis_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_001.Location = New System.Drawing.Point(16, 52)
        Me.optOpcEmis_001.Name = "optOpcEmis_001"
        Me.optOpcEmis_001.Size = New System.Drawing.Size(55, 16)
        Me.optOpcEmis_001.TabIndex = 38
        Me.optOpcEmis_001.TabStop = True
        Me.optOpcEmis_001.Text = "Filial"
        Me.optOpcEmis_001.UseVisualStyleBackColor = False
        '
        'optOpcEmis_000
        '
        Me.optOpcEmis_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_000.Location = New System.Drawing.Point(16, 36)
        Me.optOpcEmis_000.Name = "optOpcEmis_000"
        Me.optOpcEmis_000.Size = New System.Drawing.Size(67, 16)
        Me.optOpcEmis_000.TabIndex = 37
        Me.optOpcEmis_000.TabStop = True
        Me.optOpcEmis_000.Text = "Empresa"
        Me.optOpcEmis_000.UseVisualStyleBackColor = False
        '
        'optOpcEmis_003
        '
        Me.optOpcEmis_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_003.Location = New System.Drawing.Point(16, 68)
        Me.optOpcEmis_003.Name = "optOpcEmis_003"
        Me.optOpcEmis_003.Size = New System.Drawing.Size(55, 16)
        Me.optOpcEmis_003.TabIndex = 36
        Me.optOpcEmis_003.TabStop = True
        Me.optOpcEmis_003.Text = "Área"
        Me.optOpcEmis_003.UseVisualStyleBackColor = False
        '
        'optOpcEmis_004
        '
        Me.optOpcEmis_004.BackColor = System.Drawing.SystemColors.Control
        Me.optOpcEmis_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpcEmis_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpcEmis_004.Location = New System.Drawing.Point(16, 20)
        Me.optOpcEmis_004.Name = "optOpcEmis_004"
        Me.optOpcEmis_004.Size = New System.Drawing.Size(131, 16)
        Me.optOpcEmis_004.TabIndex = 35
        Me.optOpcEmis_004.TabStop = True
        Me.optOpcEmis_004.Text = "Unificação Empresas"
        Me.optOpcEmis_004.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optOpc_000)
        Me.Frame1.Controls.Add(Me.optOpc_001)
        Me.Frame1.Controls.Add(Me.optOpc_002)
        Me.Frame1.Controls.Add(Me.optOpc_003)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(188, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(189, 105)
        Me.Frame1.TabIndex = 29
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Abrangência"
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(162, 17)
        Me.optOpc_000.TabIndex = 33
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa(s) Selecionada(s)"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 40)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(119, 16)
        Me.optOpc_001.TabIndex = 32
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Específica"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(16, 80)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(136, 16)
        Me.optOpc_002.TabIndex = 31
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação Específica"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'optOpc_003
        '
        Me.optOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_003.Location = New System.Drawing.Point(16, 60)
        Me.optOpc_003.Name = "optOpc_003"
        Me.optOpc_003.Size = New System.Drawing.Size(116, 16)
        Me.optOpc_003.TabIndex = 30
        Me.optOpc_003.TabStop = True
        Me.optOpc_003.Text = "Área Específica"
        Me.optOpc_003.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.lstEmpresas)
        Me.SSTab1_TabPage1.Controls.Add(Me.CmdSelTodosEmp)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmTodosEmp)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Empresas"
        '
        'lstEmpresas
        '
        Me.lstEmpresas.CheckOnClick = True
        Me.lstEmpresas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstEmpresas.Location = New System.Drawing.Point(12, 16)
        Me.lstEmpresas.Name = "lstEmpresas"
        Me.lstEmpresas.Size = New System.Drawing.Size(309, 124)
        Me.lstEmpresas.TabIndex = 26
        '
        'CmdSelTodosEmp
        '
        Me.CmdSelTodosEmp.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSelTodosEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdSelTodosEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSelTodosEmp.Location = New System.Drawing.Point(340, 95)
        Me.CmdSelTodosEmp.Name = "CmdSelTodosEmp"
        Me.CmdSelTodosEmp.Size = New System.Drawing.Size(109, 22)
        Me.CmdSelTodosEmp.TabIndex = 27
        Me.CmdSelTodosEmp.Text = "&Seleciona Todas"
        Me.CmdSelTodosEmp.UseVisualStyleBackColor = False
        '
        'cmdDesmTodosEmp
        '
        Me.cmdDesmTodosEmp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodosEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodosEmp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodosEmp.Location = New System.Drawing.Point(340, 120)
        Me.cmdDesmTodosEmp.Name = "cmdDesmTodosEmp"
        Me.cmdDesmTodosEmp.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodosEmp.TabIndex = 28
        Me.cmdDesmTodosEmp.Text = "Desmarca Todas"
        Me.cmdDesmTodosEmp.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.lstTpPes)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdSelTodos)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmTodos)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Tipos de Pessoa"
        '
        'lstTpPes
        '
        Me.lstTpPes.CheckOnClick = True
        Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPes.Location = New System.Drawing.Point(12, 16)
        Me.lstTpPes.Name = "lstTpPes"
        Me.lstTpPes.Size = New System.Drawing.Size(309, 124)
        Me.lstTpPes.Sorted = True
        Me.lstTpPes.TabIndex = 23
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(340, 94)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelTodos.TabIndex = 24
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(340, 119)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodos.TabIndex = 25
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.lstGrupoCursos)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdSelTodosGrpCursos)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesmTodosGrpCursos)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Grupos de Cursos"
        '
        'lstGrupoCursos
        '
        Me.lstGrupoCursos.CheckOnClick = True
        Me.lstGrupoCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrupoCursos.ItemDataValues = "lstGrupoCursos\r0"
        Me.lstGrupoCursos.Location = New System.Drawing.Point(12, 16)
        Me.lstGrupoCursos.Name = "lstGrupoCursos"
        Me.lstGrupoCursos.Size = New System.Drawing.Size(309, 124)
        Me.lstGrupoCursos.TabIndex = 20
        '
        'cmdSelTodosGrpCursos
        '
        Me.cmdSelTodosGrpCursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodosGrpCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodosGrpCursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodosGrpCursos.Location = New System.Drawing.Point(340, 94)
        Me.cmdSelTodosGrpCursos.Name = "cmdSelTodosGrpCursos"
        Me.cmdSelTodosGrpCursos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelTodosGrpCursos.TabIndex = 21
        Me.cmdSelTodosGrpCursos.Text = "&Seleciona Todos"
        Me.cmdSelTodosGrpCursos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodosGrpCursos
        '
        Me.cmdDesmTodosGrpCursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodosGrpCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodosGrpCursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodosGrpCursos.Location = New System.Drawing.Point(340, 119)
        Me.cmdDesmTodosGrpCursos.Name = "cmdDesmTodosGrpCursos"
        Me.cmdDesmTodosGrpCursos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodosGrpCursos.TabIndex = 22
        Me.cmdDesmTodosGrpCursos.Text = "&Desmarca Todos"
        Me.cmdDesmTodosGrpCursos.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lstGrauInstr)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdSelTodosGrInstr)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesmTodosGrInstr)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Graus de Instrução"
        '
        'lstGrauInstr
        '
        Me.lstGrauInstr.CheckOnClick = True
        Me.lstGrauInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrauInstr.Location = New System.Drawing.Point(12, 16)
        Me.lstGrauInstr.Name = "lstGrauInstr"
        Me.lstGrauInstr.Size = New System.Drawing.Size(309, 124)
        Me.lstGrauInstr.TabIndex = 17
        '
        'cmdSelTodosGrInstr
        '
        Me.cmdSelTodosGrInstr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodosGrInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodosGrInstr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodosGrInstr.Location = New System.Drawing.Point(340, 94)
        Me.cmdSelTodosGrInstr.Name = "cmdSelTodosGrInstr"
        Me.cmdSelTodosGrInstr.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelTodosGrInstr.TabIndex = 18
        Me.cmdSelTodosGrInstr.Text = "&Seleciona Todos"
        Me.cmdSelTodosGrInstr.UseVisualStyleBackColor = False
        '
        'cmdDesmTodosGrInstr
        '
        Me.cmdDesmTodosGrInstr.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodosGrInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodosGrInstr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodosGrInstr.Location = New System.Drawing.Point(340, 119)
        Me.cmdDesmTodosGrInstr.Name = "cmdDesmTodosGrInstr"
        Me.cmdDesmTodosGrInstr.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodosGrInstr.TabIndex = 19
        Me.cmdDesmTodosGrInstr.Text = "&Desmarca Todos"
        Me.cmdDesmTodosGrInstr.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.LstSituacao)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdSelTodosSituacao_005)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesmTodosSituacao_005)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Situação"
        '
        'LstSituacao
        '
        Me.LstSituacao.CheckOnClick = True
        Me.LstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSituacao.Location = New System.Drawing.Point(12, 16)
        Me.LstSituacao.Name = "LstSituacao"
        Me.LstSituacao.Size = New System.Drawing.Size(309, 124)
        Me.LstSituacao.TabIndex = 43
        '
        'cmdSelTodosSituacao_005
        '
        Me.cmdSelTodosSituacao_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodosSituacao_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodosSituacao_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodosSituacao_005.Location = New System.Drawing.Point(340, 94)
        Me.cmdSelTodosSituacao_005.Name = "cmdSelTodosSituacao_005"
        Me.cmdSelTodosSituacao_005.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelTodosSituacao_005.TabIndex = 16
        Me.cmdSelTodosSituacao_005.Text = "Seleciona Todas"
        Me.cmdSelTodosSituacao_005.UseVisualStyleBackColor = False
        '
        'cmdDesmTodosSituacao_005
        '
        Me.cmdDesmTodosSituacao_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodosSituacao_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodosSituacao_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodosSituacao_005.Location = New System.Drawing.Point(340, 119)
        Me.cmdDesmTodosSituacao_005.Name = "cmdDesmTodosSituacao_005"
        Me.cmdDesmTodosSituacao_005.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodosSituacao_005.TabIndex = 15
        Me.cmdDesmTodosSituacao_005.Text = "Desmarca Todas"
        Me.cmdDesmTodosSituacao_005.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(525, 173)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Regionais"
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage3)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage4)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(12, 8)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(505, 150)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = CType(0, Short)
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 51
        Me.SSTab2.TabMaxWidth = CType(0, Single)
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.txRegionalI)
        Me.SSTab2_TabPage0.Controls.Add(Me.lstRegionalI)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(497, 122)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Regional I"
        '
        'txRegionalI
        '
        Me.txRegionalI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegionalI.Location = New System.Drawing.Point(264, 40)
        Me.txRegionalI.MaxLength = 15
        Me.txRegionalI.Name = "txRegionalI"
        Me.txRegionalI.Size = New System.Drawing.Size(133, 20)
        Me.txRegionalI.TabIndex = 58
        '
        'lstRegionalI
        '
        Me.lstRegionalI.CheckOnClick = True
        Me.lstRegionalI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegionalI.Location = New System.Drawing.Point(16, 12)
        Me.lstRegionalI.Name = "lstRegionalI"
        Me.lstRegionalI.Size = New System.Drawing.Size(233, 94)
        Me.lstRegionalI.Sorted = True
        Me.lstRegionalI.TabIndex = 52
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(261, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(86, 13)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "Título Regional I"
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.Label5)
        Me.SSTab2_TabPage1.Controls.Add(Me.lstRegionalII)
        Me.SSTab2_TabPage1.Controls.Add(Me.txRegionalII)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(497, 122)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Regional II"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(261, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 13)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = "Título Regional II"
        '
        'lstRegionalII
        '
        Me.lstRegionalII.CheckOnClick = True
        Me.lstRegionalII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegionalII.Location = New System.Drawing.Point(16, 12)
        Me.lstRegionalII.Name = "lstRegionalII"
        Me.lstRegionalII.Size = New System.Drawing.Size(233, 94)
        Me.lstRegionalII.Sorted = True
        Me.lstRegionalII.TabIndex = 53
        '
        'txRegionalII
        '
        Me.txRegionalII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegionalII.Location = New System.Drawing.Point(264, 40)
        Me.txRegionalII.MaxLength = 15
        Me.txRegionalII.Name = "txRegionalII"
        Me.txRegionalII.Size = New System.Drawing.Size(133, 20)
        Me.txRegionalII.TabIndex = 60
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.Label6)
        Me.SSTab2_TabPage2.Controls.Add(Me.lstRegionalIII)
        Me.SSTab2_TabPage2.Controls.Add(Me.txRegionalIII)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(497, 122)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Regional III"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(261, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 13)
        Me.Label6.TabIndex = 61
        Me.Label6.Text = "Título Regional III"
        '
        'lstRegionalIII
        '
        Me.lstRegionalIII.CheckOnClick = True
        Me.lstRegionalIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegionalIII.Location = New System.Drawing.Point(16, 12)
        Me.lstRegionalIII.Name = "lstRegionalIII"
        Me.lstRegionalIII.Size = New System.Drawing.Size(233, 94)
        Me.lstRegionalIII.Sorted = True
        Me.lstRegionalIII.TabIndex = 54
        '
        'txRegionalIII
        '
        Me.txRegionalIII.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegionalIII.Location = New System.Drawing.Point(264, 40)
        Me.txRegionalIII.MaxLength = 15
        Me.txRegionalIII.Name = "txRegionalIII"
        Me.txRegionalIII.Size = New System.Drawing.Size(133, 20)
        Me.txRegionalIII.TabIndex = 62
        '
        'SSTab2_TabPage3
        '
        Me.SSTab2_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage3.Controls.Add(Me.Label7)
        Me.SSTab2_TabPage3.Controls.Add(Me.lstRegionalIV)
        Me.SSTab2_TabPage3.Controls.Add(Me.txRegionalIV)
        Me.SSTab2_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage3.Name = "SSTab2_TabPage3"
        Me.SSTab2_TabPage3.Size = New System.Drawing.Size(497, 122)
        Me.SSTab2_TabPage3.TabIndex = 3
        Me.SSTab2_TabPage3.Text = "Regional IV"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(261, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Título Regional IV"
        '
        'lstRegionalIV
        '
        Me.lstRegionalIV.CheckOnClick = True
        Me.lstRegionalIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegionalIV.Location = New System.Drawing.Point(16, 12)
        Me.lstRegionalIV.Name = "lstRegionalIV"
        Me.lstRegionalIV.Size = New System.Drawing.Size(233, 94)
        Me.lstRegionalIV.Sorted = True
        Me.lstRegionalIV.TabIndex = 55
        '
        'txRegionalIV
        '
        Me.txRegionalIV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegionalIV.Location = New System.Drawing.Point(264, 40)
        Me.txRegionalIV.MaxLength = 15
        Me.txRegionalIV.Name = "txRegionalIV"
        Me.txRegionalIV.Size = New System.Drawing.Size(133, 20)
        Me.txRegionalIV.TabIndex = 64
        '
        'SSTab2_TabPage4
        '
        Me.SSTab2_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage4.Controls.Add(Me.Label8)
        Me.SSTab2_TabPage4.Controls.Add(Me.lstRegionalV)
        Me.SSTab2_TabPage4.Controls.Add(Me.txRegionalV)
        Me.SSTab2_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage4.Name = "SSTab2_TabPage4"
        Me.SSTab2_TabPage4.Size = New System.Drawing.Size(497, 122)
        Me.SSTab2_TabPage4.TabIndex = 4
        Me.SSTab2_TabPage4.Text = "Regional V"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(261, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 13)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "Título Regional V"
        '
        'lstRegionalV
        '
        Me.lstRegionalV.CheckOnClick = True
        Me.lstRegionalV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRegionalV.Location = New System.Drawing.Point(16, 12)
        Me.lstRegionalV.Name = "lstRegionalV"
        Me.lstRegionalV.Size = New System.Drawing.Size(233, 94)
        Me.lstRegionalV.Sorted = True
        Me.lstRegionalV.TabIndex = 56
        '
        'txRegionalV
        '
        Me.txRegionalV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegionalV.Location = New System.Drawing.Point(264, 40)
        Me.txRegionalV.MaxLength = 15
        Me.txRegionalV.Name = "txRegionalV"
        Me.txRegionalV.Size = New System.Drawing.Size(133, 20)
        Me.txRegionalV.TabIndex = 66
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(5, 404)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(110, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Subtítulo do Relatório"
        '
        'f77EstatisticasEscolaridade
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(550, 449)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.subTitulo)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.Label14)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(113, 96)
        Me.MaxButton = False
        Me.Name = "f77EstatisticasEscolaridade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Estatísticas Escolaridade"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.frPadrão.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage0.PerformLayout()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage1.PerformLayout()
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.SSTab2_TabPage2.PerformLayout()
        Me.SSTab2_TabPage3.ResumeLayout(False)
        Me.SSTab2_TabPage3.PerformLayout()
        Me.SSTab2_TabPage4.ResumeLayout(False)
        Me.SSTab2_TabPage4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
