<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77IdiomasExtEdita
    Inherits VBLibrary.VB6Form

    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    Public WithEvents frmNivel As VBLibrary.VB6Frame
    Public WithEvents optFluente As VBLibrary.VB6OptionButton
    Public WithEvents optIntermediario As VBLibrary.VB6OptionButton
    Public WithEvents optBasico As VBLibrary.VB6OptionButton
    Public WithEvents txtObservacao As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents txtPontuacao As VBLibrary.VB6TextBox
    Public WithEvents txtCertificacao As VBLibrary.VB6TextBox
    Public WithEvents txtClassificacao As VBLibrary.VB6TextBox
    Public WithEvents txtIdioma As VBLibrary.VB6TextBox
    Public WithEvents txNroSeq As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txtDtExpiracao As VBLibrary.VB6MaskEdBox
    Public WithEvents lblClassificacao As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label100 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77IdiomasExtEdita))
        Me.frmNivel = New VBLibrary.VB6Frame()
        Me.optFluente = New VBLibrary.VB6OptionButton()
        Me.optIntermediario = New VBLibrary.VB6OptionButton()
        Me.optBasico = New VBLibrary.VB6OptionButton()
        Me.txtObservacao = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.txtPontuacao = New VBLibrary.VB6TextBox()
        Me.txtCertificacao = New VBLibrary.VB6TextBox()
        Me.txtClassificacao = New VBLibrary.VB6TextBox()
        Me.txtIdioma = New VBLibrary.VB6TextBox()
        Me.txNroSeq = New VBLibrary.VB6TextBox()
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txtDtExpiracao = New VBLibrary.VB6MaskEdBox()
        Me.lblClassificacao = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.Label100 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frmNivel.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmNivel
        '
        Me.frmNivel.BackColor = System.Drawing.SystemColors.Control
        Me.frmNivel.Controls.Add(Me.optFluente)
        Me.frmNivel.Controls.Add(Me.optIntermediario)
        Me.frmNivel.Controls.Add(Me.optBasico)
        Me.frmNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmNivel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmNivel.Location = New System.Drawing.Point(436, 183)
        Me.frmNivel.Name = "frmNivel"
        Me.frmNivel.Size = New System.Drawing.Size(129, 67)
        Me.frmNivel.TabIndex = 24
        Me.frmNivel.TabStop = False
        Me.frmNivel.Text = "Nível"
        Me.frmNivel.Visible = False
        '
        'optFluente
        '
        Me.optFluente.BackColor = System.Drawing.SystemColors.Control
        Me.optFluente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFluente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optFluente.Location = New System.Drawing.Point(8, 46)
        Me.optFluente.Name = "optFluente"
        Me.optFluente.Size = New System.Drawing.Size(77, 15)
        Me.optFluente.TabIndex = 5
        Me.optFluente.TabStop = True
        Me.optFluente.Text = "Fluente"
        Me.optFluente.UseVisualStyleBackColor = False
        '
        'optIntermediario
        '
        Me.optIntermediario.BackColor = System.Drawing.SystemColors.Control
        Me.optIntermediario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optIntermediario.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIntermediario.Location = New System.Drawing.Point(8, 30)
        Me.optIntermediario.Name = "optIntermediario"
        Me.optIntermediario.Size = New System.Drawing.Size(101, 16)
        Me.optIntermediario.TabIndex = 4
        Me.optIntermediario.TabStop = True
        Me.optIntermediario.Text = "Intermediario"
        Me.optIntermediario.UseVisualStyleBackColor = False
        '
        'optBasico
        '
        Me.optBasico.BackColor = System.Drawing.SystemColors.Control
        Me.optBasico.Checked = True
        Me.optBasico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optBasico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optBasico.Location = New System.Drawing.Point(8, 14)
        Me.optBasico.Name = "optBasico"
        Me.optBasico.Size = New System.Drawing.Size(110, 15)
        Me.optBasico.TabIndex = 3
        Me.optBasico.TabStop = True
        Me.optBasico.Text = "Básico"
        Me.optBasico.UseVisualStyleBackColor = False
        '
        'txtObservacao
        '
        Me.txtObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtObservacao.Location = New System.Drawing.Point(9, 257)
        Me.txtObservacao.MaxLength = 999
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txtObservacao.Size = New System.Drawing.Size(556, 81)
        Me.txtObservacao.TabIndex = 12
        Me.txtObservacao.Text = "Text1"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(544, 4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 25
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(575, 39)
        Me.CRTBAR1.TabIndex = 23
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(575, 49)
        Me.Picture1.TabIndex = 20
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Idiomas"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(40, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(279, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Permite a manutenção dos Idiomas que a pessoa domina."
        '
        'txtPontuacao
        '
        Me.txtPontuacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPontuacao.Location = New System.Drawing.Point(388, 158)
        Me.txtPontuacao.MaxLength = 4
        Me.txtPontuacao.Multiline = True
        Me.txtPontuacao.Name = "txtPontuacao"
        Me.txtPontuacao.Size = New System.Drawing.Size(62, 19)
        Me.txtPontuacao.TabIndex = 7
        Me.txtPontuacao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCertificacao
        '
        Me.txtCertificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificacao.Location = New System.Drawing.Point(8, 158)
        Me.txtCertificacao.MaxLength = 50
        Me.txtCertificacao.Name = "txtCertificacao"
        Me.txtCertificacao.Size = New System.Drawing.Size(358, 20)
        Me.txtCertificacao.TabIndex = 6
        '
        'txtClassificacao
        '
        Me.txtClassificacao.Enabled = False
        Me.txtClassificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClassificacao.Location = New System.Drawing.Point(8, 200)
        Me.txtClassificacao.Name = "txtClassificacao"
        Me.txtClassificacao.ReadOnly = True
        Me.txtClassificacao.Size = New System.Drawing.Size(69, 20)
        Me.txtClassificacao.TabIndex = 9
        Me.txtClassificacao.TabStop = False
        '
        'txtIdioma
        '
        Me.txtIdioma.Enabled = False
        Me.txtIdioma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdioma.Location = New System.Drawing.Point(72, 116)
        Me.txtIdioma.MaxLength = 70
        Me.txtIdioma.Name = "txtIdioma"
        Me.txtIdioma.ReadOnly = True
        Me.txtIdioma.Size = New System.Drawing.Size(464, 20)
        Me.txtIdioma.TabIndex = 1
        '
        'txNroSeq
        '
        Me.txNroSeq.Enabled = False
        Me.txNroSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeq.Location = New System.Drawing.Point(8, 116)
        Me.txNroSeq.MaxLength = 8
        Me.txNroSeq.Name = "txNroSeq"
        Me.txNroSeq.Size = New System.Drawing.Size(57, 20)
        Me.txNroSeq.TabIndex = 0
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.DisabledPicture = CType(resources.GetObject("cmdPlist_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(82, 199)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 10
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.DisabledPicture = CType(resources.GetObject("cmdPlist_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(542, 115)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 2
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txtDtExpiracao
        '
        Me.txtDtExpiracao.AllowPromptAsInput = False
        Me.txtDtExpiracao.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txtDtExpiracao.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txtDtExpiracao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDtExpiracao.HidePromptOnLeave = True
        Me.txtDtExpiracao.Location = New System.Drawing.Point(474, 158)
        Me.txtDtExpiracao.Mask = "##/##/####"
        Me.txtDtExpiracao.Name = "txtDtExpiracao"
        Me.txtDtExpiracao.ResetOnPrompt = False
        Me.txtDtExpiracao.ResetOnSpace = False
        Me.txtDtExpiracao.Size = New System.Drawing.Size(78, 20)
        Me.txtDtExpiracao.TabIndex = 8
        Me.txtDtExpiracao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblClassificacao
        '
        Me.lblClassificacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblClassificacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClassificacao.ForeColor = System.Drawing.Color.Blue
        Me.lblClassificacao.Location = New System.Drawing.Point(109, 204)
        Me.lblClassificacao.Name = "lblClassificacao"
        Me.lblClassificacao.Size = New System.Drawing.Size(309, 13)
        Me.lblClassificacao.TabIndex = 11
        Me.lblClassificacao.Text = "Classificação"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(471, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Data Realiz. Teste"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(7, 241)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 18
        Me.Label29.Text = "Observação"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(385, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Pontuação"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(5, 141)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Certificação"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(5, 184)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(69, 13)
        Me.Label100.TabIndex = 15
        Me.Label100.Text = "Classificação"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(69, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(38, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Idioma"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Sequência"
        '
        'f77IdiomasExtEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(575, 345)
        Me.Controls.Add(Me.txtObservacao)
        Me.Controls.Add(Me.txtClassificacao)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frmNivel)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txtPontuacao)
        Me.Controls.Add(Me.txtCertificacao)
        Me.Controls.Add(Me.txtIdioma)
        Me.Controls.Add(Me.txNroSeq)
        Me.Controls.Add(Me.cmdPlist_001)
        Me.Controls.Add(Me.cmdPlist_000)
        Me.Controls.Add(Me.txtDtExpiracao)
        Me.Controls.Add(Me.lblClassificacao)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.HelpContextID = 100102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(294, 239)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77IdiomasExtEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Currículo"
        Me.frmNivel.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
