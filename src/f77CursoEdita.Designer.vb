Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CursoEdita
    Inherits VBLibrary.VB6Form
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
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txNroSeq As VBLibrary.VB6TextBox
    Public WithEvents txDenomCurso As VBLibrary.VB6TextBox
    Public WithEvents txArea As VBLibrary.VB6TextBox
    Public WithEvents txEntidade As VBLibrary.VB6TextBox
    Public WithEvents txCidade As VBLibrary.VB6TextBox
    Public WithEvents txEstado As VBLibrary.VB6TextBox
    Public WithEvents txPais As VBLibrary.VB6TextBox
    Public WithEvents txCargaHoraria As VBLibrary.VB6TextBox
    Public WithEvents cbSituacao As VBLibrary.VB6ComboBox
    Public WithEvents txDataInicio As VBLibrary.VB6TextBox
    Public WithEvents txDataTermino As VBLibrary.VB6TextBox
    Public WithEvents lblArea As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label100 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents txCodInstrutor3 As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_005 As VBLibrary.VB6CommandButton
    Public WithEvents txCodInstrutor2 As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_004 As VBLibrary.VB6CommandButton
    Public WithEvents txCodInstrutor1 As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents frModTreiCap As VBLibrary.VB6Frame
    Public WithEvents opModTreiCap_001 As VBLibrary.VB6OptionButton
    Public WithEvents opModTreiCap_000 As VBLibrary.VB6OptionButton
    Public WithEvents opModTreiCap_002 As VBLibrary.VB6OptionButton
    Public opModTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opTpTreiCap_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_002 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_003 As VBLibrary.VB6OptionButton
    Public WithEvents opTpTreiCap_004 As VBLibrary.VB6OptionButton
    Public opTpTreiCap As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents txcodTreiCap As VBLibrary.VB6TextBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblCodTreiCap As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblCodInstr3 As VBLibrary.VB6Label
    Public WithEvents lblCodInstr2 As VBLibrary.VB6Label
    Public WithEvents lblCodInstr1 As VBLibrary.VB6Label
    'OBS: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CursoEdita))
		Me.txObservacao = New VBLibrary.VB6TextBox()
		Me.PL1 = New CRPLst80.PL()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.Label3 = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.Label29 = New VBLibrary.VB6Label()
		Me.Frame1 = New VBLibrary.VB6Frame()
		Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
		Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
		Me.txNroSeq = New VBLibrary.VB6TextBox()
		Me.txDenomCurso = New VBLibrary.VB6TextBox()
		Me.txArea = New VBLibrary.VB6TextBox()
		Me.txEntidade = New VBLibrary.VB6TextBox()
		Me.txCidade = New VBLibrary.VB6TextBox()
		Me.txEstado = New VBLibrary.VB6TextBox()
		Me.txPais = New VBLibrary.VB6TextBox()
		Me.txCargaHoraria = New VBLibrary.VB6TextBox()
		Me.cbSituacao = New VBLibrary.VB6ComboBox()
		Me.txDataInicio = New VBLibrary.VB6TextBox()
		Me.txDataTermino = New VBLibrary.VB6TextBox()
		Me.lblArea = New VBLibrary.VB6Label()
		Me.Label12 = New VBLibrary.VB6Label()
		Me.Label13 = New VBLibrary.VB6Label()
		Me.Label100 = New VBLibrary.VB6Label()
		Me.Label15 = New VBLibrary.VB6Label()
		Me.Label16 = New VBLibrary.VB6Label()
		Me.Label17 = New VBLibrary.VB6Label()
		Me.Label18 = New VBLibrary.VB6Label()
		Me.Label19 = New VBLibrary.VB6Label()
		Me.Label14 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		Me.Label2 = New VBLibrary.VB6Label()
		Me.txCodInstrutor3 = New VBLibrary.VB6TextBox()
		Me.cmdPlist_005 = New VBLibrary.VB6CommandButton()
		Me.txCodInstrutor2 = New VBLibrary.VB6TextBox()
		Me.cmdPlist_004 = New VBLibrary.VB6CommandButton()
		Me.txCodInstrutor1 = New VBLibrary.VB6TextBox()
		Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
		Me.Frame2 = New VBLibrary.VB6Frame()
		Me.frModTreiCap = New VBLibrary.VB6Frame()
		Me.opModTreiCap_001 = New VBLibrary.VB6OptionButton()
		Me.opModTreiCap_000 = New VBLibrary.VB6OptionButton()
		Me.opModTreiCap_002 = New VBLibrary.VB6OptionButton()
		Me.Frame3 = New VBLibrary.VB6Frame()
		Me.opTpTreiCap_000 = New VBLibrary.VB6OptionButton()
		Me.opTpTreiCap_001 = New VBLibrary.VB6OptionButton()
		Me.opTpTreiCap_002 = New VBLibrary.VB6OptionButton()
		Me.opTpTreiCap_003 = New VBLibrary.VB6OptionButton()
		Me.opTpTreiCap_004 = New VBLibrary.VB6OptionButton()
		Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
		Me.txcodTreiCap = New VBLibrary.VB6TextBox()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.lblCodTreiCap = New VBLibrary.VB6Label()
		Me.Label11 = New VBLibrary.VB6Label()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.Label10 = New VBLibrary.VB6Label()
		Me.lblCodInstr3 = New VBLibrary.VB6Label()
		Me.lblCodInstr2 = New VBLibrary.VB6Label()
		Me.lblCodInstr1 = New VBLibrary.VB6Label()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.frModTreiCap.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.SuspendLayout()
		'
		'txObservacao
		'
		Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txObservacao.Location = New System.Drawing.Point(8, 347)
		Me.txObservacao.Multiline = True
		Me.txObservacao.Name = "txObservacao"
		Me.txObservacao.ScrollBars = VBRUN.ScrollBarConstants.vbVertical
		Me.txObservacao.Size = New System.Drawing.Size(686, 75)
		Me.txObservacao.TabIndex = 30
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(499, 92)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 31
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(700, 39)
		Me.CRTBAR1.TabIndex = 29
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.Label3)
		Me.Picture1.Controls.Add(Me.Label5)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(700, 49)
		Me.Picture1.TabIndex = 26
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(16, 4)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(45, 13)
		Me.Label3.TabIndex = 27
		Me.Label3.Text = "Cursos"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(40, 24)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(328, 13)
		Me.Label5.TabIndex = 28
		Me.Label5.Text = "Permite a manutenção dos dados de Cursos realizados pela pessoa."
		'
		'Label29
		'
		Me.Label29.AutoSize = True
		Me.Label29.BackColor = System.Drawing.SystemColors.Control
		Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label29.Location = New System.Drawing.Point(8, 331)
		Me.Label29.Name = "Label29"
		Me.Label29.Size = New System.Drawing.Size(65, 13)
		Me.Label29.TabIndex = 23
		Me.Label29.Text = "Observação"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdPlist_000)
		Me.Frame1.Controls.Add(Me.cmdPlist_001)
		Me.Frame1.Controls.Add(Me.txNroSeq)
		Me.Frame1.Controls.Add(Me.txDenomCurso)
		Me.Frame1.Controls.Add(Me.PL1)
		Me.Frame1.Controls.Add(Me.txArea)
		Me.Frame1.Controls.Add(Me.txEntidade)
		Me.Frame1.Controls.Add(Me.txCidade)
		Me.Frame1.Controls.Add(Me.txEstado)
		Me.Frame1.Controls.Add(Me.txPais)
		Me.Frame1.Controls.Add(Me.txCargaHoraria)
		Me.Frame1.Controls.Add(Me.cbSituacao)
		Me.Frame1.Controls.Add(Me.txDataInicio)
		Me.Frame1.Controls.Add(Me.txDataTermino)
		Me.Frame1.Controls.Add(Me.lblArea)
		Me.Frame1.Controls.Add(Me.Label12)
		Me.Frame1.Controls.Add(Me.Label13)
		Me.Frame1.Controls.Add(Me.Label100)
		Me.Frame1.Controls.Add(Me.Label15)
		Me.Frame1.Controls.Add(Me.Label16)
		Me.Frame1.Controls.Add(Me.Label17)
		Me.Frame1.Controls.Add(Me.Label18)
		Me.Frame1.Controls.Add(Me.Label19)
		Me.Frame1.Controls.Add(Me.Label14)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 94)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(685, 149)
		Me.Frame1.TabIndex = 32
		Me.Frame1.TabStop = False
		'
		'cmdPlist_000
		'
		Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_000.DisabledPicture = CType(resources.GetObject("cmdPlist_000.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_000.Location = New System.Drawing.Point(640, 63)
		Me.cmdPlist_000.Name = "cmdPlist_000"
		Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
		Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_000.TabIndex = 19
		Me.cmdPlist_000.Text = "..."
		Me.cmdPlist_000.UseVisualStyleBackColor = False
		'
		'cmdPlist_001
		'
		Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_001.DisabledPicture = CType(resources.GetObject("cmdPlist_001.DisabledPicture"), System.Drawing.Image)
		Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_001.Location = New System.Drawing.Point(300, 91)
		Me.cmdPlist_001.Name = "cmdPlist_001"
		Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
		Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_001.TabIndex = 18
		Me.cmdPlist_001.Text = "..."
		Me.cmdPlist_001.UseVisualStyleBackColor = False
		'
		'txNroSeq
		'
		Me.txNroSeq.Enabled = False
		Me.txNroSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroSeq.Location = New System.Drawing.Point(8, 28)
		Me.txNroSeq.MaxLength = 8
		Me.txNroSeq.Name = "txNroSeq"
		Me.txNroSeq.Size = New System.Drawing.Size(57, 20)
		Me.txNroSeq.TabIndex = 17
		'
		'txDenomCurso
		'
		Me.txDenomCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDenomCurso.Location = New System.Drawing.Point(72, 28)
		Me.txDenomCurso.MaxLength = 70
		Me.txDenomCurso.Name = "txDenomCurso"
		Me.txDenomCurso.Size = New System.Drawing.Size(418, 20)
		Me.txDenomCurso.TabIndex = 16
		'
		'txArea
		'
		Me.txArea.Enabled = False
		Me.txArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txArea.Location = New System.Drawing.Point(244, 92)
		Me.txArea.Name = "txArea"
		Me.txArea.Size = New System.Drawing.Size(53, 20)
		Me.txArea.TabIndex = 15
		Me.txArea.TabStop = False
		'
		'txEntidade
		'
		Me.txEntidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEntidade.Location = New System.Drawing.Point(8, 64)
		Me.txEntidade.MaxLength = 70
		Me.txEntidade.Name = "txEntidade"
		Me.txEntidade.Size = New System.Drawing.Size(334, 20)
		Me.txEntidade.TabIndex = 14
		'
		'txCidade
		'
		Me.txCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCidade.Location = New System.Drawing.Point(356, 64)
		Me.txCidade.MaxLength = 30
		Me.txCidade.Name = "txCidade"
		Me.txCidade.Size = New System.Drawing.Size(231, 20)
		Me.txCidade.TabIndex = 13
		'
		'txEstado
		'
		Me.txEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txEstado.Location = New System.Drawing.Point(596, 64)
		Me.txEstado.Name = "txEstado"
		Me.txEstado.Size = New System.Drawing.Size(41, 20)
		Me.txEstado.TabIndex = 12
		'
		'txPais
		'
		Me.txPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txPais.Location = New System.Drawing.Point(36, 92)
		Me.txPais.MaxLength = 20
		Me.txPais.Name = "txPais"
		Me.txPais.Size = New System.Drawing.Size(163, 20)
		Me.txPais.TabIndex = 11
		'
		'txCargaHoraria
		'
		Me.txCargaHoraria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCargaHoraria.Location = New System.Drawing.Point(84, 120)
		Me.txCargaHoraria.MaxLength = 6
		Me.txCargaHoraria.Multiline = True
		Me.txCargaHoraria.Name = "txCargaHoraria"
		Me.txCargaHoraria.Size = New System.Drawing.Size(46, 19)
		Me.txCargaHoraria.TabIndex = 10
		Me.txCargaHoraria.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cbSituacao
		'
		Me.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cbSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cbSituacao.Location = New System.Drawing.Point(244, 120)
		Me.cbSituacao.Name = "cbSituacao"
		Me.cbSituacao.Size = New System.Drawing.Size(141, 21)
		Me.cbSituacao.Style = VBRUN.ComboBoxConstants.vbComboDropDownList
		Me.cbSituacao.TabIndex = 9
		'
		'txDataInicio
		'
		Me.txDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDataInicio.Location = New System.Drawing.Point(508, 28)
		Me.txDataInicio.MaxLength = 10
		Me.txDataInicio.Name = "txDataInicio"
		Me.txDataInicio.Size = New System.Drawing.Size(80, 20)
		Me.txDataInicio.TabIndex = 8
		'
		'txDataTermino
		'
		Me.txDataTermino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDataTermino.Location = New System.Drawing.Point(596, 28)
		Me.txDataTermino.MaxLength = 10
		Me.txDataTermino.Name = "txDataTermino"
		Me.txDataTermino.Size = New System.Drawing.Size(80, 20)
		Me.txDataTermino.TabIndex = 7
		'
		'lblArea
		'
		Me.lblArea.BackColor = System.Drawing.SystemColors.Control
		Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblArea.ForeColor = System.Drawing.Color.Blue
		Me.lblArea.Location = New System.Drawing.Point(324, 92)
		Me.lblArea.Name = "lblArea"
		Me.lblArea.Size = New System.Drawing.Size(237, 13)
		Me.lblArea.TabIndex = 31
		Me.lblArea.Text = "Area"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(8, 12)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(58, 13)
		Me.Label12.TabIndex = 30
		Me.Label12.Text = "Sequência"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(72, 12)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(73, 13)
		Me.Label13.TabIndex = 29
		Me.Label13.Text = "Denominação"
		'
		'Label100
		'
		Me.Label100.AutoSize = True
		Me.Label100.BackColor = System.Drawing.SystemColors.Control
		Me.Label100.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label100.Location = New System.Drawing.Point(216, 92)
		Me.Label100.Name = "Label100"
		Me.Label100.Size = New System.Drawing.Size(29, 13)
		Me.Label100.TabIndex = 28
		Me.Label100.Text = "Área"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(8, 50)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(49, 13)
		Me.Label15.TabIndex = 27
		Me.Label15.Text = "Entidade"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(355, 50)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(40, 13)
		Me.Label16.TabIndex = 26
		Me.Label16.Text = "Cidade"
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(596, 49)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(40, 13)
		Me.Label17.TabIndex = 25
		Me.Label17.Text = "Estado"
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(8, 92)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(29, 13)
		Me.Label18.TabIndex = 24
		Me.Label18.Text = "País"
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(508, 12)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(60, 13)
		Me.Label19.TabIndex = 23
		Me.Label19.Text = "Data Início"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(12, 120)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(72, 13)
		Me.Label14.TabIndex = 22
		Me.Label14.Text = "Carga Horária"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(596, 12)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(71, 13)
		Me.Label1.TabIndex = 21
		Me.Label1.Text = "Data Término"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(196, 120)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(49, 13)
		Me.Label2.TabIndex = 20
		Me.Label2.Text = "Situação"
		'
		'txCodInstrutor3
		'
		Me.txCodInstrutor3.Enabled = False
		Me.txCodInstrutor3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodInstrutor3.Location = New System.Drawing.Point(394, 307)
		Me.txCodInstrutor3.MaxLength = 10
		Me.txCodInstrutor3.Name = "txCodInstrutor3"
		Me.txCodInstrutor3.Size = New System.Drawing.Size(107, 20)
		Me.txCodInstrutor3.TabIndex = 68
		Me.txCodInstrutor3.Visible = False
		'
		'cmdPlist_005
		'
		Me.cmdPlist_005.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_005.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_005.Location = New System.Drawing.Point(505, 306)
		Me.cmdPlist_005.Name = "cmdPlist_005"
		Me.cmdPlist_005.Picture = CType(resources.GetObject("cmdPlist_005.Picture"), System.Drawing.Image)
		Me.cmdPlist_005.Size = New System.Drawing.Size(27, 22)
		Me.cmdPlist_005.TabIndex = 67
		Me.cmdPlist_005.Text = "..."
		Me.cmdPlist_005.UseVisualStyleBackColor = False
		Me.cmdPlist_005.Visible = False
		'
		'txCodInstrutor2
		'
		Me.txCodInstrutor2.Enabled = False
		Me.txCodInstrutor2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodInstrutor2.Location = New System.Drawing.Point(394, 283)
		Me.txCodInstrutor2.MaxLength = 10
		Me.txCodInstrutor2.Name = "txCodInstrutor2"
		Me.txCodInstrutor2.Size = New System.Drawing.Size(107, 20)
		Me.txCodInstrutor2.TabIndex = 65
		Me.txCodInstrutor2.Visible = False
		'
		'cmdPlist_004
		'
		Me.cmdPlist_004.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_004.Location = New System.Drawing.Point(505, 282)
		Me.cmdPlist_004.Name = "cmdPlist_004"
		Me.cmdPlist_004.Picture = CType(resources.GetObject("cmdPlist_004.Picture"), System.Drawing.Image)
		Me.cmdPlist_004.Size = New System.Drawing.Size(27, 22)
		Me.cmdPlist_004.TabIndex = 64
		Me.cmdPlist_004.Text = "..."
		Me.cmdPlist_004.UseVisualStyleBackColor = False
		Me.cmdPlist_004.Visible = False
		'
		'txCodInstrutor1
		'
		Me.txCodInstrutor1.Enabled = False
		Me.txCodInstrutor1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodInstrutor1.Location = New System.Drawing.Point(394, 259)
		Me.txCodInstrutor1.MaxLength = 10
		Me.txCodInstrutor1.Name = "txCodInstrutor1"
		Me.txCodInstrutor1.Size = New System.Drawing.Size(107, 20)
		Me.txCodInstrutor1.TabIndex = 62
		Me.txCodInstrutor1.Visible = False
		'
		'cmdPlist_003
		'
		Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_003.Location = New System.Drawing.Point(505, 258)
		Me.cmdPlist_003.Name = "cmdPlist_003"
		Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
		Me.cmdPlist_003.Size = New System.Drawing.Size(27, 22)
		Me.cmdPlist_003.TabIndex = 61
		Me.cmdPlist_003.Text = "..."
		Me.cmdPlist_003.UseVisualStyleBackColor = False
		Me.cmdPlist_003.Visible = False
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.lblCodTreiCap)
		Me.Frame2.Controls.Add(Me.cmdPlist_002)
		Me.Frame2.Controls.Add(Me.txcodTreiCap)
		Me.Frame2.Controls.Add(Me.Label6)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.Controls.Add(Me.frModTreiCap)
		Me.Frame2.Controls.Add(Me.Frame3)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 247)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(685, 81)
		Me.Frame2.TabIndex = 60
		Me.Frame2.TabStop = False
		'
		'frModTreiCap
		'
		Me.frModTreiCap.BackColor = System.Drawing.SystemColors.Control
		Me.frModTreiCap.Controls.Add(Me.opModTreiCap_000)
		Me.frModTreiCap.Controls.Add(Me.opModTreiCap_002)
		Me.frModTreiCap.Controls.Add(Me.opModTreiCap_001)
		Me.frModTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frModTreiCap.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frModTreiCap.Location = New System.Drawing.Point(342, 16)
		Me.frModTreiCap.Name = "frModTreiCap"
		Me.frModTreiCap.Size = New System.Drawing.Size(309, 22)
		Me.frModTreiCap.TabIndex = 41
		Me.frModTreiCap.TabStop = False
		Me.frModTreiCap.Text = "Modalidade Treinamento/Capacitação"
		Me.frModTreiCap.Visible = False
		'
		'opModTreiCap_001
		'
		Me.opModTreiCap_001.BackColor = System.Drawing.SystemColors.Control
		Me.opModTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opModTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opModTreiCap_001.Location = New System.Drawing.Point(88, 16)
		Me.opModTreiCap_001.Name = "opModTreiCap_001"
		Me.opModTreiCap_001.Size = New System.Drawing.Size(161, 18)
		Me.opModTreiCap_001.TabIndex = 44
		Me.opModTreiCap_001.TabStop = True
		Me.opModTreiCap_001.Text = "Educação a Distância (EaD)"
		Me.opModTreiCap_001.UseVisualStyleBackColor = False
		'
		'opModTreiCap_000
		'
		Me.opModTreiCap_000.BackColor = System.Drawing.SystemColors.Control
		Me.opModTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opModTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opModTreiCap_000.Location = New System.Drawing.Point(8, 16)
		Me.opModTreiCap_000.Name = "opModTreiCap_000"
		Me.opModTreiCap_000.Size = New System.Drawing.Size(73, 18)
		Me.opModTreiCap_000.TabIndex = 43
		Me.opModTreiCap_000.TabStop = True
		Me.opModTreiCap_000.Text = "Presencial"
		Me.opModTreiCap_000.UseVisualStyleBackColor = False
		'
		'opModTreiCap_002
		'
		Me.opModTreiCap_002.BackColor = System.Drawing.SystemColors.Control
		Me.opModTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opModTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opModTreiCap_002.Location = New System.Drawing.Point(249, 16)
		Me.opModTreiCap_002.Name = "opModTreiCap_002"
		Me.opModTreiCap_002.Size = New System.Drawing.Size(56, 18)
		Me.opModTreiCap_002.TabIndex = 42
		Me.opModTreiCap_002.TabStop = True
		Me.opModTreiCap_002.Text = "Mista"
		Me.opModTreiCap_002.UseVisualStyleBackColor = False
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.opTpTreiCap_000)
		Me.Frame3.Controls.Add(Me.opTpTreiCap_001)
		Me.Frame3.Controls.Add(Me.opTpTreiCap_002)
		Me.Frame3.Controls.Add(Me.opTpTreiCap_003)
		Me.Frame3.Controls.Add(Me.opTpTreiCap_004)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(324, 13)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(353, 22)
		Me.Frame3.TabIndex = 35
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Tipo Treinamento/Capacitação"
		Me.Frame3.Visible = False
		'
		'opTpTreiCap_000
		'
		Me.opTpTreiCap_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTpTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpTreiCap_000.Location = New System.Drawing.Point(8, 16)
		Me.opTpTreiCap_000.Name = "opTpTreiCap_000"
		Me.opTpTreiCap_000.Size = New System.Drawing.Size(53, 18)
		Me.opTpTreiCap_000.TabIndex = 40
		Me.opTpTreiCap_000.TabStop = True
		Me.opTpTreiCap_000.Text = "Inicial"
		Me.opTpTreiCap_000.UseVisualStyleBackColor = False
		'
		'opTpTreiCap_001
		'
		Me.opTpTreiCap_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTpTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpTreiCap_001.Location = New System.Drawing.Point(64, 16)
		Me.opTpTreiCap_001.Name = "opTpTreiCap_001"
		Me.opTpTreiCap_001.Size = New System.Drawing.Size(73, 18)
		Me.opTpTreiCap_001.TabIndex = 39
		Me.opTpTreiCap_001.TabStop = True
		Me.opTpTreiCap_001.Text = "Periódico"
		Me.opTpTreiCap_001.UseVisualStyleBackColor = False
		'
		'opTpTreiCap_002
		'
		Me.opTpTreiCap_002.BackColor = System.Drawing.SystemColors.Control
		Me.opTpTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpTreiCap_002.Location = New System.Drawing.Point(138, 16)
		Me.opTpTreiCap_002.Name = "opTpTreiCap_002"
		Me.opTpTreiCap_002.Size = New System.Drawing.Size(81, 18)
		Me.opTpTreiCap_002.TabIndex = 38
		Me.opTpTreiCap_002.TabStop = True
		Me.opTpTreiCap_002.Text = "Reciclagem"
		Me.opTpTreiCap_002.UseVisualStyleBackColor = False
		'
		'opTpTreiCap_003
		'
		Me.opTpTreiCap_003.BackColor = System.Drawing.SystemColors.Control
		Me.opTpTreiCap_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpTreiCap_003.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpTreiCap_003.Location = New System.Drawing.Point(222, 16)
		Me.opTpTreiCap_003.Name = "opTpTreiCap_003"
		Me.opTpTreiCap_003.Size = New System.Drawing.Size(65, 18)
		Me.opTpTreiCap_003.TabIndex = 37
		Me.opTpTreiCap_003.TabStop = True
		Me.opTpTreiCap_003.Text = "Eventual"
		Me.opTpTreiCap_003.UseVisualStyleBackColor = False
		'
		'opTpTreiCap_004
		'
		Me.opTpTreiCap_004.BackColor = System.Drawing.SystemColors.Control
		Me.opTpTreiCap_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTpTreiCap_004.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTpTreiCap_004.Location = New System.Drawing.Point(294, 16)
		Me.opTpTreiCap_004.Name = "opTpTreiCap_004"
		Me.opTpTreiCap_004.Size = New System.Drawing.Size(53, 18)
		Me.opTpTreiCap_004.TabIndex = 36
		Me.opTpTreiCap_004.TabStop = True
		Me.opTpTreiCap_004.Text = "Outros"
		Me.opTpTreiCap_004.UseVisualStyleBackColor = False
		'
		'cmdPlist_002
		'
		Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist_002.Location = New System.Drawing.Point(200, 16)
		Me.cmdPlist_002.Name = "cmdPlist_002"
		Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
		Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist_002.TabIndex = 34
		Me.cmdPlist_002.Text = "..."
		Me.cmdPlist_002.UseVisualStyleBackColor = False
		'
		'txcodTreiCap
		'
		Me.txcodTreiCap.Enabled = False
		Me.txcodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txcodTreiCap.Location = New System.Drawing.Point(92, 17)
		Me.txcodTreiCap.MaxLength = 10
		Me.txcodTreiCap.Name = "txcodTreiCap"
		Me.txcodTreiCap.Size = New System.Drawing.Size(104, 20)
		Me.txcodTreiCap.TabIndex = 33
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(4, 18)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(88, 13)
		Me.Label6.TabIndex = 47
		Me.Label6.Text = "Cód.Treinamento"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Blue
		Me.Label4.Location = New System.Drawing.Point(230, 22)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(48, 13)
		Me.Label4.TabIndex = 46
		Me.Label4.Text = "(eSocial)"
		'
		'lblCodTreiCap
		'
		Me.lblCodTreiCap.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodTreiCap.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblCodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodTreiCap.ForeColor = System.Drawing.Color.Blue
		Me.lblCodTreiCap.Location = New System.Drawing.Point(4, 42)
		Me.lblCodTreiCap.Name = "lblCodTreiCap"
		Me.lblCodTreiCap.Size = New System.Drawing.Size(673, 31)
		Me.lblCodTreiCap.TabIndex = 45
		Me.lblCodTreiCap.Text = "lblCodTreiCap"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(336, 307)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(54, 13)
		Me.Label11.TabIndex = 72
		Me.Label11.Text = "Instrutor 3"
		Me.Label11.Visible = False
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(336, 283)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(54, 13)
		Me.Label7.TabIndex = 71
		Me.Label7.Text = "Instrutor 2"
		Me.Label7.Visible = False
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(336, 259)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(54, 13)
		Me.Label10.TabIndex = 70
		Me.Label10.Text = "Instrutor 1"
		Me.Label10.Visible = False
		'
		'lblCodInstr3
		'
		Me.lblCodInstr3.AutoSize = True
		Me.lblCodInstr3.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodInstr3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblCodInstr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodInstr3.ForeColor = System.Drawing.Color.Blue
		Me.lblCodInstr3.Location = New System.Drawing.Point(540, 311)
		Me.lblCodInstr3.Name = "lblCodInstr3"
		Me.lblCodInstr3.Size = New System.Drawing.Size(62, 13)
		Me.lblCodInstr3.TabIndex = 69
		Me.lblCodInstr3.Text = "lblCodInstr3"
		Me.lblCodInstr3.Visible = False
		'
		'lblCodInstr2
		'
		Me.lblCodInstr2.AutoSize = True
		Me.lblCodInstr2.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodInstr2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblCodInstr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodInstr2.ForeColor = System.Drawing.Color.Blue
		Me.lblCodInstr2.Location = New System.Drawing.Point(540, 287)
		Me.lblCodInstr2.Name = "lblCodInstr2"
		Me.lblCodInstr2.Size = New System.Drawing.Size(62, 13)
		Me.lblCodInstr2.TabIndex = 66
		Me.lblCodInstr2.Text = "lblCodInstr2"
		Me.lblCodInstr2.Visible = False
		'
		'lblCodInstr1
		'
		Me.lblCodInstr1.AutoSize = True
		Me.lblCodInstr1.BackColor = System.Drawing.SystemColors.Control
		Me.lblCodInstr1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.lblCodInstr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCodInstr1.ForeColor = System.Drawing.Color.Blue
		Me.lblCodInstr1.Location = New System.Drawing.Point(540, 263)
		Me.lblCodInstr1.Name = "lblCodInstr1"
		Me.lblCodInstr1.Size = New System.Drawing.Size(62, 13)
		Me.lblCodInstr1.TabIndex = 63
		Me.lblCodInstr1.Text = "lblCodInstr1"
		Me.lblCodInstr1.Visible = False
		'
		'f77CursoEdita
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(700, 429)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.txCodInstrutor3)
		Me.Controls.Add(Me.cmdPlist_005)
		Me.Controls.Add(Me.txCodInstrutor2)
		Me.Controls.Add(Me.cmdPlist_004)
		Me.Controls.Add(Me.txCodInstrutor1)
		Me.Controls.Add(Me.cmdPlist_003)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.lblCodInstr3)
		Me.Controls.Add(Me.lblCodInstr2)
		Me.Controls.Add(Me.lblCodInstr1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.txObservacao)
		Me.Controls.Add(Me.Label29)
		Me.HelpContextID = 100102000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(447, 111)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f77CursoEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Currículo"
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.frModTreiCap.ResumeLayout(False)
		Me.Frame3.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
