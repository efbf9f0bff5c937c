<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77FormacaoEditaNew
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

    Public optSitValidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public opAjuda As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opBolsa As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opPerCurso As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opTpInstit As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opAndamento As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77FormacaoEditaNew))
        Me.chkDtValidada = New VBLibrary.VB6CheckBox
        Me.frSitValidade = New VBLibrary.VB6Frame
        Me.optSitValidade_002 = New VBLibrary.VB6OptionButton
        Me.optSitValidade_001 = New VBLibrary.VB6OptionButton
        Me.optSitValidade_000 = New VBLibrary.VB6OptionButton
        Me.PL1 = New CRPLst80.PL
        Me.cmdPList_005 = New VBLibrary.VB6CommandButton
        Me.txFaseCurso = New VBLibrary.VB6TextBox
        Me.txPercAjuda = New VBLibrary.VB6TextBox
        Me.txPercBolsa = New VBLibrary.VB6TextBox
        Me.Frame5 = New VBLibrary.VB6Frame
        Me.opAjuda_001 = New VBLibrary.VB6OptionButton
        Me.opAjuda_000 = New VBLibrary.VB6OptionButton
        Me.Frame4 = New VBLibrary.VB6Frame
        Me.opBolsa_001 = New VBLibrary.VB6OptionButton
        Me.opBolsa_000 = New VBLibrary.VB6OptionButton
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.opPerCurso_002 = New VBLibrary.VB6OptionButton
        Me.opPerCurso_001 = New VBLibrary.VB6OptionButton
        Me.opPerCurso_000 = New VBLibrary.VB6OptionButton
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opTpInstit_000 = New VBLibrary.VB6OptionButton
        Me.opTpInstit_001 = New VBLibrary.VB6OptionButton
        Me.txDtInterrupcao = New VBLibrary.VB6TextBox
        Me.cmdPList_004 = New VBLibrary.VB6CommandButton
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton
        Me.txGrupoCursos = New VBLibrary.VB6TextBox
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton
        Me.txGrauInstrucao = New VBLibrary.VB6TextBox
        Me.txEnfase = New VBLibrary.VB6TextBox
        Me.txDataTermino = New VBLibrary.VB6TextBox
        Me.txDataInicio = New VBLibrary.VB6TextBox
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.txObservacao = New VBLibrary.VB6TextBox
        Me.txNroSeq = New VBLibrary.VB6TextBox
        Me.txDenominacao = New VBLibrary.VB6TextBox
        Me.txNivel = New VBLibrary.VB6TextBox
        Me.txEntidade = New VBLibrary.VB6TextBox
        Me.txCidade = New VBLibrary.VB6TextBox
        Me.txEstado = New VBLibrary.VB6TextBox
        Me.txPais = New VBLibrary.VB6TextBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.opAndamento_001 = New VBLibrary.VB6OptionButton
        Me.opAndamento_000 = New VBLibrary.VB6OptionButton
        Me.opAndamento_002 = New VBLibrary.VB6OptionButton
        Me.opAndamento_003 = New VBLibrary.VB6OptionButton
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblFaseCurso = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.lblGrauInstrucao = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label28 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblNivel = New VBLibrary.VB6Label
        Me.frSitValidade.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkDtValidada
        '
        Me.chkDtValidada.BackColor = System.Drawing.SystemColors.Control
        Me.chkDtValidada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDtValidada.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDtValidada.Location = New System.Drawing.Point(188, 360)
        Me.chkDtValidada.Name = "chkDtValidada"
        Me.chkDtValidada.Size = New System.Drawing.Size(97, 17)
        Me.chkDtValidada.TabIndex = 70
        Me.chkDtValidada.Text = "Datas Validadas"
        Me.chkDtValidada.UseVisualStyleBackColor = False
        '
        'frSitValidade
        '
        Me.frSitValidade.BackColor = System.Drawing.SystemColors.Control
        Me.frSitValidade.Controls.Add(Me.optSitValidade_002)
        Me.frSitValidade.Controls.Add(Me.optSitValidade_001)
        Me.frSitValidade.Controls.Add(Me.optSitValidade_000)
        Me.frSitValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSitValidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSitValidade.Location = New System.Drawing.Point(228, 88)
        Me.frSitValidade.Name = "frSitValidade"
        Me.frSitValidade.Size = New System.Drawing.Size(373, 33)
        Me.frSitValidade.TabIndex = 66
        Me.frSitValidade.TabStop = False
        Me.frSitValidade.Text = "Situação"
        '
        'optSitValidade_002
        '
        Me.optSitValidade_002.BackColor = System.Drawing.SystemColors.Control
        Me.optSitValidade_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSitValidade_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSitValidade_002.Location = New System.Drawing.Point(224, 12)
        Me.optSitValidade_002.Name = "optSitValidade_002"
        Me.optSitValidade_002.Size = New System.Drawing.Size(143, 17)
        Me.optSitValidade_002.TabIndex = 69
        Me.optSitValidade_002.TabStop = True
        Me.optSitValidade_002.Text = "Retornado para Ajuste"
        Me.optSitValidade_002.UseVisualStyleBackColor = False
        '
        'optSitValidade_001
        '
        Me.optSitValidade_001.BackColor = System.Drawing.SystemColors.Control
        Me.optSitValidade_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSitValidade_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSitValidade_001.Location = New System.Drawing.Point(120, 12)
        Me.optSitValidade_001.Name = "optSitValidade_001"
        Me.optSitValidade_001.Size = New System.Drawing.Size(95, 17)
        Me.optSitValidade_001.TabIndex = 68
        Me.optSitValidade_001.TabStop = True
        Me.optSitValidade_001.Text = "Pendente"
        Me.optSitValidade_001.UseVisualStyleBackColor = False
        '
        'optSitValidade_000
        '
        Me.optSitValidade_000.BackColor = System.Drawing.SystemColors.Control
        Me.optSitValidade_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSitValidade_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSitValidade_000.Location = New System.Drawing.Point(20, 12)
        Me.optSitValidade_000.Name = "optSitValidade_000"
        Me.optSitValidade_000.Size = New System.Drawing.Size(95, 17)
        Me.optSitValidade_000.TabIndex = 67
        Me.optSitValidade_000.TabStop = True
        Me.optSitValidade_000.Text = "Aprovado"
        Me.optSitValidade_000.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(200, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 71
        '
        'cmdPList_005
        '
        Me.cmdPList_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_005.DisabledPicture = CType(resources.GetObject("cmdPList_005.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_005.Location = New System.Drawing.Point(253, 323)
        Me.cmdPList_005.Name = "cmdPList_005"
        Me.cmdPList_005.Picture = CType(resources.GetObject("cmdPList_005.Picture"), System.Drawing.Image)
        Me.cmdPList_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_005.TabIndex = 10
        Me.cmdPList_005.Text = "..."
        Me.cmdPList_005.UseVisualStyleBackColor = False
        '
        'txFaseCurso
        '
        Me.txFaseCurso.Enabled = False
        Me.txFaseCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFaseCurso.Location = New System.Drawing.Point(176, 324)
        Me.txFaseCurso.Name = "txFaseCurso"
        Me.txFaseCurso.Size = New System.Drawing.Size(73, 20)
        Me.txFaseCurso.TabIndex = 63
        Me.txFaseCurso.TabStop = False
        '
        'txPercAjuda
        '
        Me.txPercAjuda.Enabled = False
        Me.txPercAjuda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPercAjuda.Location = New System.Drawing.Point(151, 484)
        Me.txPercAjuda.MaxLength = 10
        Me.txPercAjuda.Name = "txPercAjuda"
        Me.txPercAjuda.Size = New System.Drawing.Size(56, 20)
        Me.txPercAjuda.TabIndex = 27
        '
        'txPercBolsa
        '
        Me.txPercBolsa.Enabled = False
        Me.txPercBolsa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPercBolsa.Location = New System.Drawing.Point(151, 444)
        Me.txPercBolsa.MaxLength = 10
        Me.txPercBolsa.Name = "txPercBolsa"
        Me.txPercBolsa.Size = New System.Drawing.Size(56, 20)
        Me.txPercBolsa.TabIndex = 24
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.opAjuda_001)
        Me.Frame5.Controls.Add(Me.opAjuda_000)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 474)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(136, 38)
        Me.Frame5.TabIndex = 60
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Ajuda Fund./Empresa"
        '
        'opAjuda_001
        '
        Me.opAjuda_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAjuda_001.Checked = True
        Me.opAjuda_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAjuda_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAjuda_001.Location = New System.Drawing.Point(60, 16)
        Me.opAjuda_001.Name = "opAjuda_001"
        Me.opAjuda_001.Size = New System.Drawing.Size(47, 17)
        Me.opAjuda_001.TabIndex = 26
        Me.opAjuda_001.TabStop = True
        Me.opAjuda_001.Text = "Não"
        Me.opAjuda_001.UseVisualStyleBackColor = False
        '
        'opAjuda_000
        '
        Me.opAjuda_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAjuda_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAjuda_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAjuda_000.Location = New System.Drawing.Point(8, 15)
        Me.opAjuda_000.Name = "opAjuda_000"
        Me.opAjuda_000.Size = New System.Drawing.Size(47, 17)
        Me.opAjuda_000.TabIndex = 25
        Me.opAjuda_000.TabStop = True
        Me.opAjuda_000.Text = "Sim"
        Me.opAjuda_000.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opBolsa_001)
        Me.Frame4.Controls.Add(Me.opBolsa_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 432)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(136, 38)
        Me.Frame4.TabIndex = 59
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Bolsa de Estudos"
        '
        'opBolsa_001
        '
        Me.opBolsa_001.BackColor = System.Drawing.SystemColors.Control
        Me.opBolsa_001.Checked = True
        Me.opBolsa_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opBolsa_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opBolsa_001.Location = New System.Drawing.Point(60, 16)
        Me.opBolsa_001.Name = "opBolsa_001"
        Me.opBolsa_001.Size = New System.Drawing.Size(47, 17)
        Me.opBolsa_001.TabIndex = 23
        Me.opBolsa_001.TabStop = True
        Me.opBolsa_001.Text = "Não"
        Me.opBolsa_001.UseVisualStyleBackColor = False
        '
        'opBolsa_000
        '
        Me.opBolsa_000.BackColor = System.Drawing.SystemColors.Control
        Me.opBolsa_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opBolsa_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opBolsa_000.Location = New System.Drawing.Point(8, 16)
        Me.opBolsa_000.Name = "opBolsa_000"
        Me.opBolsa_000.Size = New System.Drawing.Size(47, 17)
        Me.opBolsa_000.TabIndex = 22
        Me.opBolsa_000.TabStop = True
        Me.opBolsa_000.Text = "Sim"
        Me.opBolsa_000.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opPerCurso_002)
        Me.Frame3.Controls.Add(Me.opPerCurso_001)
        Me.Frame3.Controls.Add(Me.opPerCurso_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 388)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(201, 38)
        Me.Frame3.TabIndex = 58
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Período do Curso"
        '
        'opPerCurso_002
        '
        Me.opPerCurso_002.BackColor = System.Drawing.SystemColors.Control
        Me.opPerCurso_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPerCurso_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPerCurso_002.Location = New System.Drawing.Point(140, 16)
        Me.opPerCurso_002.Name = "opPerCurso_002"
        Me.opPerCurso_002.Size = New System.Drawing.Size(55, 17)
        Me.opPerCurso_002.TabIndex = 17
        Me.opPerCurso_002.TabStop = True
        Me.opPerCurso_002.Text = "Noite"
        Me.opPerCurso_002.UseVisualStyleBackColor = False
        '
        'opPerCurso_001
        '
        Me.opPerCurso_001.BackColor = System.Drawing.SystemColors.Control
        Me.opPerCurso_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPerCurso_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPerCurso_001.Location = New System.Drawing.Point(76, 16)
        Me.opPerCurso_001.Name = "opPerCurso_001"
        Me.opPerCurso_001.Size = New System.Drawing.Size(59, 17)
        Me.opPerCurso_001.TabIndex = 16
        Me.opPerCurso_001.TabStop = True
        Me.opPerCurso_001.Text = "Tarde"
        Me.opPerCurso_001.UseVisualStyleBackColor = False
        '
        'opPerCurso_000
        '
        Me.opPerCurso_000.BackColor = System.Drawing.SystemColors.Control
        Me.opPerCurso_000.Checked = True
        Me.opPerCurso_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opPerCurso_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opPerCurso_000.Location = New System.Drawing.Point(8, 16)
        Me.opPerCurso_000.Name = "opPerCurso_000"
        Me.opPerCurso_000.Size = New System.Drawing.Size(63, 17)
        Me.opPerCurso_000.TabIndex = 15
        Me.opPerCurso_000.TabStop = True
        Me.opPerCurso_000.Text = "Manhã"
        Me.opPerCurso_000.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opTpInstit_000)
        Me.Frame2.Controls.Add(Me.opTpInstit_001)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 348)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(169, 36)
        Me.Frame2.TabIndex = 57
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Tipo de Instituição"
        '
        'opTpInstit_000
        '
        Me.opTpInstit_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpInstit_000.Checked = True
        Me.opTpInstit_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpInstit_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpInstit_000.Location = New System.Drawing.Point(16, 16)
        Me.opTpInstit_000.Name = "opTpInstit_000"
        Me.opTpInstit_000.Size = New System.Drawing.Size(71, 16)
        Me.opTpInstit_000.TabIndex = 12
        Me.opTpInstit_000.TabStop = True
        Me.opTpInstit_000.Text = "Pública"
        Me.opTpInstit_000.UseVisualStyleBackColor = False
        '
        'opTpInstit_001
        '
        Me.opTpInstit_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpInstit_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpInstit_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpInstit_001.Location = New System.Drawing.Point(92, 16)
        Me.opTpInstit_001.Name = "opTpInstit_001"
        Me.opTpInstit_001.Size = New System.Drawing.Size(67, 16)
        Me.opTpInstit_001.TabIndex = 13
        Me.opTpInstit_001.TabStop = True
        Me.opTpInstit_001.Text = "Privada"
        Me.opTpInstit_001.UseVisualStyleBackColor = False
        '
        'txDtInterrupcao
        '
        Me.txDtInterrupcao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDtInterrupcao.Location = New System.Drawing.Point(92, 324)
        Me.txDtInterrupcao.MaxLength = 10
        Me.txDtInterrupcao.Name = "txDtInterrupcao"
        Me.txDtInterrupcao.Size = New System.Drawing.Size(76, 20)
        Me.txDtInterrupcao.TabIndex = 9
        '
        'cmdPList_004
        '
        Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_004.DisabledPicture = CType(resources.GetObject("cmdPList_004.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_004.Location = New System.Drawing.Point(579, 162)
        Me.cmdPList_004.Name = "cmdPList_004"
        Me.cmdPList_004.Picture = CType(resources.GetObject("cmdPList_004.Picture"), System.Drawing.Image)
        Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_004.TabIndex = 54
        Me.cmdPList_004.Text = "..."
        Me.cmdPList_004.UseVisualStyleBackColor = False
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.DisabledPicture = CType(resources.GetObject("cmdPList_003.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(579, 123)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Picture = CType(resources.GetObject("cmdPList_003.Picture"), System.Drawing.Image)
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 53
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'txGrupoCursos
        '
        Me.txGrupoCursos.Enabled = False
        Me.txGrupoCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoCursos.Location = New System.Drawing.Point(8, 124)
        Me.txGrupoCursos.MaxLength = 70
        Me.txGrupoCursos.Name = "txGrupoCursos"
        Me.txGrupoCursos.Size = New System.Drawing.Size(566, 20)
        Me.txGrupoCursos.TabIndex = 51
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.DisabledPicture = CType(resources.GetObject("cmdPList_002.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(46, 203)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Picture = CType(resources.GetObject("cmdPList_002.Picture"), System.Drawing.Image)
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 1
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'txGrauInstrucao
        '
        Me.txGrauInstrucao.Enabled = False
        Me.txGrauInstrucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrauInstrucao.Location = New System.Drawing.Point(8, 204)
        Me.txGrauInstrucao.Name = "txGrauInstrucao"
        Me.txGrauInstrucao.Size = New System.Drawing.Size(33, 20)
        Me.txGrauInstrucao.TabIndex = 49
        '
        'txEnfase
        '
        Me.txEnfase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEnfase.Location = New System.Drawing.Point(8, 244)
        Me.txEnfase.MaxLength = 70
        Me.txEnfase.Name = "txEnfase"
        Me.txEnfase.Size = New System.Drawing.Size(593, 20)
        Me.txEnfase.TabIndex = 3
        '
        'txDataTermino
        '
        Me.txDataTermino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDataTermino.Location = New System.Drawing.Point(524, 324)
        Me.txDataTermino.MaxLength = 10
        Me.txDataTermino.Name = "txDataTermino"
        Me.txDataTermino.Size = New System.Drawing.Size(77, 20)
        Me.txDataTermino.TabIndex = 11
        '
        'txDataInicio
        '
        Me.txDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDataInicio.Location = New System.Drawing.Point(8, 324)
        Me.txDataInicio.MaxLength = 10
        Me.txDataInicio.Name = "txDataInicio"
        Me.txDataInicio.Size = New System.Drawing.Size(76, 20)
        Me.txDataInicio.TabIndex = 8
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label15)
        Me.Picture1.Controls.Add(Me.Label16)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(610, 49)
        Me.Picture1.TabIndex = 44
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 13)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Formação Escolar"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(28, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(225, 13)
        Me.Label16.TabIndex = 45
        Me.Label16.Text = "Manutenção dos dados da Formação Escolar."
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(216, 444)
        Me.txObservacao.MaxLength = 255
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(385, 59)
        Me.txObservacao.TabIndex = 28
        '
        'txNroSeq
        '
        Me.txNroSeq.Enabled = False
        Me.txNroSeq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroSeq.Location = New System.Drawing.Point(8, 163)
        Me.txNroSeq.MaxLength = 5
        Me.txNroSeq.Name = "txNroSeq"
        Me.txNroSeq.Size = New System.Drawing.Size(57, 20)
        Me.txNroSeq.TabIndex = 31
        Me.txNroSeq.TabStop = False
        '
        'txDenominacao
        '
        Me.txDenominacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenominacao.Location = New System.Drawing.Point(72, 163)
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.Size = New System.Drawing.Size(502, 20)
        Me.txDenominacao.TabIndex = 0
        '
        'txNivel
        '
        Me.txNivel.Enabled = False
        Me.txNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNivel.Location = New System.Drawing.Point(300, 204)
        Me.txNivel.Name = "txNivel"
        Me.txNivel.Size = New System.Drawing.Size(49, 20)
        Me.txNivel.TabIndex = 30
        Me.txNivel.TabStop = False
        '
        'txEntidade
        '
        Me.txEntidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEntidade.Location = New System.Drawing.Point(8, 284)
        Me.txEntidade.MaxLength = 70
        Me.txEntidade.Name = "txEntidade"
        Me.txEntidade.Size = New System.Drawing.Size(298, 20)
        Me.txEntidade.TabIndex = 4
        '
        'txCidade
        '
        Me.txCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCidade.Location = New System.Drawing.Point(316, 284)
        Me.txCidade.MaxLength = 30
        Me.txCidade.Name = "txCidade"
        Me.txCidade.Size = New System.Drawing.Size(215, 20)
        Me.txCidade.TabIndex = 5
        '
        'txEstado
        '
        Me.txEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstado.Location = New System.Drawing.Point(540, 284)
        Me.txEstado.MaxLength = 2
        Me.txEstado.Name = "txEstado"
        Me.txEstado.Size = New System.Drawing.Size(33, 20)
        Me.txEstado.TabIndex = 6
        '
        'txPais
        '
        Me.txPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPais.Location = New System.Drawing.Point(300, 360)
        Me.txPais.MaxLength = 20
        Me.txPais.Name = "txPais"
        Me.txPais.Size = New System.Drawing.Size(301, 20)
        Me.txPais.TabIndex = 14
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.opAndamento_001)
        Me.Frame1.Controls.Add(Me.opAndamento_000)
        Me.Frame1.Controls.Add(Me.opAndamento_002)
        Me.Frame1.Controls.Add(Me.opAndamento_003)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(216, 388)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(385, 38)
        Me.Frame1.TabIndex = 29
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Andamento"
        '
        'opAndamento_001
        '
        Me.opAndamento_001.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_001.Location = New System.Drawing.Point(94, 16)
        Me.opAndamento_001.Name = "opAndamento_001"
        Me.opAndamento_001.Size = New System.Drawing.Size(103, 17)
        Me.opAndamento_001.TabIndex = 19
        Me.opAndamento_001.TabStop = True
        Me.opAndamento_001.Text = "Em Andamento"
        Me.opAndamento_001.UseVisualStyleBackColor = False
        '
        'opAndamento_000
        '
        Me.opAndamento_000.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_000.Checked = True
        Me.opAndamento_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_000.Location = New System.Drawing.Point(16, 16)
        Me.opAndamento_000.Name = "opAndamento_000"
        Me.opAndamento_000.Size = New System.Drawing.Size(75, 17)
        Me.opAndamento_000.TabIndex = 18
        Me.opAndamento_000.TabStop = True
        Me.opAndamento_000.Text = "Concluído"
        Me.opAndamento_000.UseVisualStyleBackColor = False
        '
        'opAndamento_002
        '
        Me.opAndamento_002.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_002.Location = New System.Drawing.Point(200, 16)
        Me.opAndamento_002.Name = "opAndamento_002"
        Me.opAndamento_002.Size = New System.Drawing.Size(86, 17)
        Me.opAndamento_002.TabIndex = 20
        Me.opAndamento_002.TabStop = True
        Me.opAndamento_002.Text = "Interrompido"
        Me.opAndamento_002.UseVisualStyleBackColor = False
        '
        'opAndamento_003
        '
        Me.opAndamento_003.BackColor = System.Drawing.SystemColors.Control
        Me.opAndamento_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opAndamento_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opAndamento_003.Location = New System.Drawing.Point(289, 16)
        Me.opAndamento_003.Name = "opAndamento_003"
        Me.opAndamento_003.Size = New System.Drawing.Size(93, 17)
        Me.opAndamento_003.TabIndex = 21
        Me.opAndamento_003.TabStop = True
        Me.opAndamento_003.Text = "Abandonado"
        Me.opAndamento_003.UseVisualStyleBackColor = False
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.DisabledPicture = CType(resources.GetObject("cmdPList_000.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(354, 203)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 2
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.DisabledPicture = CType(resources.GetObject("cmdPList_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(578, 283)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 7
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(610, 39)
        Me.CRTBAR1.TabIndex = 43
        '
        'lblFaseCurso
        '
        Me.lblFaseCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblFaseCurso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFaseCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaseCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblFaseCurso.Location = New System.Drawing.Point(279, 327)
        Me.lblFaseCurso.Name = "lblFaseCurso"
        Me.lblFaseCurso.Size = New System.Drawing.Size(241, 13)
        Me.lblFaseCurso.TabIndex = 65
        Me.lblFaseCurso.Text = "lblFaseCurso"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(173, 308)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 64
        Me.Label19.Text = "Fase Curso"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(148, 468)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 62
        Me.Label18.Text = "Percentual"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(148, 428)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 13)
        Me.Label17.TabIndex = 61
        Me.Label17.Text = "Percentual"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(89, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Interrupção"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(5, 308)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Data Início"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 108)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(86, 13)
        Me.Label12.TabIndex = 52
        Me.Label12.Text = "Grupo de Cursos"
        '
        'lblGrauInstrucao
        '
        Me.lblGrauInstrucao.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrauInstrucao.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblGrauInstrucao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrauInstrucao.ForeColor = System.Drawing.Color.Blue
        Me.lblGrauInstrucao.Location = New System.Drawing.Point(74, 208)
        Me.lblGrauInstrucao.Name = "lblGrauInstrucao"
        Me.lblGrauInstrucao.Size = New System.Drawing.Size(217, 13)
        Me.lblGrauInstrucao.TabIndex = 50
        Me.lblGrauInstrucao.Text = "Grau Instrucao"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 13)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "Grau de Instrução Equivalente"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 228)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Ênfase"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(214, 428)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Observação"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 148)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "Sequencia"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(69, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(161, 13)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Denominação Formação Escolar"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(297, 188)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Nível"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 268)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Entidade/Instituição"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(313, 268)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Cidade"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(537, 268)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Estado"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(297, 344)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 13)
        Me.Label9.TabIndex = 35
        Me.Label9.Text = "País"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 34
        Me.Label10.Text = "Data Início"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(521, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 13)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Data Término"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.Color.Blue
        Me.lblNivel.Location = New System.Drawing.Point(380, 207)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(217, 13)
        Me.lblNivel.TabIndex = 32
        Me.lblNivel.Text = "Nivel"
        '
        'f77FormacaoEditaNew
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(610, 522)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkDtValidada)
        Me.Controls.Add(Me.frSitValidade)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdPList_005)
        Me.Controls.Add(Me.txFaseCurso)
        Me.Controls.Add(Me.txPercAjuda)
        Me.Controls.Add(Me.txPercBolsa)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.txDtInterrupcao)
        Me.Controls.Add(Me.cmdPList_004)
        Me.Controls.Add(Me.cmdPList_003)
        Me.Controls.Add(Me.txGrupoCursos)
        Me.Controls.Add(Me.cmdPList_002)
        Me.Controls.Add(Me.txGrauInstrucao)
        Me.Controls.Add(Me.txEnfase)
        Me.Controls.Add(Me.txDataTermino)
        Me.Controls.Add(Me.txDataInicio)
        Me.Controls.Add(Me.txObservacao)
        Me.Controls.Add(Me.txNroSeq)
        Me.Controls.Add(Me.txDenominacao)
        Me.Controls.Add(Me.txNivel)
        Me.Controls.Add(Me.txEntidade)
        Me.Controls.Add(Me.txCidade)
        Me.Controls.Add(Me.txEstado)
        Me.Controls.Add(Me.txPais)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmdPList_000)
        Me.Controls.Add(Me.cmdPList_001)
        Me.Controls.Add(Me.lblFaseCurso)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblGrauInstrucao)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblNivel)
        Me.HelpContextID = 100101000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(244, 118)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77FormacaoEditaNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Currículo"
        Me.frSitValidade.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents chkDtValidada As VBLibrary.VB6CheckBox
    Public WithEvents frSitValidade As VBLibrary.VB6Frame
    Public WithEvents optSitValidade_002 As VBLibrary.VB6OptionButton
    Public WithEvents optSitValidade_001 As VBLibrary.VB6OptionButton
    Public WithEvents optSitValidade_000 As VBLibrary.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPList_005 As VBLibrary.VB6CommandButton
    Public WithEvents txFaseCurso As VBLibrary.VB6TextBox
    Public WithEvents txPercAjuda As VBLibrary.VB6TextBox
    Public WithEvents txPercBolsa As VBLibrary.VB6TextBox
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents opAjuda_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAjuda_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents opBolsa_001 As VBLibrary.VB6OptionButton
    Public WithEvents opBolsa_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opPerCurso_002 As VBLibrary.VB6OptionButton
    Public WithEvents opPerCurso_001 As VBLibrary.VB6OptionButton
    Public WithEvents opPerCurso_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opTpInstit_000 As VBLibrary.VB6OptionButton
    Public WithEvents opTpInstit_001 As VBLibrary.VB6OptionButton
    Public WithEvents txDtInterrupcao As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPList_003 As VBLibrary.VB6CommandButton
    Public WithEvents txGrupoCursos As VBLibrary.VB6TextBox
    Public WithEvents cmdPList_002 As VBLibrary.VB6CommandButton
    Public WithEvents txGrauInstrucao As VBLibrary.VB6TextBox
    Public WithEvents txEnfase As VBLibrary.VB6TextBox
    Public WithEvents txDataTermino As VBLibrary.VB6TextBox
    Public WithEvents txDataInicio As VBLibrary.VB6TextBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents txObservacao As VBLibrary.VB6TextBox
    Public WithEvents txNroSeq As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents txNivel As VBLibrary.VB6TextBox
    Public WithEvents txEntidade As VBLibrary.VB6TextBox
    Public WithEvents txCidade As VBLibrary.VB6TextBox
    Public WithEvents txEstado As VBLibrary.VB6TextBox
    Public WithEvents txPais As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents opAndamento_001 As VBLibrary.VB6OptionButton
    Public WithEvents opAndamento_000 As VBLibrary.VB6OptionButton
    Public WithEvents opAndamento_002 As VBLibrary.VB6OptionButton
    Public WithEvents opAndamento_003 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPList_000 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPList_001 As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblFaseCurso As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents lblGrauInstrucao As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblNivel As VBLibrary.VB6Label
End Class
