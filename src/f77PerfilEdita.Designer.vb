<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77PerfilEdita
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents frAvaliador As VBLibrary.VB6Frame
    Public WithEvents cmdPLstUsu As VBLibrary.VB6CommandButton
    Public WithEvents txCodAvaliador As VBLibrary.VB6TextBox
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents cmdPickList As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents cmdPlst As VBLibrary.VB6CommandButton
    Public WithEvents txGrau As VBLibrary.VB6TextBox
    Public WithEvents txCdFator As VBLibrary.VB6TextBox
    Public WithEvents lblObs As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblCodGrupoFator As VBLibrary.VB6Label
    Public WithEvents lblGrupofator As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblFator As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77PerfilEdita))
        Me.PL1 = New CRPLst80.PL()
        Me.frAvaliador = New VBLibrary.VB6Frame()
        Me.cmdPLstUsu = New VBLibrary.VB6CommandButton()
        Me.txCodAvaliador = New VBLibrary.VB6TextBox()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.cmdPickList = New VBLibrary.VB6CommandButton()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.cmdPlst = New VBLibrary.VB6CommandButton()
        Me.txGrau = New VBLibrary.VB6TextBox()
        Me.txCdFator = New VBLibrary.VB6TextBox()
        Me.lblObs = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblCodGrupoFator = New VBLibrary.VB6Label()
        Me.lblGrupofator = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblFator = New VBLibrary.VB6Label()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frAvaliador.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(16, 156)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 0
        '
        'frAvaliador
        '
        Me.frAvaliador.BackColor = System.Drawing.SystemColors.Control
        Me.frAvaliador.Controls.Add(Me.cmdPLstUsu)
        Me.frAvaliador.Controls.Add(Me.txCodAvaliador)
        Me.frAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frAvaliador.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frAvaliador.Location = New System.Drawing.Point(99, 339)
        Me.frAvaliador.Name = "frAvaliador"
        Me.frAvaliador.Size = New System.Drawing.Size(332, 41)
        Me.frAvaliador.TabIndex = 16
        Me.frAvaliador.TabStop = False
        Me.frAvaliador.Text = "Avaliador"
        '
        'cmdPLstUsu
        '
        Me.cmdPLstUsu.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLstUsu.DisabledPicture = CType(resources.GetObject("cmdPLstUsu.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLstUsu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLstUsu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLstUsu.Location = New System.Drawing.Point(304, 13)
        Me.cmdPLstUsu.Name = "cmdPLstUsu"
        Me.cmdPLstUsu.Picture = CType(resources.GetObject("cmdPLstUsu.Picture"), System.Drawing.Image)
        Me.cmdPLstUsu.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLstUsu.TabIndex = 18
        Me.cmdPLstUsu.Text = "..."
        Me.cmdPLstUsu.UseVisualStyleBackColor = False
        '
        'txCodAvaliador
        '
        Me.txCodAvaliador.Enabled = False
        Me.txCodAvaliador.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodAvaliador.Location = New System.Drawing.Point(8, 14)
        Me.txCodAvaliador.Name = "txCodAvaliador"
        Me.txCodAvaliador.Size = New System.Drawing.Size(293, 20)
        Me.txCodAvaliador.TabIndex = 17
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(100, 216)
        Me.txObservacao.MaxLength = 990
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(331, 120)
        Me.txObservacao.TabIndex = 3
        '
        'cmdPickList
        '
        Me.cmdPickList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPickList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPickList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPickList.Location = New System.Drawing.Point(178, 99)
        Me.cmdPickList.Name = "cmdPickList"
        Me.cmdPickList.Size = New System.Drawing.Size(24, 20)
        Me.cmdPickList.TabIndex = 11
        Me.cmdPickList.Text = "..."
        Me.cmdPickList.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(439, 39)
        Me.CRTBAR1.TabIndex = 8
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
        Me.Picture1.Size = New System.Drawing.Size(439, 49)
        Me.Picture1.TabIndex = 7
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
        Me.Label4.TabIndex = 9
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
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Permite a manutenção dos fatores de Perfil"
        '
        'cmdPlst
        '
        Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst.DisabledPicture = CType(resources.GetObject("cmdPlst.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst.Location = New System.Drawing.Point(178, 139)
        Me.cmdPlst.Name = "cmdPlst"
        Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
        Me.cmdPlst.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst.TabIndex = 1
        Me.cmdPlst.Text = "..."
        Me.cmdPlst.UseVisualStyleBackColor = False
        '
        'txGrau
        '
        Me.txGrau.Enabled = False
        Me.txGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrau.Location = New System.Drawing.Point(100, 184)
        Me.txGrau.Name = "txGrau"
        Me.txGrau.Size = New System.Drawing.Size(57, 20)
        Me.txGrau.TabIndex = 2
        '
        'txCdFator
        '
        Me.txCdFator.Enabled = False
        Me.txCdFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdFator.Location = New System.Drawing.Point(100, 140)
        Me.txCdFator.Name = "txCdFator"
        Me.txCdFator.Size = New System.Drawing.Size(73, 20)
        Me.txCdFator.TabIndex = 0
        '
        'lblObs
        '
        Me.lblObs.AutoSize = True
        Me.lblObs.BackColor = System.Drawing.SystemColors.Control
        Me.lblObs.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblObs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblObs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblObs.Location = New System.Drawing.Point(32, 215)
        Me.lblObs.Name = "lblObs"
        Me.lblObs.Size = New System.Drawing.Size(65, 13)
        Me.lblObs.TabIndex = 15
        Me.lblObs.Text = "Observação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 100)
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
        Me.lblCodGrupoFator.Location = New System.Drawing.Point(100, 100)
        Me.lblCodGrupoFator.Name = "lblCodGrupoFator"
        Me.lblCodGrupoFator.Size = New System.Drawing.Size(73, 17)
        Me.lblCodGrupoFator.TabIndex = 13
        '
        'lblGrupofator
        '
        Me.lblGrupofator.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupofator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblGrupofator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupofator.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupofator.Location = New System.Drawing.Point(96, 124)
        Me.lblGrupofator.Name = "lblGrupofator"
        Me.lblGrupofator.Size = New System.Drawing.Size(325, 13)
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
        Me.Label2.Location = New System.Drawing.Point(67, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 6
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
        Me.Label1.Location = New System.Drawing.Point(66, 143)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Fator"
        '
        'lblFator
        '
        Me.lblFator.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblFator.BackColor = System.Drawing.SystemColors.Window
        Me.lblFator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFator.ForeColor = System.Drawing.Color.Blue
        Me.lblFator.Location = New System.Drawing.Point(96, 164)
        Me.lblFator.Name = "lblFator"
        Me.lblFator.Size = New System.Drawing.Size(325, 13)
        Me.lblFator.TabIndex = 5
        Me.lblFator.Text = "Fator"
        '
        'f77PerfilEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(439, 387)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.frAvaliador)
        Me.Controls.Add(Me.txObservacao)
        Me.Controls.Add(Me.cmdPickList)
        Me.Controls.Add(Me.cmdPlst)
        Me.Controls.Add(Me.txGrau)
        Me.Controls.Add(Me.txCdFator)
        Me.Controls.Add(Me.lblObs)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCodGrupoFator)
        Me.Controls.Add(Me.lblGrupofator)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFator)
        Me.HelpContextID = 100107000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(121, 167)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77PerfilEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Perfil"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frAvaliador.ResumeLayout(False)
        Me.frAvaliador.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
