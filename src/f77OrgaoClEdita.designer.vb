<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77OrgaoClEdita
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
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77OrgaoClEdita))
        Me.cmdAtualizaCadastro = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
        Me.txEstado = New VBLibrary.VB6TextBox()
        Me.frmTransferencia = New VBLibrary.VB6Frame()
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
        Me.txEstadoTrans = New VBLibrary.VB6TextBox()
        Me.chkTransferencia = New VBLibrary.VB6CheckBox()
        Me.frmAprovacao = New VBLibrary.VB6Frame()
        Me.optRetornado = New VBLibrary.VB6OptionButton()
        Me.optPendente = New VBLibrary.VB6OptionButton()
        Me.optAprovado = New VBLibrary.VB6OptionButton()
        Me.txtObservacao = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.txRegistro = New VBLibrary.VB6TextBox()
        Me.txSigla = New VBLibrary.VB6TextBox()
        Me.txConselho = New VBLibrary.VB6TextBox()
        Me.txNroSeq = New VBLibrary.VB6TextBox()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txEmissao = New VBLibrary.VB6MaskEdBox()
        Me.txValidade = New VBLibrary.VB6MaskEdBox()
        Me.txAtualizacao = New VBLibrary.VB6MaskEdBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblEstTra = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frmTransferencia.SuspendLayout()
        Me.frmAprovacao.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAtualizaCadastro
        '
        Me.cmdAtualizaCadastro.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtualizaCadastro.Enabled = False
        Me.cmdAtualizaCadastro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtualizaCadastro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtualizaCadastro.Location = New System.Drawing.Point(269, 461)
        Me.cmdAtualizaCadastro.Name = "cmdAtualizaCadastro"
        Me.cmdAtualizaCadastro.Size = New System.Drawing.Size(201, 23)
        Me.cmdAtualizaCadastro.TabIndex = 32
        Me.cmdAtualizaCadastro.Text = "Atualiza Cadastro Pessoal"
        Me.ToolTip1.SetToolTip(Me.cmdAtualizaCadastro, "O acionamento deste botão do comando transporta o presente conselho profissional " & _
                "para os campos correspondentes do cadastro de pessoal.")
        Me.cmdAtualizaCadastro.UseVisualStyleBackColor = False
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.DisabledPicture = CType(resources.GetObject("cmdPlist_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(192, 183)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 4
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'txEstado
        '
        Me.txEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstado.Location = New System.Drawing.Point(154, 184)
        Me.txEstado.MaxLength = 2
        Me.txEstado.Name = "txEstado"
        Me.txEstado.Size = New System.Drawing.Size(33, 20)
        Me.txEstado.TabIndex = 3
        '
        'frmTransferencia
        '
        Me.frmTransferencia.BackColor = System.Drawing.SystemColors.Control
        Me.frmTransferencia.Controls.Add(Me.cmdPlist_002)
        Me.frmTransferencia.Controls.Add(Me.txEstadoTrans)
        Me.frmTransferencia.Controls.Add(Me.chkTransferencia)
        Me.frmTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmTransferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmTransferencia.Location = New System.Drawing.Point(8, 272)
        Me.frmTransferencia.Name = "frmTransferencia"
        Me.frmTransferencia.Size = New System.Drawing.Size(129, 49)
        Me.frmTransferencia.TabIndex = 28
        Me.frmTransferencia.TabStop = False
        Me.frmTransferencia.Text = "Transferência"
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.DisabledPicture = CType(resources.GetObject("cmdPlist_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(102, 19)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 9
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'txEstadoTrans
        '
        Me.txEstadoTrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstadoTrans.Location = New System.Drawing.Point(66, 20)
        Me.txEstadoTrans.MaxLength = 2
        Me.txEstadoTrans.Name = "txEstadoTrans"
        Me.txEstadoTrans.Size = New System.Drawing.Size(33, 20)
        Me.txEstadoTrans.TabIndex = 8
        '
        'chkTransferencia
        '
        Me.chkTransferencia.BackColor = System.Drawing.SystemColors.Control
        Me.chkTransferencia.Checked = True
        Me.chkTransferencia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTransferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTransferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTransferencia.Location = New System.Drawing.Point(8, 21)
        Me.chkTransferencia.Name = "chkTransferencia"
        Me.chkTransferencia.Size = New System.Drawing.Size(61, 16)
        Me.chkTransferencia.TabIndex = 7
        Me.chkTransferencia.Text = "Estado"
        Me.chkTransferencia.UseVisualStyleBackColor = False
        '
        'frmAprovacao
        '
        Me.frmAprovacao.BackColor = System.Drawing.SystemColors.Control
        Me.frmAprovacao.Controls.Add(Me.optRetornado)
        Me.frmAprovacao.Controls.Add(Me.optPendente)
        Me.frmAprovacao.Controls.Add(Me.optAprovado)
        Me.frmAprovacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmAprovacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmAprovacao.Location = New System.Drawing.Point(144, 272)
        Me.frmAprovacao.Name = "frmAprovacao"
        Me.frmAprovacao.Size = New System.Drawing.Size(325, 49)
        Me.frmAprovacao.TabIndex = 25
        Me.frmAprovacao.TabStop = False
        Me.frmAprovacao.Text = "Aprovação"
        '
        'optRetornado
        '
        Me.optRetornado.BackColor = System.Drawing.SystemColors.Control
        Me.optRetornado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRetornado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRetornado.Location = New System.Drawing.Point(182, 24)
        Me.optRetornado.Name = "optRetornado"
        Me.optRetornado.Size = New System.Drawing.Size(134, 18)
        Me.optRetornado.TabIndex = 12
        Me.optRetornado.TabStop = True
        Me.optRetornado.Text = "Retornado para ajuste"
        Me.optRetornado.UseVisualStyleBackColor = False
        '
        'optPendente
        '
        Me.optPendente.BackColor = System.Drawing.SystemColors.Control
        Me.optPendente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPendente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optPendente.Location = New System.Drawing.Point(92, 24)
        Me.optPendente.Name = "optPendente"
        Me.optPendente.Size = New System.Drawing.Size(86, 16)
        Me.optPendente.TabIndex = 11
        Me.optPendente.TabStop = True
        Me.optPendente.Text = "Pendente"
        Me.optPendente.UseVisualStyleBackColor = False
        '
        'optAprovado
        '
        Me.optAprovado.BackColor = System.Drawing.SystemColors.Control
        Me.optAprovado.Checked = True
        Me.optAprovado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAprovado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAprovado.Location = New System.Drawing.Point(8, 24)
        Me.optAprovado.Name = "optAprovado"
        Me.optAprovado.Size = New System.Drawing.Size(87, 16)
        Me.optAprovado.TabIndex = 10
        Me.optAprovado.TabStop = True
        Me.optAprovado.Text = "Aprovado"
        Me.optAprovado.UseVisualStyleBackColor = False
        '
        'txtObservacao
        '
        Me.txtObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(9, 340)
        Me.txtObservacao.MaxLength = 999
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtObservacao.Size = New System.Drawing.Size(460, 113)
        Me.txtObservacao.TabIndex = 13
        Me.txtObservacao.Text = "Text1"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(448, 4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 33
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(478, 39)
        Me.CRTBAR1.TabIndex = 24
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
        Me.Picture1.Size = New System.Drawing.Size(478, 49)
        Me.Picture1.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Conselho Profissional"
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
        Me.Label5.Size = New System.Drawing.Size(185, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Manutenção do Conselho Profissional"
        '
        'txRegistro
        '
        Me.txRegistro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRegistro.Location = New System.Drawing.Point(8, 184)
        Me.txRegistro.MaxLength = 20
        Me.txRegistro.Multiline = True
        Me.txRegistro.Name = "txRegistro"
        Me.txRegistro.Size = New System.Drawing.Size(142, 19)
        Me.txRegistro.TabIndex = 2
        '
        'txSigla
        '
        Me.txSigla.Enabled = False
        Me.txSigla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSigla.Location = New System.Drawing.Point(8, 144)
        Me.txSigla.MaxLength = 10
        Me.txSigla.Name = "txSigla"
        Me.txSigla.Size = New System.Drawing.Size(73, 20)
        Me.txSigla.TabIndex = 14
        '
        'txConselho
        '
        Me.txConselho.Enabled = False
        Me.txConselho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txConselho.Location = New System.Drawing.Point(88, 144)
        Me.txConselho.MaxLength = 100
        Me.txConselho.Name = "txConselho"
        Me.txConselho.ReadOnly = True
        Me.txConselho.Size = New System.Drawing.Size(353, 20)
        Me.txConselho.TabIndex = 15
        '
        'txNroSeq
        '
        Me.txNroSeq.Enabled = False
        Me.txNroSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeq.Location = New System.Drawing.Point(8, 104)
        Me.txNroSeq.MaxLength = 5
        Me.txNroSeq.Name = "txNroSeq"
        Me.txNroSeq.Size = New System.Drawing.Size(73, 20)
        Me.txNroSeq.TabIndex = 0
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.DisabledPicture = CType(resources.GetObject("cmdPlist_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(445, 143)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 1
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txEmissao
        '
        Me.txEmissao.AllowPromptAsInput = False
        Me.txEmissao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txEmissao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txEmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEmissao.HidePromptOnLeave = True
        Me.txEmissao.Location = New System.Drawing.Point(8, 224)
        Me.txEmissao.Mask = "##/##/####"
        Me.txEmissao.Name = "txEmissao"
        Me.txEmissao.ResetOnPrompt = False
        Me.txEmissao.ResetOnSpace = False
        Me.txEmissao.Size = New System.Drawing.Size(83, 20)
        Me.txEmissao.TabIndex = 5
        Me.txEmissao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txValidade
        '
        Me.txValidade.AllowPromptAsInput = False
        Me.txValidade.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txValidade.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValidade.HidePromptOnLeave = True
        Me.txValidade.Location = New System.Drawing.Point(100, 224)
        Me.txValidade.Mask = "##/##/####"
        Me.txValidade.Name = "txValidade"
        Me.txValidade.ResetOnPrompt = False
        Me.txValidade.ResetOnSpace = False
        Me.txValidade.Size = New System.Drawing.Size(87, 20)
        Me.txValidade.TabIndex = 6
        Me.txValidade.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txAtualizacao
        '
        Me.txAtualizacao.AllowPromptAsInput = False
        Me.txAtualizacao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txAtualizacao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txAtualizacao.Enabled = False
        Me.txAtualizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAtualizacao.HidePromptOnLeave = True
        Me.txAtualizacao.Location = New System.Drawing.Point(88, 104)
        Me.txAtualizacao.Mask = "##/##/####"
        Me.txAtualizacao.Name = "txAtualizacao"
        Me.txAtualizacao.ResetOnPrompt = False
        Me.txAtualizacao.ResetOnSpace = False
        Me.txAtualizacao.Size = New System.Drawing.Size(83, 20)
        Me.txAtualizacao.TabIndex = 30
        Me.txAtualizacao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(151, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Estado"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(97, 208)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Data Validade"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(85, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Data Atualização"
        '
        'lblEstTra
        '
        Me.lblEstTra.AutoSize = True
        Me.lblEstTra.BackColor = System.Drawing.SystemColors.Control
        Me.lblEstTra.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEstTra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstTra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEstTra.Location = New System.Drawing.Point(5, 168)
        Me.lblEstTra.Name = "lblEstTra"
        Me.lblEstTra.Size = New System.Drawing.Size(101, 13)
        Me.lblEstTra.TabIndex = 26
        Me.lblEstTra.Text = "Número do Registro"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 208)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Data Emissão"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(7, 324)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = "Observação"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(5, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Sigla/Órg Emis"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(86, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(107, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Conselho Profissional"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Sequência"
        '
        'f77OrgaoClEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(478, 492)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdAtualizaCadastro)
        Me.Controls.Add(Me.cmdPlist_001)
        Me.Controls.Add(Me.txEstado)
        Me.Controls.Add(Me.frmTransferencia)
        Me.Controls.Add(Me.frmAprovacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txRegistro)
        Me.Controls.Add(Me.txSigla)
        Me.Controls.Add(Me.txConselho)
        Me.Controls.Add(Me.txNroSeq)
        Me.Controls.Add(Me.cmdPlist_000)
        Me.Controls.Add(Me.txEmissao)
        Me.Controls.Add(Me.txValidade)
        Me.Controls.Add(Me.txAtualizacao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblEstTra)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.HelpContextID = 100102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(294, 239)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77OrgaoClEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Currículo"
        Me.frmTransferencia.ResumeLayout(False)
        Me.frmTransferencia.PerformLayout()
        Me.frmAprovacao.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents cmdAtualizaCadastro As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txEstado As VBLibrary.VB6TextBox
    Public WithEvents frmTransferencia As VBLibrary.VB6Frame
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents txEstadoTrans As VBLibrary.VB6TextBox
    Public WithEvents chkTransferencia As VBLibrary.VB6CheckBox
    Public WithEvents frmAprovacao As VBLibrary.VB6Frame
    Public WithEvents optRetornado As VBLibrary.VB6OptionButton
    Public WithEvents optPendente As VBLibrary.VB6OptionButton
    Public WithEvents optAprovado As VBLibrary.VB6OptionButton
    Public WithEvents txtObservacao As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents txRegistro As VBLibrary.VB6TextBox
    Public WithEvents txSigla As VBLibrary.VB6TextBox
    Public WithEvents txConselho As VBLibrary.VB6TextBox
    Public WithEvents txNroSeq As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txEmissao As VBLibrary.VB6MaskEdBox
    Public WithEvents txValidade As VBLibrary.VB6MaskEdBox
    Public WithEvents txAtualizacao As VBLibrary.VB6MaskEdBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblEstTra As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
End Class
