Option Strict Off
Option Explicit On

''' <summary>
''' Print dialog for the groups of school courses (CRL_GRUPO_FE), opened by f77GrpFE (IMPRIME).
''' The groups are listed by code or by name; the group selected in f77GrpFE (A_CCrl.CV_sCodigo)
''' may be printed alone.
''' </summary>
Friend Class f77GruposFEImprime
	Inherits VBLibrary.VB6Form
	
	''' <summary>
	''' Report manager used by sImprime; Form_Load replaces this instance with a new one before
	''' anything prints.
	''' </summary>
	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	' Group selected in f77GrpFE when the form was opened ("" when none).
	Private sCodGrupo As String = ""
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub
	
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents frOrdem As VBLibrary.VB6Frame
	Public WithEvents optCodigo As VBLibrary.VB6OptionButton
	Public WithEvents optNome As VBLibrary.VB6OptionButton
	Public WithEvents chkGrupo As VBLibrary.VB6CheckBox
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.frOrdem = New VBLibrary.VB6Frame
		Me.optCodigo = New VBLibrary.VB6OptionButton
		Me.optNome = New VBLibrary.VB6OptionButton
		Me.chkGrupo = New VBLibrary.VB6CheckBox
		Me.frOrdem.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 0)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(310, 39)
		Me.CRTBAR1.TabIndex = 3
		'
		'frOrdem
		'
		Me.frOrdem.BackColor = System.Drawing.SystemColors.Control
		Me.frOrdem.Controls.Add(Me.optCodigo)
		Me.frOrdem.Controls.Add(Me.optNome)
		Me.frOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frOrdem.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frOrdem.Location = New System.Drawing.Point(8, 48)
		Me.frOrdem.Name = "frOrdem"
		Me.frOrdem.Size = New System.Drawing.Size(289, 64)
		Me.frOrdem.TabIndex = 0
		Me.frOrdem.TabStop = False
		Me.frOrdem.Text = "Ordem"
		'
		'optCodigo
		'
		Me.optCodigo.BackColor = System.Drawing.SystemColors.Control
		Me.optCodigo.Checked = True
		Me.optCodigo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optCodigo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optCodigo.Location = New System.Drawing.Point(12, 18)
		Me.optCodigo.Name = "optCodigo"
		Me.optCodigo.Size = New System.Drawing.Size(200, 17)
		Me.optCodigo.TabIndex = 0
		Me.optCodigo.TabStop = True
		Me.optCodigo.Text = "Código"
		Me.optCodigo.UseVisualStyleBackColor = False
		'
		'optNome
		'
		Me.optNome.BackColor = System.Drawing.SystemColors.Control
		Me.optNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optNome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.optNome.Location = New System.Drawing.Point(12, 38)
		Me.optNome.Name = "optNome"
		Me.optNome.Size = New System.Drawing.Size(200, 17)
		Me.optNome.TabIndex = 1
		Me.optNome.TabStop = True
		Me.optNome.Text = "Denominação"
		Me.optNome.UseVisualStyleBackColor = False
		'
		'chkGrupo
		'
		Me.chkGrupo.BackColor = System.Drawing.SystemColors.Control
		Me.chkGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkGrupo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkGrupo.Location = New System.Drawing.Point(8, 120)
		Me.chkGrupo.Name = "chkGrupo"
		Me.chkGrupo.Size = New System.Drawing.Size(289, 17)
		Me.chkGrupo.TabIndex = 2
		Me.chkGrupo.Text = "Somente o grupo selecionado"
		Me.chkGrupo.UseVisualStyleBackColor = False
		'
		'f77GruposFEImprime
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(310, 148)
		Me.Controls.Add(Me.frOrdem)
		Me.Controls.Add(Me.chkGrupo)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "f77GruposFEImprime"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Grupos de Cursos de Formação Escolar"
		Me.frOrdem.ResumeLayout(False)
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		
	End Sub
	
	''' <summary>
	''' Toolbar dispatch by button key: "SAI" unloads the form and "IMPRIME" runs sImprime. Any
	''' other key only shows the hourglass and then restores the pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ErrorHandler
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Select Case button.Key
			Case "SAI"
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "IMPRIME"
				Call sImprime()
		End Select
		
ExitTBar_Clicado: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
ErrorHandler: 
		' After the error is shown, execution resumes at ExitTBar_Clicado so the pointer is reset
		' to the default.
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume ExitTBar_Clicado
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		' From here on, a failure in centering, toolbar setup or report setup is skipped, so the
		' form still opens.
		On Error Resume Next
		CR77LibView.CR_s76CenterForm(Me)
		
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0000001")
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		' The preview window is set up with the form caption as its title.
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Text)
		
		' The group selected in f77GrpFE may be printed alone; with none, all groups are printed.
		sCodGrupo = Trim(A_CCrl.CV_sCodigo & "")
		' Appending "" before Trim makes a missing code and a blank code both end up as "". Either
		' way the checkbox is cleared and disabled. With a code of " G01 " the caption becomes
		' "Somente o grupo G01".
		If sCodGrupo = "" Then
			chkGrupo.Checked = False
			chkGrupo.Enabled = False
		Else
			chkGrupo.Text = "Somente o grupo " & sCodGrupo
		End If
	End Sub
	
	Private Sub sImprime()
		On Error GoTo ErrorHandler
		Dim sOrdem As String
		Dim bSoGrupo As Boolean
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' Clearing the subreport name makes the following selection and formulas apply to the main
		' report.
		Report1.SubreportToChange = ""
		Call Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))
		
		' Single-group printing needs both the box checked and a non-empty code, so a disabled box
		' always prints every group.
		bSoGrupo = (chkGrupo.Checked And sCodGrupo <> "")
		If bSoGrupo Then
			' Single quotes in the code are doubled, so O'X is written as 'O''X' inside the
			' selection formula.
			Report1.SelectionFormula = "{CRL_GRUPO_FE.gcfCodGrupo} = '" & Replace(sCodGrupo, "'", "''") & "'"
		Else
			' An empty selection formula leaves all groups in the report.
			Report1.SelectionFormula = ""
		End If
		
		' Ordem: 0 = código do grupo, 1 = denominação.
		If optNome.Checked Then
			sOrdem = "1"
		Else
			sOrdem = "0"
		End If
		
		' Formula slot 0 gets the company name, quoted and with quotes doubled. Slot 1 gets the
		' numeric sort order.
		Call Report1.SetFormula(("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa & "", "'", "''") & "'"), 0)
		Call Report1.SetFormula(("Ordem= " & sOrdem), 1)
		Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrgf", False, 0)
		
		' Report errors come back as a return value, not as an exception.
		If Report1.Action(1) = False Then
			' On failure, the error code and message are taken from the report object itself.
			Call CR77Lib.oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", 0)
		Else
			' An audit entry is written only after a successful print. For example, sorting by
			' name for group G01 gives ".../Ordem: Denominação/Grupo: G01".
			Call CR77Lib.oAudit.CR_Registra("Grupos Cursos Formação Escolar/Imprime/Ordem: " & IIf(sOrdem = "1", "Denominação", "Código") & IIf(bSoGrupo, "/Grupo: " & sCodGrupo, ""))
		End If
		
ExitSub: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		' The error is shown and execution resumes at ExitSub, so the pointer is restored.
		Resume ExitSub
	End Sub
End Class
