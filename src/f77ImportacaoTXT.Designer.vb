<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77ImportacaoTXT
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

    Public optErro As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77ImportacaoTXT))
        Me.cbTipoPessoa = New VBLibrary.VB6ComboBox
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.chkOrdData = New VBLibrary.VB6CheckBox
        Me.txCdProcesso = New VBLibrary.VB6TextBox
        Me.cmdPList = New VBLibrary.VB6CommandButton
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblProcesso = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.ChkConhecEsp = New VBLibrary.VB6CheckBox
        Me.ChkOutrasExp = New VBLibrary.VB6CheckBox
        Me.ChkReferencia = New VBLibrary.VB6CheckBox
        Me.ChkPessoaFisica = New VBLibrary.VB6CheckBox
        Me.ChkDadosPessoais = New VBLibrary.VB6CheckBox
        Me.ChkDadosCandidato = New VBLibrary.VB6CheckBox
        Me.ChkAreaInteresse = New VBLibrary.VB6CheckBox
        Me.ChkFormacaoEscolar = New VBLibrary.VB6CheckBox
        Me.ChkExperiencia = New VBLibrary.VB6CheckBox
        Me.ChkCursos = New VBLibrary.VB6CheckBox
        Me.CmdDialog_old = New VBLibrary.VB6CommonDialog
        Me.CmdBusca = New VBLibrary.VB6CommandButton
        Me.TxtDir = New VBLibrary.VB6TextBox
        Me.CRFILIAL1 = New CRSelFilial80.CRFILIAL
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.chkReprocessa = New VBLibrary.VB6CheckBox
        Me.chkCargos = New VBLibrary.VB6CheckBox
        Me.stBar = New VBLibrary.VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optErro_001 = New VBLibrary.VB6OptionButton
        Me.optErro_000 = New VBLibrary.VB6OptionButton
        Me.cmdImporta = New VBLibrary.VB6CommandButton
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.PL1 = New CRPLst80.PL
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cbTipoPessoa
        '
        Me.cbTipoPessoa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTipoPessoa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTipoPessoa.ItemDataValues = "<Selecione\ um\ Tipo\ de\ Pessoa>\r0"
        Me.cbTipoPessoa.Location = New System.Drawing.Point(8, 286)
        Me.cbTipoPessoa.Name = "cbTipoPessoa"
        Me.cbTipoPessoa.Size = New System.Drawing.Size(362, 21)
        Me.cbTipoPessoa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTipoPessoa.TabIndex = 36
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.chkOrdData)
        Me.Frame4.Controls.Add(Me.txCdProcesso)
        Me.Frame4.Controls.Add(Me.cmdPList)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.lblProcesso)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 484)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(362, 57)
        Me.Frame4.TabIndex = 29
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Vinculação Opcional a Processo Seletivo"
        '
        'chkOrdData
        '
        Me.chkOrdData.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdData.Location = New System.Drawing.Point(223, 12)
        Me.chkOrdData.Name = "chkOrdData"
        Me.chkOrdData.Size = New System.Drawing.Size(125, 17)
        Me.chkOrdData.TabIndex = 34
        Me.chkOrdData.Text = "Ordenar por Data"
        Me.chkOrdData.UseVisualStyleBackColor = False
        '
        'txCdProcesso
        '
        Me.txCdProcesso.Enabled = False
        Me.txCdProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdProcesso.Location = New System.Drawing.Point(8, 32)
        Me.txCdProcesso.Name = "txCdProcesso"
        Me.txCdProcesso.Size = New System.Drawing.Size(89, 20)
        Me.txCdProcesso.TabIndex = 31
        '
        'cmdPList
        '
        Me.cmdPList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList.DisabledPicture = CType(resources.GetObject("cmdPList.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList.Location = New System.Drawing.Point(100, 31)
        Me.cmdPList.Name = "cmdPList"
        Me.cmdPList.Picture = CType(resources.GetObject("cmdPList.Picture"), System.Drawing.Image)
        Me.cmdPList.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList.TabIndex = 30
        Me.cmdPList.Text = "..."
        Me.cmdPList.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Cód. Processo Seletivo"
        '
        'lblProcesso
        '
        Me.lblProcesso.BackColor = System.Drawing.SystemColors.Control
        Me.lblProcesso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblProcesso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcesso.ForeColor = System.Drawing.Color.Blue
        Me.lblProcesso.Location = New System.Drawing.Point(126, 35)
        Me.lblProcesso.Name = "lblProcesso"
        Me.lblProcesso.Size = New System.Drawing.Size(223, 13)
        Me.lblProcesso.TabIndex = 32
        Me.lblProcesso.Text = "Proc"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.ChkConhecEsp)
        Me.Frame3.Controls.Add(Me.ChkOutrasExp)
        Me.Frame3.Controls.Add(Me.ChkReferencia)
        Me.Frame3.Controls.Add(Me.ChkPessoaFisica)
        Me.Frame3.Controls.Add(Me.ChkDadosPessoais)
        Me.Frame3.Controls.Add(Me.ChkDadosCandidato)
        Me.Frame3.Controls.Add(Me.ChkAreaInteresse)
        Me.Frame3.Controls.Add(Me.ChkFormacaoEscolar)
        Me.Frame3.Controls.Add(Me.ChkExperiencia)
        Me.Frame3.Controls.Add(Me.ChkCursos)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 136)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(362, 125)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Cadastros a serem importados"
        '
        'ChkConhecEsp
        '
        Me.ChkConhecEsp.BackColor = System.Drawing.SystemColors.Control
        Me.ChkConhecEsp.Checked = True
        Me.ChkConhecEsp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkConhecEsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkConhecEsp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkConhecEsp.Location = New System.Drawing.Point(168, 100)
        Me.ChkConhecEsp.Name = "ChkConhecEsp"
        Me.ChkConhecEsp.Size = New System.Drawing.Size(180, 17)
        Me.ChkConhecEsp.TabIndex = 24
        Me.ChkConhecEsp.Text = "Conhecimentos Específicos"
        Me.ChkConhecEsp.UseVisualStyleBackColor = False
        '
        'ChkOutrasExp
        '
        Me.ChkOutrasExp.BackColor = System.Drawing.SystemColors.Control
        Me.ChkOutrasExp.Checked = True
        Me.ChkOutrasExp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkOutrasExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkOutrasExp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkOutrasExp.Location = New System.Drawing.Point(168, 80)
        Me.ChkOutrasExp.Name = "ChkOutrasExp"
        Me.ChkOutrasExp.Size = New System.Drawing.Size(163, 17)
        Me.ChkOutrasExp.TabIndex = 23
        Me.ChkOutrasExp.Text = "Outras Experiências"
        Me.ChkOutrasExp.UseVisualStyleBackColor = False
        '
        'ChkReferencia
        '
        Me.ChkReferencia.BackColor = System.Drawing.SystemColors.Control
        Me.ChkReferencia.Checked = True
        Me.ChkReferencia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkReferencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkReferencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkReferencia.Location = New System.Drawing.Point(168, 60)
        Me.ChkReferencia.Name = "ChkReferencia"
        Me.ChkReferencia.Size = New System.Drawing.Size(163, 17)
        Me.ChkReferencia.TabIndex = 22
        Me.ChkReferencia.Text = "Referências"
        Me.ChkReferencia.UseVisualStyleBackColor = False
        '
        'ChkPessoaFisica
        '
        Me.ChkPessoaFisica.BackColor = System.Drawing.SystemColors.Control
        Me.ChkPessoaFisica.Checked = True
        Me.ChkPessoaFisica.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPessoaFisica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkPessoaFisica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkPessoaFisica.Location = New System.Drawing.Point(16, 40)
        Me.ChkPessoaFisica.Name = "ChkPessoaFisica"
        Me.ChkPessoaFisica.Size = New System.Drawing.Size(145, 17)
        Me.ChkPessoaFisica.TabIndex = 21
        Me.ChkPessoaFisica.Text = "Dados Pessoa Física"
        Me.ChkPessoaFisica.UseVisualStyleBackColor = False
        '
        'ChkDadosPessoais
        '
        Me.ChkDadosPessoais.BackColor = System.Drawing.SystemColors.Control
        Me.ChkDadosPessoais.Checked = True
        Me.ChkDadosPessoais.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDadosPessoais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDadosPessoais.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDadosPessoais.Location = New System.Drawing.Point(16, 20)
        Me.ChkDadosPessoais.Name = "ChkDadosPessoais"
        Me.ChkDadosPessoais.Size = New System.Drawing.Size(138, 17)
        Me.ChkDadosPessoais.TabIndex = 20
        Me.ChkDadosPessoais.Text = "Dados Pessoais"
        Me.ChkDadosPessoais.UseVisualStyleBackColor = False
        '
        'ChkDadosCandidato
        '
        Me.ChkDadosCandidato.BackColor = System.Drawing.SystemColors.Control
        Me.ChkDadosCandidato.Checked = True
        Me.ChkDadosCandidato.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkDadosCandidato.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkDadosCandidato.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkDadosCandidato.Location = New System.Drawing.Point(16, 60)
        Me.ChkDadosCandidato.Name = "ChkDadosCandidato"
        Me.ChkDadosCandidato.Size = New System.Drawing.Size(138, 17)
        Me.ChkDadosCandidato.TabIndex = 19
        Me.ChkDadosCandidato.Text = "Dados Candidato"
        Me.ChkDadosCandidato.UseVisualStyleBackColor = False
        '
        'ChkAreaInteresse
        '
        Me.ChkAreaInteresse.BackColor = System.Drawing.SystemColors.Control
        Me.ChkAreaInteresse.Checked = True
        Me.ChkAreaInteresse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkAreaInteresse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkAreaInteresse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkAreaInteresse.Location = New System.Drawing.Point(168, 40)
        Me.ChkAreaInteresse.Name = "ChkAreaInteresse"
        Me.ChkAreaInteresse.Size = New System.Drawing.Size(179, 17)
        Me.ChkAreaInteresse.TabIndex = 18
        Me.ChkAreaInteresse.Text = "Áreas de Interesse"
        Me.ChkAreaInteresse.UseVisualStyleBackColor = False
        '
        'ChkFormacaoEscolar
        '
        Me.ChkFormacaoEscolar.BackColor = System.Drawing.SystemColors.Control
        Me.ChkFormacaoEscolar.Checked = True
        Me.ChkFormacaoEscolar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkFormacaoEscolar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkFormacaoEscolar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkFormacaoEscolar.Location = New System.Drawing.Point(168, 20)
        Me.ChkFormacaoEscolar.Name = "ChkFormacaoEscolar"
        Me.ChkFormacaoEscolar.Size = New System.Drawing.Size(147, 17)
        Me.ChkFormacaoEscolar.TabIndex = 17
        Me.ChkFormacaoEscolar.Text = "Formação Escolar"
        Me.ChkFormacaoEscolar.UseVisualStyleBackColor = False
        '
        'ChkExperiencia
        '
        Me.ChkExperiencia.BackColor = System.Drawing.SystemColors.Control
        Me.ChkExperiencia.Checked = True
        Me.ChkExperiencia.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkExperiencia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkExperiencia.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkExperiencia.Location = New System.Drawing.Point(16, 100)
        Me.ChkExperiencia.Name = "ChkExperiencia"
        Me.ChkExperiencia.Size = New System.Drawing.Size(142, 17)
        Me.ChkExperiencia.TabIndex = 16
        Me.ChkExperiencia.Text = "Experiência"
        Me.ChkExperiencia.UseVisualStyleBackColor = False
        '
        'ChkCursos
        '
        Me.ChkCursos.BackColor = System.Drawing.SystemColors.Control
        Me.ChkCursos.Checked = True
        Me.ChkCursos.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ChkCursos.Location = New System.Drawing.Point(16, 80)
        Me.ChkCursos.Name = "ChkCursos"
        Me.ChkCursos.Size = New System.Drawing.Size(100, 17)
        Me.ChkCursos.TabIndex = 15
        Me.ChkCursos.Text = "Cursos"
        Me.ChkCursos.UseVisualStyleBackColor = False
        '
        'CmdDialog_old
        '
        Me.CmdDialog_old.ColorDialog = Nothing
        Me.CmdDialog_old.FontDialog = Nothing
        Me.CmdDialog_old.FontSize = 8.0!
        Me.CmdDialog_old.Name = "CmdDialog"
        Me.CmdDialog_old.Name6 = "CmdDialog"
        Me.CmdDialog_old.OpenFileDialog = Nothing
        Me.CmdDialog_old.ParentForm = Me
        Me.CmdDialog_old.PrintDialog = Nothing
        Me.CmdDialog_old.SaveFileDialog = Nothing
        '
        'CmdBusca
        '
        Me.CmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdBusca.Location = New System.Drawing.Point(344, 107)
        Me.CmdBusca.Name = "CmdBusca"
        Me.CmdBusca.Size = New System.Drawing.Size(26, 23)
        Me.CmdBusca.Style = VBLibrary.VBRUN.ButtonConstants.vbButtonGraphical
        Me.CmdBusca.TabIndex = 26
        Me.CmdBusca.Text = "..."
        Me.CmdBusca.UseVisualStyleBackColor = False
        '
        'TxtDir
        '
        Me.TxtDir.Enabled = False
        Me.TxtDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtDir.Location = New System.Drawing.Point(8, 108)
        Me.TxtDir.Name = "TxtDir"
        Me.TxtDir.Size = New System.Drawing.Size(331, 20)
        Me.TxtDir.TabIndex = 25
        '
        'CRFILIAL1
        '
        Me.CRFILIAL1.AutoRedraw = True
        Me.CRFILIAL1.BackColor = System.Drawing.SystemColors.Control
        Me.CRFILIAL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRFILIAL1.Location = New System.Drawing.Point(8, 328)
        Me.CRFILIAL1.MinimumSize = New System.Drawing.Size(150, 23)
        Me.CRFILIAL1.Name = "CRFILIAL1"
        Me.CRFILIAL1.Size = New System.Drawing.Size(365, 24)
        Me.CRFILIAL1.TabIndex = 11
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.chkReprocessa)
        Me.Frame2.Controls.Add(Me.chkCargos)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 416)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(362, 61)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Processamento"
        '
        'chkReprocessa
        '
        Me.chkReprocessa.BackColor = System.Drawing.SystemColors.Control
        Me.chkReprocessa.Checked = True
        Me.chkReprocessa.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReprocessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReprocessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkReprocessa.Location = New System.Drawing.Point(12, 40)
        Me.chkReprocessa.Name = "chkReprocessa"
        Me.chkReprocessa.Size = New System.Drawing.Size(173, 17)
        Me.chkReprocessa.TabIndex = 13
        Me.chkReprocessa.Text = "Reprocessa CPF já existente"
        Me.chkReprocessa.UseVisualStyleBackColor = False
        '
        'chkCargos
        '
        Me.chkCargos.BackColor = System.Drawing.SystemColors.Control
        Me.chkCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCargos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCargos.Location = New System.Drawing.Point(12, 20)
        Me.chkCargos.Name = "chkCargos"
        Me.chkCargos.Size = New System.Drawing.Size(265, 17)
        Me.chkCargos.TabIndex = 9
        Me.chkCargos.Text = "Despreza mapeamento de Cargos externos"
        Me.chkCargos.UseVisualStyleBackColor = False
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 577)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 577)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(379, 22)
        Me.stBar_Control.TabIndex = 7
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Banco de Dados origem"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optErro_001)
        Me.Frame1.Controls.Add(Me.optErro_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 355)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(362, 57)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tratamento de erros  não fatais"
        '
        'optErro_001
        '
        Me.optErro_001.BackColor = System.Drawing.SystemColors.Control
        Me.optErro_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optErro_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optErro_001.Location = New System.Drawing.Point(8, 34)
        Me.optErro_001.Name = "optErro_001"
        Me.optErro_001.Size = New System.Drawing.Size(245, 17)
        Me.optErro_001.TabIndex = 6
        Me.optErro_001.TabStop = True
        Me.optErro_001.Text = "Despreza e continua na próxima ocorrrência"
        Me.optErro_001.UseVisualStyleBackColor = False
        '
        'optErro_000
        '
        Me.optErro_000.BackColor = System.Drawing.SystemColors.Control
        Me.optErro_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optErro_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optErro_000.Location = New System.Drawing.Point(8, 16)
        Me.optErro_000.Name = "optErro_000"
        Me.optErro_000.Size = New System.Drawing.Size(149, 17)
        Me.optErro_000.TabIndex = 5
        Me.optErro_000.TabStop = True
        Me.optErro_000.Text = "Interrompe o processo"
        Me.optErro_000.UseVisualStyleBackColor = False
        '
        'cmdImporta
        '
        Me.cmdImporta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImporta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImporta.Location = New System.Drawing.Point(298, 552)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(73, 23)
        Me.cmdImporta.TabIndex = 3
        Me.cmdImporta.Text = "&Importa"
        Me.cmdImporta.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.Color.Silver
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(379, 53)
        Me.Picture1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Importação de Currículos"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(237, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Importa os movimentos dos TXT para Currículos."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.AutoRedraw = True
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 53)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(379, 39)
        Me.CRTBAR1.TabIndex = 28
        '
        'PL1
        '
        Me.PL1.AutoRedraw = True
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(232, 556)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(2, 561)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(279, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Verifique layout em documento na pasta de documentos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Selecione o Diretório Origem dos Arquivos TXT"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(232, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Os registros serão importados para a filial abaixo"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 268)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(315, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Todos os registros serão importados para o tipo de pessoa abaixo"
        '
        'f77ImportacaoTXT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(379, 599)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cbTipoPessoa)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.CmdBusca)
        Me.Controls.Add(Me.TxtDir)
        Me.Controls.Add(Me.CRFILIAL1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 100303000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 4)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77ImportacaoTXT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Importação de Currículos"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.CRFILIAL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cbTipoPessoa As VBLibrary.VB6ComboBox
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents chkOrdData As VBLibrary.VB6CheckBox
    Public WithEvents txCdProcesso As VBLibrary.VB6TextBox
    Public WithEvents cmdPList As VBLibrary.VB6CommandButton
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblProcesso As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents ChkConhecEsp As VBLibrary.VB6CheckBox
    Public WithEvents ChkOutrasExp As VBLibrary.VB6CheckBox
    Public WithEvents ChkReferencia As VBLibrary.VB6CheckBox
    Public WithEvents ChkPessoaFisica As VBLibrary.VB6CheckBox
    Public WithEvents ChkDadosPessoais As VBLibrary.VB6CheckBox
    Public WithEvents ChkDadosCandidato As VBLibrary.VB6CheckBox
    Public WithEvents ChkAreaInteresse As VBLibrary.VB6CheckBox
    Public WithEvents ChkFormacaoEscolar As VBLibrary.VB6CheckBox
    Public WithEvents ChkExperiencia As VBLibrary.VB6CheckBox
    Public WithEvents ChkCursos As VBLibrary.VB6CheckBox
    Public WithEvents CmdDialog_old As VBLibrary.VB6CommonDialog
    Public WithEvents CmdBusca As VBLibrary.VB6CommandButton
    Public WithEvents TxtDir As VBLibrary.VB6TextBox
    Public WithEvents CRFILIAL1 As CRSelFilial80.CRFILIAL
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents chkReprocessa As VBLibrary.VB6CheckBox
    Public WithEvents chkCargos As VBLibrary.VB6CheckBox
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optErro_001 As VBLibrary.VB6OptionButton
    Public WithEvents optErro_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdImporta As VBLibrary.VB6CommandButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
