<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Login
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Login))
        Me.frLogin = New VBLibrary.VB6Frame()
        Me.cmdAbreBD = New VBLibrary.VB6CommandButton()
        Me.txUserPWD = New VBLibrary.VB6TextBox()
        Me.txUserID = New VBLibrary.VB6TextBox()
        Me.lblUserPWD = New VBLibrary.VB6Label()
        Me.lblUserID = New VBLibrary.VB6Label()
        Me.cmdCancela = New VBLibrary.VB6CommandButton()
        Me.cmdContinua = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.cmdAdmODBC = New VBLibrary.VB6CommandButton()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.cbDSN = New VBLibrary.VB6ComboBox()
        Me.cbBanco = New VBLibrary.VB6ComboBox()
        Me.lblConectado = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.frLogin.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frLogin
        '
        Me.frLogin.BackColor = System.Drawing.SystemColors.Control
        Me.frLogin.Controls.Add(Me.cmdAbreBD)
        Me.frLogin.Controls.Add(Me.txUserPWD)
        Me.frLogin.Controls.Add(Me.txUserID)
        Me.frLogin.Controls.Add(Me.lblUserPWD)
        Me.frLogin.Controls.Add(Me.lblUserID)
        Me.frLogin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frLogin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frLogin.Location = New System.Drawing.Point(8, 160)
        Me.frLogin.Name = "frLogin"
        Me.frLogin.Size = New System.Drawing.Size(365, 65)
        Me.frLogin.TabIndex = 12
        Me.frLogin.TabStop = False
        Me.frLogin.Text = "Login"
        '
        'cmdAbreBD
        '
        Me.cmdAbreBD.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbreBD.Enabled = False
        Me.cmdAbreBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbreBD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbreBD.Location = New System.Drawing.Point(272, 36)
        Me.cmdAbreBD.Name = "cmdAbreBD"
        Me.cmdAbreBD.Size = New System.Drawing.Size(85, 22)
        Me.cmdAbreBD.TabIndex = 17
        Me.cmdAbreBD.Text = "Co&necta"
        Me.cmdAbreBD.UseVisualStyleBackColor = False
        '
        'txUserPWD
        '
        Me.txUserPWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUserPWD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txUserPWD.Location = New System.Drawing.Point(148, 36)
        Me.txUserPWD.MaxLength = 10
        Me.txUserPWD.Name = "txUserPWD"
        Me.txUserPWD.PasswordChar_ = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txUserPWD.Size = New System.Drawing.Size(113, 20)
        Me.txUserPWD.TabIndex = 16
        '
        'txUserID
        '
        Me.txUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txUserID.Location = New System.Drawing.Point(16, 36)
        Me.txUserID.Name = "txUserID"
        Me.txUserID.Size = New System.Drawing.Size(125, 20)
        Me.txUserID.TabIndex = 14
        '
        'lblUserPWD
        '
        Me.lblUserPWD.AutoSize = True
        Me.lblUserPWD.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserPWD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserPWD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserPWD.Location = New System.Drawing.Point(146, 19)
        Me.lblUserPWD.Name = "lblUserPWD"
        Me.lblUserPWD.Size = New System.Drawing.Size(38, 13)
        Me.lblUserPWD.TabIndex = 15
        Me.lblUserPWD.Text = "Senha"
        '
        'lblUserID
        '
        Me.lblUserID.AutoSize = True
        Me.lblUserID.BackColor = System.Drawing.SystemColors.Control
        Me.lblUserID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUserID.Location = New System.Drawing.Point(13, 19)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(122, 13)
        Me.lblUserID.TabIndex = 13
        Me.lblUserID.Text = "Identificação do Usuário"
        '
        'cmdCancela
        '
        Me.cmdCancela.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancela.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancela.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancela.Location = New System.Drawing.Point(300, 324)
        Me.cmdCancela.Name = "cmdCancela"
        Me.cmdCancela.Size = New System.Drawing.Size(73, 22)
        Me.cmdCancela.TabIndex = 10
        Me.cmdCancela.Text = "C&ancela"
        Me.cmdCancela.UseVisualStyleBackColor = False
        '
        'cmdContinua
        '
        Me.cmdContinua.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinua.Enabled = False
        Me.cmdContinua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinua.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinua.Location = New System.Drawing.Point(224, 324)
        Me.cmdContinua.Name = "cmdContinua"
        Me.cmdContinua.Size = New System.Drawing.Size(73, 22)
        Me.cmdContinua.TabIndex = 9
        Me.cmdContinua.Text = "&Continua"
        Me.cmdContinua.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(377, 53)
        Me.Picture1.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(28, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(274, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Abre uma conexão com o Banco de Dados selecionado."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Conexão com o Banco de Dados"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmdAdmODBC)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 228)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(365, 81)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        '
        'cmdAdmODBC
        '
        Me.cmdAdmODBC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAdmODBC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdmODBC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAdmODBC.Location = New System.Drawing.Point(212, 52)
        Me.cmdAdmODBC.Name = "cmdAdmODBC"
        Me.cmdAdmODBC.Size = New System.Drawing.Size(144, 22)
        Me.cmdAdmODBC.TabIndex = 6
        Me.cmdAdmODBC.Text = "Gerenciador &ODBC"
        Me.cmdAdmODBC.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(289, 33)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Se necessitar criar uma Fonte de Dados, abra o Gerenciador ODBC clicando sobre o " & _
            "botão abaixo."
        '
        'cbDSN
        '
        Me.cbDSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDSN.Enabled = False
        Me.cbDSN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDSN.Location = New System.Drawing.Point(9, 132)
        Me.cbDSN.Name = "cbDSN"
        Me.cbDSN.Size = New System.Drawing.Size(277, 21)
        Me.cbDSN.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbDSN.TabIndex = 3
        '
        'cbBanco
        '
        Me.cbBanco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbBanco.Location = New System.Drawing.Point(9, 84)
        Me.cbBanco.Name = "cbBanco"
        Me.cbBanco.Size = New System.Drawing.Size(217, 21)
        Me.cbBanco.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbBanco.TabIndex = 0
        '
        'lblConectado
        '
        Me.lblConectado.AutoSize = True
        Me.lblConectado.BackColor = System.Drawing.SystemColors.Control
        Me.lblConectado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConectado.ForeColor = System.Drawing.Color.Red
        Me.lblConectado.Location = New System.Drawing.Point(12, 328)
        Me.lblConectado.Name = "lblConectado"
        Me.lblConectado.Size = New System.Drawing.Size(39, 13)
        Me.lblConectado.TabIndex = 18
        Me.lblConectado.Text = "Label7"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Fontes de Dados disponíveis"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(7, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Selecione o tipo do Banco"
        '
        'f76Login
        '
        Me.AcceptButton = Me.cmdAbreBD
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(379, 359)
        Me.Controls.Add(Me.frLogin)
        Me.Controls.Add(Me.cmdCancela)
        Me.Controls.Add(Me.cmdContinua)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cbDSN)
        Me.Controls.Add(Me.cbBanco)
        Me.Controls.Add(Me.lblConectado)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label10)
        Me.HelpContextID = 130
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(204, 87)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76Login"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Conexão com o Banco de Dados"
        Me.frLogin.ResumeLayout(False)
        Me.frLogin.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents frLogin As VBLibrary.VB6Frame
    Public WithEvents cmdAbreBD As VBLibrary.VB6CommandButton
    Public WithEvents txUserPWD As VBLibrary.VB6TextBox
    Public WithEvents txUserID As VBLibrary.VB6TextBox
    Public WithEvents lblUserPWD As VBLibrary.VB6Label
    Public WithEvents lblUserID As VBLibrary.VB6Label
    Public WithEvents cmdCancela As VBLibrary.VB6CommandButton
    Public WithEvents cmdContinua As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cmdAdmODBC As VBLibrary.VB6CommandButton
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents cbDSN As VBLibrary.VB6ComboBox
    Public WithEvents cbBanco As VBLibrary.VB6ComboBox
    Public WithEvents lblConectado As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
End Class
