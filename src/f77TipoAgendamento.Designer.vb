<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TipoAgendamento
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

    'Control array "opAgHora" support
    Public opAgHora As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'Control array "opAgDia" support
    Public opAgDia As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TipoAgendamento))
        Me.TxEnderecoGrid = New VBLibrary.VB6TextBox
        Me.cbFilial = New VBLibrary.VB6ComboBox
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opAgHora_001 = New VBLibrary.VB6OptionButton
        Me.opAgHora_000 = New VBLibrary.VB6OptionButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.opAgDia_001 = New VBLibrary.VB6OptionButton
        Me.opAgDia_000 = New VBLibrary.VB6OptionButton
        Me.txNroAgHora = New VBLibrary.VB6TextBox
        Me.txNroAgDia = New VBLibrary.VB6TextBox
        Me.txEndereco = New VBLibrary.VB6TextBox
        Me.chkSuspensao = New VBLibrary.VB6CheckBox
        Me.txTipo = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label28 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.grTipo = New VBLibrary.VB6MSFlexGrid
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.grTipo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TxEnderecoGrid
        '
        Me.TxEnderecoGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxEnderecoGrid.Location = New System.Drawing.Point(9, 425)
        Me.TxEnderecoGrid.MaxLength = 500
        Me.TxEnderecoGrid.Multiline = True
        Me.TxEnderecoGrid.Name = "TxEnderecoGrid"
        Me.TxEnderecoGrid.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.TxEnderecoGrid.Size = New System.Drawing.Size(733, 63)
        Me.TxEnderecoGrid.TabIndex = 25
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(39, 100)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(537, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 23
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
        Me.Picture1.Size = New System.Drawing.Size(751, 49)
        Me.Picture1.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Tipos de Agendamento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(36, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Cadastro de tipos de agendamento."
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
        Me.CRTBAR1.Size = New System.Drawing.Size(751, 39)
        Me.CRTBAR1.TabIndex = 10
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.Frame2)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.txNroAgHora)
        Me.frEdicao.Controls.Add(Me.txNroAgDia)
        Me.frEdicao.Controls.Add(Me.txEndereco)
        Me.frEdicao.Controls.Add(Me.chkSuspensao)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label28)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(114, 141)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(533, 252)
        Me.frEdicao.TabIndex = 7
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Visible = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opAgHora_001)
        Me.Frame2.Controls.Add(Me.opAgHora_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(197, 205)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(317, 38)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Ação para o Nro. Máximo de Agendamentos Hora"
        '
        'opAgHora_001
        '
        Me.opAgHora_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAgHora_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAgHora_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAgHora_001.Location = New System.Drawing.Point(168, 16)
        Me.opAgHora_001.Name = "opAgHora_001"
        Me.opAgHora_001.Size = New System.Drawing.Size(117, 17)
        Me.opAgHora_001.TabIndex = 22
        Me.opAgHora_001.TabStop = True
        Me.opAgHora_001.Text = "Alertar e Restringir"
        Me.opAgHora_001.UseVisualStyleBackColor = False
        '
        'opAgHora_000
        '
        Me.opAgHora_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAgHora_000.Checked = True
        Me.opAgHora_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAgHora_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAgHora_000.Location = New System.Drawing.Point(20, 16)
        Me.opAgHora_000.Name = "opAgHora_000"
        Me.opAgHora_000.Size = New System.Drawing.Size(121, 17)
        Me.opAgHora_000.TabIndex = 21
        Me.opAgHora_000.TabStop = True
        Me.opAgHora_000.Text = "Alertar e Liberar"
        Me.opAgHora_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opAgDia_001)
        Me.Frame1.Controls.Add(Me.opAgDia_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(197, 160)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(317, 39)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Ação para o Nro. Máximo de Agendamentos Dia"
        '
        'opAgDia_001
        '
        Me.opAgDia_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAgDia_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAgDia_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAgDia_001.Location = New System.Drawing.Point(172, 16)
        Me.opAgDia_001.Name = "opAgDia_001"
        Me.opAgDia_001.Size = New System.Drawing.Size(117, 17)
        Me.opAgDia_001.TabIndex = 20
        Me.opAgDia_001.TabStop = True
        Me.opAgDia_001.Text = "Alertar e Restringir"
        Me.opAgDia_001.UseVisualStyleBackColor = False
        '
        'opAgDia_000
        '
        Me.opAgDia_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAgDia_000.Checked = True
        Me.opAgDia_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAgDia_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAgDia_000.Location = New System.Drawing.Point(16, 16)
        Me.opAgDia_000.Name = "opAgDia_000"
        Me.opAgDia_000.Size = New System.Drawing.Size(121, 17)
        Me.opAgDia_000.TabIndex = 19
        Me.opAgDia_000.TabStop = True
        Me.opAgDia_000.Text = "Alertar e Liberar"
        Me.opAgDia_000.UseVisualStyleBackColor = False
        '
        'txNroAgHora
        '
        Me.txNroAgHora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroAgHora.Location = New System.Drawing.Point(109, 208)
        Me.txNroAgHora.MaxLength = 3
        Me.txNroAgHora.Name = "txNroAgHora"
        Me.txNroAgHora.Size = New System.Drawing.Size(48, 20)
        Me.txNroAgHora.TabIndex = 4
        Me.txNroAgHora.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txNroAgDia
        '
        Me.txNroAgDia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroAgDia.Location = New System.Drawing.Point(109, 168)
        Me.txNroAgDia.MaxLength = 3
        Me.txNroAgDia.Name = "txNroAgDia"
        Me.txNroAgDia.Size = New System.Drawing.Size(48, 20)
        Me.txNroAgDia.TabIndex = 3
        Me.txNroAgDia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txEndereco
        '
        Me.txEndereco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEndereco.Location = New System.Drawing.Point(109, 76)
        Me.txEndereco.MaxLength = 500
        Me.txEndereco.Multiline = True
        Me.txEndereco.Name = "txEndereco"
        Me.txEndereco.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txEndereco.Size = New System.Drawing.Size(406, 79)
        Me.txEndereco.TabIndex = 2
        '
        'chkSuspensao
        '
        Me.chkSuspensao.BackColor = System.Drawing.SystemColors.Control
        Me.chkSuspensao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSuspensao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSuspensao.Location = New System.Drawing.Point(257, 24)
        Me.chkSuspensao.Name = "chkSuspensao"
        Me.chkSuspensao.Size = New System.Drawing.Size(190, 17)
        Me.chkSuspensao.TabIndex = 5
        Me.chkSuspensao.Text = "Desabilitado/Inativo"
        Me.chkSuspensao.UseVisualStyleBackColor = False
        '
        'txTipo
        '
        Me.txTipo.Enabled = False
        Me.txTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipo.Location = New System.Drawing.Point(109, 20)
        Me.txTipo.MaxLength = 10
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Size = New System.Drawing.Size(80, 20)
        Me.txTipo.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(109, 48)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(401, 20)
        Me.txDenom.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(15, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Nro. Agend. Hora"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(22, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Nro. Agend. Dia"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(53, 79)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(53, 13)
        Me.Label28.TabIndex = 14
        Me.Label28.Text = "Endereço"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(66, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Código"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(33, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Denominação"
        '
        'grTipo
        '
        Me.grTipo.AllowBigSelection = False
        Me.grTipo.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grTipo.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grTipo.BackColorBkg = System.Drawing.Color.Empty
        Me.grTipo.BackColorFixed = System.Drawing.Color.Empty
        Me.grTipo.BackColorSel = System.Drawing.Color.Empty
        Me.grTipo.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grTipo.FixedCols = 0
        Me.grTipo.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grTipo.ForeColorFixed = System.Drawing.Color.Empty
        Me.grTipo.ForeColorSel = System.Drawing.Color.Red
        Me.grTipo.FormatString = Nothing
        Me.grTipo.GridColor = System.Drawing.Color.Empty
        Me.grTipo.GridColorFixed = System.Drawing.Color.Empty
        Me.grTipo.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grTipo.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grTipo.GridLineWidth = CShort(0)
        Me.grTipo.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grTipo.Location = New System.Drawing.Point(9, 128)
        Me.grTipo.Name = "grTipo"
        Me.grTipo.Redraw = False
        Me.grTipo.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grTipo.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grTipo.Size = New System.Drawing.Size(733, 277)
        Me.grTipo.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(7, 409)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "Endereço"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 103)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Filial"
        '
        'f77TipoAgendamento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(751, 500)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TxEnderecoGrid)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.grTipo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.HelpContextID = 40109000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TipoAgendamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cadastro de Tipos de Agendamento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.grTipo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TxEnderecoGrid As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opAgHora_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAgHora_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opAgDia_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAgDia_000 As VBLibrary.VB6OptionButton
    Public WithEvents txNroAgHora As VBLibrary.VB6TextBox
    Public WithEvents txNroAgDia As VBLibrary.VB6TextBox
    Public WithEvents txEndereco As VBLibrary.VB6TextBox
    Public WithEvents chkSuspensao As VBLibrary.VB6CheckBox
    Public WithEvents txTipo As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents grTipo As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
End Class
