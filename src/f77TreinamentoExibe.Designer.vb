<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77TreinamentoExibe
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
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77TreinamentoExibe))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label15 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label3 = New VBLibrary.VB6Label
        Me.lblSituacao = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.lblTitEvento = New VBLibrary.VB6Label
        Me.lblEvento = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.lblConceito = New VBLibrary.VB6Label
        Me.lblArea = New VBLibrary.VB6Label
        Me.lblQH = New VBLibrary.VB6Label
        Me.lblPais = New VBLibrary.VB6Label
        Me.lblEstado = New VBLibrary.VB6Label
        Me.lblCidade = New VBLibrary.VB6Label
        Me.lblDtFim = New VBLibrary.VB6Label
        Me.lblDtInicio = New VBLibrary.VB6Label
        Me.lblCurso = New VBLibrary.VB6Label
        Me.lblCodCurso = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label100 = New VBLibrary.VB6Label
        Me.Label16 = New VBLibrary.VB6Label
        Me.Label17 = New VBLibrary.VB6Label
        Me.Label18 = New VBLibrary.VB6Label
        Me.Label19 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleFixedSingle
        Me.Picture1.Controls.Add(Me.Label15)
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(390, 65)
        Me.Picture1.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(137, 13)
        Me.Label15.TabIndex = 23
        Me.Label15.Text = "Cursos de Treinamento"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(28, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(333, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Realizados na ou pela Empresa. Atualizado a partir do Mód. de Trein."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 65)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(390, 39)
        Me.CRTBAR1.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 357)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Situação"
        '
        'lblSituacao
        '
        Me.lblSituacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblSituacao.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSituacao.ForeColor = System.Drawing.Color.Blue
        Me.lblSituacao.Location = New System.Drawing.Point(92, 356)
        Me.lblSituacao.Name = "lblSituacao"
        Me.lblSituacao.Size = New System.Drawing.Size(137, 17)
        Me.lblSituacao.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(54, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Título"
        '
        'lblTitEvento
        '
        Me.lblTitEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitEvento.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblTitEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblTitEvento.Location = New System.Drawing.Point(92, 140)
        Me.lblTitEvento.Name = "lblTitEvento"
        Me.lblTitEvento.Size = New System.Drawing.Size(281, 17)
        Me.lblTitEvento.TabIndex = 26
        '
        'lblEvento
        '
        Me.lblEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvento.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblEvento.Location = New System.Drawing.Point(92, 116)
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(93, 17)
        Me.lblEvento.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Cód. do Evento"
        '
        'lblConceito
        '
        Me.lblConceito.BackColor = System.Drawing.SystemColors.Control
        Me.lblConceito.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceito.ForeColor = System.Drawing.Color.Blue
        Me.lblConceito.Location = New System.Drawing.Point(92, 380)
        Me.lblConceito.Name = "lblConceito"
        Me.lblConceito.Size = New System.Drawing.Size(277, 17)
        Me.lblConceito.TabIndex = 19
        '
        'lblArea
        '
        Me.lblArea.BackColor = System.Drawing.SystemColors.Control
        Me.lblArea.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.Blue
        Me.lblArea.Location = New System.Drawing.Point(92, 332)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(277, 17)
        Me.lblArea.TabIndex = 18
        '
        'lblQH
        '
        Me.lblQH.BackColor = System.Drawing.SystemColors.Control
        Me.lblQH.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblQH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQH.ForeColor = System.Drawing.Color.Blue
        Me.lblQH.Location = New System.Drawing.Point(92, 308)
        Me.lblQH.Name = "lblQH"
        Me.lblQH.Size = New System.Drawing.Size(61, 17)
        Me.lblQH.TabIndex = 17
        Me.lblQH.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPais
        '
        Me.lblPais.BackColor = System.Drawing.SystemColors.Control
        Me.lblPais.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPais.ForeColor = System.Drawing.Color.Blue
        Me.lblPais.Location = New System.Drawing.Point(92, 284)
        Me.lblPais.Name = "lblPais"
        Me.lblPais.Size = New System.Drawing.Size(277, 17)
        Me.lblPais.TabIndex = 16
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.SystemColors.Control
        Me.lblEstado.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.Color.Blue
        Me.lblEstado.Location = New System.Drawing.Point(92, 260)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(25, 17)
        Me.lblEstado.TabIndex = 15
        '
        'lblCidade
        '
        Me.lblCidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblCidade.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCidade.ForeColor = System.Drawing.Color.Blue
        Me.lblCidade.Location = New System.Drawing.Point(92, 236)
        Me.lblCidade.Name = "lblCidade"
        Me.lblCidade.Size = New System.Drawing.Size(277, 17)
        Me.lblCidade.TabIndex = 14
        '
        'lblDtFim
        '
        Me.lblDtFim.BackColor = System.Drawing.SystemColors.Control
        Me.lblDtFim.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblDtFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtFim.ForeColor = System.Drawing.Color.Blue
        Me.lblDtFim.Location = New System.Drawing.Point(260, 212)
        Me.lblDtFim.Name = "lblDtFim"
        Me.lblDtFim.Size = New System.Drawing.Size(77, 17)
        Me.lblDtFim.TabIndex = 13
        '
        'lblDtInicio
        '
        Me.lblDtInicio.BackColor = System.Drawing.SystemColors.Control
        Me.lblDtInicio.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblDtInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDtInicio.ForeColor = System.Drawing.Color.Blue
        Me.lblDtInicio.Location = New System.Drawing.Point(92, 212)
        Me.lblDtInicio.Name = "lblDtInicio"
        Me.lblDtInicio.Size = New System.Drawing.Size(73, 17)
        Me.lblDtInicio.TabIndex = 12
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(92, 188)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(277, 17)
        Me.lblCurso.TabIndex = 11
        '
        'lblCodCurso
        '
        Me.lblCodCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants._VB6BorderStyleSolid
        Me.lblCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCodCurso.Location = New System.Drawing.Point(92, 164)
        Me.lblCodCurso.Name = "lblCodCurso"
        Me.lblCodCurso.Size = New System.Drawing.Size(73, 17)
        Me.lblCodCurso.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(30, 164)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Cód. Curso"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 188)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Denominação"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label100.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Location = New System.Drawing.Point(60, 332)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(29, 13)
        Me.Label100.TabIndex = 7
        Me.Label100.Text = "Área"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(49, 236)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(40, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Cidade"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(49, 260)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Estado"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(60, 284)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "País"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(29, 212)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Data Início"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(17, 308)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Carga Horária"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(186, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Data Término"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants._VB6BackStyleTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(40, 380)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Conceito"
        '
        'f77TreinamentoExibe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(390, 411)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSituacao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblTitEvento)
        Me.Controls.Add(Me.lblEvento)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblConceito)
        Me.Controls.Add(Me.lblArea)
        Me.Controls.Add(Me.lblQH)
        Me.Controls.Add(Me.lblPais)
        Me.Controls.Add(Me.lblEstado)
        Me.Controls.Add(Me.lblCidade)
        Me.Controls.Add(Me.lblDtFim)
        Me.Controls.Add(Me.lblDtInicio)
        Me.Controls.Add(Me.lblCurso)
        Me.Controls.Add(Me.lblCodCurso)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label100)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.HelpContextID = 100106000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77TreinamentoExibe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Currículo"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblSituacao As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblTitEvento As VBLibrary.VB6Label
    Public WithEvents lblEvento As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblConceito As VBLibrary.VB6Label
    Public WithEvents lblArea As VBLibrary.VB6Label
    Public WithEvents lblQH As VBLibrary.VB6Label
    Public WithEvents lblPais As VBLibrary.VB6Label
    Public WithEvents lblEstado As VBLibrary.VB6Label
    Public WithEvents lblCidade As VBLibrary.VB6Label
    Public WithEvents lblDtFim As VBLibrary.VB6Label
    Public WithEvents lblDtInicio As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents lblCodCurso As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label100 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
End Class
