' Imports records from a second database into the current one. The user first opens a source
' connection through the login dialog, and that enables the import button. The person-type and
' branch controls store their selections in form fields through their Resposta events. The import
' click checks those fields, builds an o76CVImporta, copies into it the source connection, the
' current database settings and the options, and calls Importa. The importer reports back through
' its Status and Progresso events, and Load and Unload raise and lower the shared
' I_ProcGeracaoAtivo counter.
Imports VBLibrary

Imports CR77Lib
Imports CR77LibLogin

Friend Class f76Importacao
	Inherits VB6Form
	
	''' <summary>
	''' Declared WithEvents so oImp_Status and oImp_Progresso receive its events; a new instance is
	''' assigned on each import click and released on unload.
	''' </summary>
	Private WithEvents oImp As o76CVImporta
	
	Dim sTipoPessoa As String = "" ' tipo de pessoa registros marcados como adequados
	Dim sCodAgrupMatr As String = "" ' tipo de matrícula da pessoa
	
	Dim iNatPessoa As Short ' [1] fisica [2] juridica
	Dim iTipoCadastro As Short ' [1] normal [2] objetivado
	''' <summary>
	''' Zero means no branch is selected, and cmdImporta_Click refuses to run while it is zero.
	''' </summary>
	Dim iNroFilial As Short
	
	Public optErro As VB6ControlArray(Of VB6OptionButton)
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
		AddHandler cmdImporta.Click, AddressOf cmdImporta_Click
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		optErro = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optErro_001, optErro_000})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub cmdAbreBanco_Click() Handles cmdAbreBanco.Click
		Dim iRed As Short
		
		On Error GoTo Ver_Erro
		
		' The button stays disabled when the dialog is cancelled or the same DSN is chosen, so an
		' import can only start with a valid source connection.
		cmdImporta.Enabled = False
		With Login
			.FixaTpBD = False
			' Shown modally, so the checks below run only after the dialog closes.
			f76Login.Show(1, Nothing)
			VB6Methods.DoEvents6()
			If .Aberto Then
				If .DSN = HSIS.BDDSN Then
					VB6Methods.MsgBox6("Selecione um DSN diferente do atual!", MsgBoxStyle.Critical, "Crítica")
				Else
					' The form keeps the connection and clears Login's reference to it;
					' Form_Unload releases it.
					impCnx = .Cnx
					.Cnx = Nothing
					stBar.Panels.Item(1).Text = .DSN & " (" & .PathBD & "/" & .NomeBD & ")"
					iClasseBDOrigem = .TpBD
					cmdImporta.Enabled = True
				End If
			End If
		End With
		
Fim_Exec: 
		Exit Sub
		
Ver_Erro: 
		iRed = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Abertura", 0)
		Resume Fim_Exec
	End Sub
	
	Private Sub cmdImporta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
		Dim iRed As Short
		
		On Error GoTo Ver_Erro
		
		' An empty value is what CRTPES1_Resposta stores when no valid person type is selected.
		If sTipoPessoa = "" Then
			VB6Methods.MsgBox6("Selecione o Tipo de Pessoa!", MsgBoxStyle.Critical, "Crítica")
			Exit Sub
		End If
		If iNroFilial = 0 Then
			VB6Methods.MsgBox6("Selecione a Filial!", MsgBoxStyle.Critical, "Crítica")
			Exit Sub
		End If
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		cmdImporta.Enabled = False
		' Each click builds a fresh importer, replacing any earlier one.
		oImp = New o76CVImporta
		With oImp
			.DBConexaoOrigem = impCnx
			.DBClasseOrigem = iClasseBDOrigem
			.DSN = Login.DSN
			.DBConexao = HSIS.BDConexao
			.DBClasse = HSIS.BDClasse
			.CodEmpresa = HSIS.CodEmpresa
			.NroEstacao = HSIS.NroEstacao
			.DirTemp = HSIS.DiretorioTemp
			.NroFilial = iNroFilial
			' The selected branch is passed both as the branch and as the key branch.
			.NroFilialChave = iNroFilial
			.TipoPessoa = sTipoPessoa
			.CodAgrupMatr = sCodAgrupMatr
			.NaturezaPessoa = iNatPessoa
			.TipoCadastro = iTipoCadastro
			.Reprocessa = chkReprocessa.Value
			.DesprezaMapa = chkCargos.Value
			' 1 is "Despreza e continua na próxima ocorrência", 0 "Interrompe o processo".
			.TratamentoErro = If(optErro(1).Value, 1, 0)
			.Importa()
		End With
		
Fim_Exec: 
		' The progress display is closed and the button re-enabled on both the normal path and the
		' error path.
		oProgresso.CR_Termina()
		cmdImporta.Enabled = True
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Ver_Erro: 
		iRed = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Importação", 0)
		Resume Fim_Exec
	End Sub
	
	Private Sub CRFILIAL1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRFILIAL1.Erro
		Dim iRed As Short
		iRed = oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub CRFILIAL1_Resposta(ByVal pModo As Boolean) Handles CRFILIAL1.Resposta
		If pModo Then
			iNroFilial = CRFILIAL1.CR_NroFilial
		Else
			iNroFilial = 0
		End If
		
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
		Dim lRed As Short
		
		On Error GoTo Ver_Erro
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		' Only the "SAI" key does anything, unloading the form; any other button only flips the
		' cursor.
		Select Case button.Key
            Case "SAI" : VB6Methods.Unload6(Me)
		End Select
		
Fim_Exec: 
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
Ver_Erro: 
		lRed = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Fim_Exec
		
	End Sub
	
	Private Sub CRTPES1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short) Handles CRTPES1.Erro
		Dim iRed As Short
		iRed = oErr.CR_ExibeErros(CodErro, Descricao, 16, OndeOcorreu, Tipo)
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub CRTPES1_Resposta(ByVal pModo As Boolean) Handles CRTPES1.Resposta
		If pModo Then
			sTipoPessoa = CRTPES1.CR_CodTipoPessoa
			sCodAgrupMatr = CRTPES1.CR_CodAgrupMatr
			' For example, a legal-entity person type with an objectivized register gives
			' iNatPessoa 2 and iTipoCadastro 2.
			If CRTPES1.CR_PessoaFisica Then
				iNatPessoa = 1
			Else
				iNatPessoa = 2
			End If
			If CRTPES1.CR_CadastroNormal Then
				iTipoCadastro = 1
			Else
				iTipoCadastro = 2
			End If
		Else
			sTipoPessoa = ""
		End If
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		setaHelpContextID(Me)
		
		Me.Top = 45
		Me.Left = 45
		
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000000")
		' optErro(1) is optErro_001 ("Despreza e continua na próxima ocorrência"): the array
		' indexes by the number in the control name.
		optErro(1).Value = True
		
		With CRTPES1
			.CR_DBClasse = HSIS.BDClasse
			.CR_DBConexao = HSIS.BDConexao
			.CR_IncluiMsgSelecao = True
			.CR_IncluiTODAS = False
			.CR_ModoDeCarga = CRTPes80.crEnumTPESModoCarga.CR_FILTRAR_POR_EMPRESA
			.CR_CodTpPessoaDefault = HSIS.TipoPessoaPadrao
			.CR_Carrega()
		End With
		
		With CRFILIAL1
			.CR_DBClasse = HSIS.BDClasse
			.CR_DBConexao = HSIS.BDConexao
			.CR_CodEmpresa = HSIS.CodEmpresa
			.CR_IncluiMsgSelecao = True
			.CR_IncluiTODAS = False
			.CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.CR_FILTRAR_POR_EMPRESA
			.CR_UsrNivel = 0
			.CR_UsrNome = HSIS.UsrNome
			.CR_Carrega()
		End With
		
		
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1 'inibe REAbertura do Arq.Progresso
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored so the counter decrement below still runs.
		On Error Resume Next
		impCnx = Nothing
		oImp = Nothing
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1 'permite REAbertura do Arq.Progresso
	End Sub
	
	Private Sub oImp_Status(ByVal Codigo As Integer, ByVal Descricao As String, ByVal Titulo As String, ByVal Tipo As CRLib80.crEnumTipoErro) Handles oImp.Status
		Dim iRed As Short
		' Code 0 is the end-of-import notice; any other code is the error that stopped it.
		If Codigo = 0 Then
			iRed = VB6Methods.MsgBox6("Importação concluída.", MsgBoxStyle.Information, Titulo)
		Else
			iRed = oErr.CR_ExibeErros(Codigo, Descricao, 16, Titulo, 0)
		End If
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' With Total 500 and Cont 120 the display text is "500/120"; the Boolean returned by
	''' CR_SetProgresso goes back to the importer through the ByRef Cancela.
	''' </summary>
	Private Sub oImp_Progresso(ByVal Total As Integer, ByVal Cont As Integer, ByVal GFlood As Short, ByVal Flood As Short, ByRef Cancela As Boolean) Handles oImp.Progresso
		oProgresso.CR_iAtivaGlobal = GFlood
		Cancela = oProgresso.CR_SetProgresso(Total & "/" & Cont, Flood)
	End Sub
End Class
