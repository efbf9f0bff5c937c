Option Strict Off
Option Explicit On

''' <summary>
''' "Sobre" dialog (Ajuda > Sobre): the program title and version, and the data of the current
''' session (user, company, data source and station).
''' </summary>
Friend Class f77InfoSessao
	Inherits VBLibrary.VB6Form
	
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
	
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents lblVersao As VBLibrary.VB6Label
	Public WithEvents frSessao As VBLibrary.VB6Frame
	Public WithEvents lblUsuario As VBLibrary.VB6Label
	Public WithEvents lblEmpresa As VBLibrary.VB6Label
	Public WithEvents lblDSN As VBLibrary.VB6Label
	Public WithEvents lblEstacao As VBLibrary.VB6Label
	Public WithEvents cmdOK As VBLibrary.VB6CommandButton
	
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.lblVersao = New VBLibrary.VB6Label
		Me.frSessao = New VBLibrary.VB6Frame
		Me.lblUsuario = New VBLibrary.VB6Label
		Me.lblEmpresa = New VBLibrary.VB6Label
		Me.lblDSN = New VBLibrary.VB6Label
		Me.lblEstacao = New VBLibrary.VB6Label
		Me.cmdOK = New VBLibrary.VB6CommandButton
		Me.frSessao.SuspendLayout()
		Me.SuspendLayout()
		'
		'lblTitulo
		'
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.Location = New System.Drawing.Point(12, 12)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(336, 22)
		Me.lblTitulo.TabIndex = 0
		Me.lblTitulo.Text = "CR Currículos"
		'
		'lblVersao
		'
		Me.lblVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersao.Location = New System.Drawing.Point(12, 40)
		Me.lblVersao.Name = "lblVersao"
		Me.lblVersao.Size = New System.Drawing.Size(336, 16)
		Me.lblVersao.TabIndex = 1
		Me.lblVersao.Text = "Versão:"
		'
		'frSessao
		'
		Me.frSessao.Controls.Add(Me.lblUsuario)
		Me.frSessao.Controls.Add(Me.lblEmpresa)
		Me.frSessao.Controls.Add(Me.lblDSN)
		Me.frSessao.Controls.Add(Me.lblEstacao)
		Me.frSessao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frSessao.Location = New System.Drawing.Point(12, 64)
		Me.frSessao.Name = "frSessao"
		Me.frSessao.Size = New System.Drawing.Size(336, 100)
		Me.frSessao.TabIndex = 2
		Me.frSessao.TabStop = False
		Me.frSessao.Text = "Sessão"
		'
		'lblUsuario
		'
		Me.lblUsuario.Location = New System.Drawing.Point(10, 20)
		Me.lblUsuario.Name = "lblUsuario"
		Me.lblUsuario.Size = New System.Drawing.Size(316, 16)
		Me.lblUsuario.TabIndex = 0
		Me.lblUsuario.Text = "Usuário:"
		'
		'lblEmpresa
		'
		Me.lblEmpresa.Location = New System.Drawing.Point(10, 38)
		Me.lblEmpresa.Name = "lblEmpresa"
		Me.lblEmpresa.Size = New System.Drawing.Size(316, 16)
		Me.lblEmpresa.TabIndex = 1
		Me.lblEmpresa.Text = "Empresa:"
		'
		'lblDSN
		'
		Me.lblDSN.Location = New System.Drawing.Point(10, 56)
		Me.lblDSN.Name = "lblDSN"
		Me.lblDSN.Size = New System.Drawing.Size(316, 16)
		Me.lblDSN.TabIndex = 2
		Me.lblDSN.Text = "Fonte de dados:"
		'
		'lblEstacao
		'
		Me.lblEstacao.Location = New System.Drawing.Point(10, 74)
		Me.lblEstacao.Name = "lblEstacao"
		Me.lblEstacao.Size = New System.Drawing.Size(316, 16)
		Me.lblEstacao.TabIndex = 3
		Me.lblEstacao.Text = "Estação:"
		'
		'cmdOK
		'
		Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Location = New System.Drawing.Point(273, 174)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(75, 23)
		Me.cmdOK.TabIndex = 3
		Me.cmdOK.Text = "OK"
		'
		'f77InfoSessao
		'
		Me.AcceptButton = Me.cmdOK
		Me.CancelButton = Me.cmdOK
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(360, 208)
		Me.Controls.Add(Me.lblTitulo)
		Me.Controls.Add(Me.lblVersao)
		Me.Controls.Add(Me.frSessao)
		Me.Controls.Add(Me.cmdOK)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "f77InfoSessao"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Sobre"
		Me.frSessao.ResumeLayout(False)
		Me.ResumeLayout(False)
		
	End Sub
	
	''' <summary>
	''' If any session property fails to read, the label for it keeps its designer text and the
	''' remaining labels are still filled.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		
		On Error Resume Next
		
		lblTitulo.Caption = "CR Currículos"
		lblVersao.Caption = "Versão: " & CR77Lib.gVersaoLicenca.Replace("777", "800")
		
		With CR77LibLogin.HSIS
			' The numeric user level is converted with CStr and shown between the user name and
			' the level name.
			lblUsuario.Caption = "Usuário: " & .UsrNome & " (nível " & CStr(.UsrNivel) & " - " & .UsrNomeNivel & ")"
			lblEmpresa.Caption = "Empresa: " & .CodEmpresa & " - " & .NomeEmpresa
			lblDSN.Caption = "Fonte de dados: " & .BDDSN
			' The session's station number is paired with the machine name from the environment.
			lblEstacao.Caption = "Estação: " & CStr(.NroEstacao) & " - " & System.Environment.MachineName
		End With
		
	End Sub
	
	''' <summary>
	''' cmdOK is both the accept and the cancel button, so pressing Enter or Esc also closes the
	''' dialog through this handler.
	''' </summary>
	Private Sub cmdOK_Click() Handles cmdOK.Click
		
		VBLibrary.VB6Methods.Unload6(Me)
		
	End Sub
	
End Class
