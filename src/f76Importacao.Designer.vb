<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Importacao
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Importacao))
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL()
        Me.CRTPES1 = New CRTPes80.CRTPES()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.chkReprocessa = New VBLibrary.VB6CheckBox()
        Me.chkCargos = New VBLibrary.VB6CheckBox()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optErro_001 = New VBLibrary.VB6OptionButton()
        Me.optErro_000 = New VBLibrary.VB6OptionButton()
        Me.cmdImporta = New VBLibrary.VB6CommandButton()
        Me.cmdAbreBanco = New VBLibrary.VB6CommandButton()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout
        Me.Frame1.SuspendLayout
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(12, 200)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 15
        '
        'CRTPES1
        '
        Me.CRTPES1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTPES1.CR_CodTipoPessoa = ""
        Me.CRTPES1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTPES1.Location = New System.Drawing.Point(12, 152)
        Me.CRTPES1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRTPES1.Name = "CRTPES1"
        Me.CRTPES1.Size = New System.Drawing.Size(365, 24)
        Me.CRTPES1.TabIndex = 11
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkReprocessa)
        Me.Frame2.Controls.Add(Me.chkCargos)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 308)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(362, 73)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = false
        Me.Frame2.Text = "Opções de Processamento"
        '
        'chkReprocessa
        '
        Me.chkReprocessa.BackColor = System.Drawing.SystemColors.Control
        Me.chkReprocessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkReprocessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReprocessa.Location = New System.Drawing.Point(12, 44)
        Me.chkReprocessa.Name = "chkReprocessa"
        Me.chkReprocessa.Size = New System.Drawing.Size(186, 17)
        Me.chkReprocessa.TabIndex = 14
        Me.chkReprocessa.Text = "Reprocessa CPF já existente"
        Me.chkReprocessa.UseVisualStyleBackColor = false
        '
        'chkCargos
        '
        Me.chkCargos.BackColor = System.Drawing.SystemColors.Control
        Me.chkCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chkCargos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCargos.Location = New System.Drawing.Point(12, 20)
        Me.chkCargos.Name = "chkCargos"
        Me.chkCargos.Size = New System.Drawing.Size(278, 17)
        Me.chkCargos.TabIndex = 10
        Me.chkCargos.Text = "Despreza mapeamento de Cargos externos"
        Me.chkCargos.UseVisualStyleBackColor = false
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 419)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 419)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = true
        Me.stBar_Control.Size = New System.Drawing.Size(385, 22)
        Me.stBar_Control.TabIndex = 8
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = false
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = true
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "AutoSize"&Global.Microsoft.VisualBasic.ChrW(13)&"1"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Banco de Dados origem"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optErro_001)
        Me.Frame1.Controls.Add(Me.optErro_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 224)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(362, 73)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = false
        Me.Frame1.Text = "Tratamento de erros  não fatais"
        '
        'optErro_001
        '
        Me.optErro_001.BackColor = System.Drawing.SystemColors.Control
        Me.optErro_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optErro_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optErro_001.Location = New System.Drawing.Point(8, 44)
        Me.optErro_001.Name = "optErro_001"
        Me.optErro_001.Size = New System.Drawing.Size(257, 17)
        Me.optErro_001.TabIndex = 7
        Me.optErro_001.TabStop = true
        Me.optErro_001.Text = "Despreza e continua na próxima ocorrrência"
        Me.optErro_001.UseVisualStyleBackColor = false
        '
        'optErro_000
        '
        Me.optErro_000.BackColor = System.Drawing.SystemColors.Control
        Me.optErro_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optErro_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optErro_000.Location = New System.Drawing.Point(8, 20)
        Me.optErro_000.Name = "optErro_000"
        Me.optErro_000.Size = New System.Drawing.Size(161, 17)
        Me.optErro_000.TabIndex = 6
        Me.optErro_000.TabStop = true
        Me.optErro_000.Text = "Interrompe o processo"
        Me.optErro_000.UseVisualStyleBackColor = false
        '
        'cmdImporta
        '
        Me.cmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImporta.Enabled = false
        Me.cmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImporta.Location = New System.Drawing.Point(289, 389)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 21)
        Me.cmdImporta.TabIndex = 4
        Me.cmdImporta.Text = "&Importa"
        Me.cmdImporta.UseVisualStyleBackColor = false
        '
        'cmdAbreBanco
        '
        Me.cmdAbreBanco.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbreBanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdAbreBanco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbreBanco.Location = New System.Drawing.Point(70, 102)
        Me.cmdAbreBanco.Name = "cmdAbreBanco"
        Me.cmdAbreBanco.Size = New System.Drawing.Size(249, 21)
        Me.cmdAbreBanco.TabIndex = 3
        Me.cmdAbreBanco.Text = "Abre Banco de Dados Origem"
        Me.cmdAbreBanco.UseVisualStyleBackColor = false
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = 1
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.Color.Silver
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(385, 53)
        Me.Picture1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = 0
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Importação de Currículos"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = 0
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(333, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Abre o BD Origem e importa os movimentos de Currículos capturados"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = 1
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 53)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(385, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Os registros serão importados para a filial abaixo"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(315, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Todos os registros serão importados para o tipo de pessoa abaixo"
        '
        'f76Importacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = 1
        Me.ClientSize = New System.Drawing.Size(385, 441)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.CRTPES1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.cmdAbreBanco)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 100302000
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = false
        Me.MDIChild = true
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f76Importacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Importação de Currículos"
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CRTPES1, System.ComponentModel.ISupportInitialize).EndInit
        Me.Frame2.ResumeLayout(false)
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit
        Me.stBar_Control.ResumeLayout(false)
        Me.stBar_Control.PerformLayout
        Me.Frame1.ResumeLayout(false)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents CRTPES1 As CRTPes80.CRTPES
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkReprocessa As VBLibrary.VB6CheckBox
    Public WithEvents chkCargos As VBLibrary.VB6CheckBox
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optErro_001 As VBLibrary.VB6OptionButton
    Public WithEvents optErro_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdImporta As VBLibrary.VB6CommandButton
    Public WithEvents cmdAbreBanco As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
