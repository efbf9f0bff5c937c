' Prints the admission interview sheet report for a date interval, for either employees or
' candidates. Event handlers fill shared fields as the user works the form: cbFilial_Click sets
' the branch, opCand_Click sets the candidate flag, and CRMATR1_Resposta sets the chosen person
' and which scope options are enabled. PL1_Change fills in the sheet code picked through
' cmdPLst_Click. sImprime reads these fields and the scope options to build the report selection
' formula, then runs the report and records an audit entry.
Option Explicit On
Imports VB = Microsoft.VisualBasic

Imports VBLibrary
Imports VBLibrary.vb6ExtensionMethods

Partial Friend Class f77EntrAdmFichaImp
	
	
	
	'** Objeto do Report Manager **
	Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	''' <summary>
	''' Person code from the registration selector when exactly one person matched, otherwise -1;
	''' sImprime filters on it only when optOpc(2) is selected.
	''' </summary>
	Dim lCodPessoa As Integer
	''' <summary>
	''' Branch number taken from the combo's ItemData, or -1 when the combo has no selection; sent
	''' to the lotação picklist and to the branch filter in sImprime.
	''' </summary>
	Dim iNroFilial As Short
	''' <summary>
	''' 0 for employees and 1 for candidates, set in opCand_Click; sImprime uses it to choose
	''' between the contract start date and the registration date.
	''' </summary>
	Dim iCandidato As Short
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opCand_001, opCand_000})
		cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_001})
		optOpc = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOpc_003, optOpc_000, optOpc_002})
		MyBase.ObjectIsInitializing = False
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		
		' ListIndex -1 means no branch is selected, so -1 is stored instead of reading ItemData.
		If cbFilial.ListIndex = - 1 Then
			iNroFilial = - 1
		Else
            iNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
		End If
		
	End Sub
	
	
	' *******************************************************************
	' Dispara o picklist
	' *******************************************************************
	Private Sub cmdPLst_Click(ByRef Index As Short)
		
		Dim sSQL As String = ""
		Dim DataInicio As Object = Nothing
		Dim DataFinal As Object = Nothing
		
        ' The hourglass is reset by PL1_Change or PL1_TrapError, or directly on the early exits in
        ' case 2.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
		PL1.DBConexao = CR77LibLogin.HSIS.BDConexao
		' PL1 passes this index back to PL1_Change, which only copies results for index 1.
		PL1.Indice = Index 'Associado
		Select Case Index
			'Lotação
			Case 0
				' The lotação list is narrowed by company, branch, restriction type and user.
				PL1.Tipo = 3
				PL1.Titulo = "Lotação"
                PL1.CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
				PL1.NroFilial = iNroFilial
				PL1.Restricao = CR77Lib.oModObj.CR_TipoRestricao
				PL1.UserGrupo = CR77LibLogin.HSIS.UsrNivel
				PL1.UserID = CR77LibLogin.HSIS.UsrNome
			Case 1
				PL1.Tipo = 0 'crSql
				PL1.Titulo = "Fichas de Entrevista de Admissão"
				PL1.Campo1 = "efhCodFicha"
                PL1.Campo2 = "efhDenominacao"
				' For this picklist type, Sql holds only the table; Campo1 and Campo2 come back as
				' Retorno1 (code) and Retorno2 (name).
				PL1.Sql = "CRL_ENTRADM_FICHAHDR"
				PL1.SqlOrdCod = "ORDER BY efhCodFicha ASC"
				PL1.SqlOrdAlfa = "ORDER BY efhDenominacao ASC"
			Case 2
				
				'(Início) Consiste data inicio
                If Not VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
                    oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataInicio.SetFocus()
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If

                If Not VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
                    oErr.CR_Msg(22, vbInformation, "Crítica")
                    txeDataFinal.SetFocus()
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If
				
                DataInicio = txeDataInicio.FormattedText
                DataFinal = txeDataFinal.FormattedText
				
				'IdSelecao
				PL1.Tipo = 0 'crSql
				PL1.Titulo = "Identificação de Seleção"
				PL1.TituloCol2 = "Cód. Empresa"
				PL1.Campo1 = "DISTINCT rscIdSelecao"
				PL1.Campo2 = "mteCodEmpresa"
                ' As in case 1, the text starts from the table list, here two tables joined on the
                ' person code.
                sSQL = "SELECAO_RESCISAO, MATRICULA_EXTERNA "
				sSQL = sSQL & " WHERE mteCodEmpresa='" & CR77LibLogin.HSIS.CodEmpresa & "'"
				' Only non-candidate registrations are listed, whatever opCand is set to.
				sSQL = sSQL & " AND mteCandidato=0"
				sSQL = sSQL & " AND mteCodPessoa=rscCodPessoa"
                ' The dismissal date must fall between both form dates, each formatted by
                ' CR_FormatData for the database class in use.
                sSQL = sSQL & " AND  rscDataRescisao BETWEEN " & oLib.CR_FormatData(DataInicio, CR77LibLogin.HSIS.BDClasse)
				sSQL = sSQL & " AND " & oLib.CR_FormatData(DataFinal, CR77LibLogin.HSIS.BDClasse)
				
				PL1.Sql = sSQL
				PL1.SqlOrdCod = "ORDER BY rscIdSelecao ASC"
		End Select
		PL1.Ativa()
	End Sub
	
	' ************************************************************
	'   Tratamento das mensagens de erro do componente de seleção
	'    de matrículas
	' ************************************************************
	Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
		Dim Msg As Short
		' 16 is the critical message box style; the returned button value is not used.
		Msg = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
	End Sub
	
	
	' ************************************************************
	'   Matrícula possui apenas uma ocorrência ?
	' ************************************************************
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        ' Pending window messages are processed before the options are changed.
        Call DoEvents6()
        ' On a single match, the person code is kept and the single-person option is enabled and
        ' selected.
        If Status Then
            With CRMATR1
                lCodPessoa = .CR_oCodPessoa
            End With
            optOpc(2).Enabled = True
            optOpc(2).Value = True
        Else
            lCodPessoa = -1
            ' Restriction 2 disables option 3; restriction 3 also disables option 0 and leaves
            ' option 2 selected but disabled; otherwise option 2 is disabled and the selection
            ' moves to option 0 if option 2 had it.
            Select Case CR77Lib.oModObj.CR_TipoRestricao
                Case 2 'FILIAL
                    optOpc(3).Enabled = False
                Case 3 'LOTACAO
                    optOpc(3).Enabled = False
                    optOpc(0).Enabled = False
                    optOpc(2).Value = True
                    optOpc(2).Enabled = False
                Case Else 'EMPRESA
                    optOpc(2).Enabled = False
                    If optOpc(2).Value Then optOpc(0).Value = True
            End Select
        End If
    End Sub
	
	
	' *******************************************************************
	'  Rotina de trata chamada dos botoes da Toolbar
	' *******************************************************************
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		' Errors from closing or printing are shown under the title "Operação" instead of being
		' raised.
		On Error GoTo L1
		
		Select Case button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
			Case "IMPRIME"
				sImprime()
		End Select
		
		Exit Sub
L1: 
		Dim Msg As Short
        Msg = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
	End Sub
	
	' *******************************************************************
	'  Carrega configurações iniciais do Form.
	' *******************************************************************
	Private Sub Form_Load() Handles MyBase.Load
		
		Dim DtInicio As Short

        CR77Lib.setaHelpContextID(Me)
		
        Me.Icon = CR77LibView.FMDI.Icon
		' *********** Posiciona a Janela **************
        Me.Top = 20
        Me.Left = 50
		' *********************************************
		
		lblFicha.Caption = ""
		
		'** seta ToolBar **
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")
		
		' Replaces the instance created in the field declaration, then applies preview settings
		' using the form caption.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
		
		' Fills cbFilial; its ItemData values are read by cbFilial_Click.
		Call oModObj.CR_sCarregaFiliais(cbFilial, 2)
		
		' Defaults the interval to the current month, e.g. in March, 01/03/yyyy here and
		' 31/03/yyyy below.
		txeDataInicio.Text = VB6Methods.Format6("01/" & VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)
		
		' Despite its name, DtInicio holds the last day of the month and is used for the end date.
		DtInicio = oLib.CR_fUltimoDiaMes(Month(Today), Year(Today))
		
		txeDataFinal.Text = VB6Methods.Format6(CStr(DtInicio) & "/" & VB6Methods.Format6(Month(Today), "0#", 0, 0) & "/" & Year(Today), "dd/mm/yyyy", 0, 0)
		
		' Applies the same restriction rules as CRMATR1_Resposta before any person is chosen.
		If CR77Lib.oModObj.CR_TipoRestricao = 2 Then
			optOpc(3).Enabled = False
		ElseIf CR77Lib.oModObj.CR_TipoRestricao = 3 Then 
			optOpc(3).Enabled = False
			optOpc(0).Enabled = False
			optOpc(2).Value = True
		End If
		
		' No single person is chosen at start.
		lCodPessoa = - 1
        opCand(0).Value = True
		
	End Sub
	
	' ***************************************************
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		
	End Sub
	
	'   Ativado a partir da mudança da candidato/Colaborador
	' ************************************************************
	Private Sub opCand_Click(ByRef Index As Short)
		
		' The selector and its MATRIC settings are reset before restarting, so nothing chosen in
		' the other mode carries over.
		CRMATR1.CR_Reset()
        With CRLibMatric.MATRIC
            .Cadastro = 0
            .Pessoa = 0
            .Situacao = 0
            .PermiteSelecao = True
        End With

		' *********************************************************************
		If opCand(0).Value Then
			iCandidato = 0
			CRLibMatric.MATRIC.Candidato = 0
			frSelecao.Caption = "Intervalo de Data de Admissão"
		Else
			iCandidato = 1
			CRLibMatric.MATRIC.Candidato = 1
			frSelecao.Caption = "Intervalo de Data de Registro"
		End If
		' *********************************************************************
		Call CRLibMatric.CR_fStartMATRIC(CRMATR1)
		
	End Sub
	
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		
		' A cancelled pick (Status False) changes nothing, but the pointer is still reset.
		If Status Then
            Select Case Indice
                Case 1
                    txCodFicha.Text = CStr(PL1.Retorno1)
                    lblFicha.Caption = CStr(PL1.Retorno2)
            End Select
		End If
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		
		Dim Msg As Short
        Msg = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        ' The pointer is reset here as well, since no Change event may follow an error.
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
	End Sub
	
	' *******************************************************************
	'  Implementa a impressão do relatório
	' *******************************************************************
	Private Sub sImprime()
		
		On Error GoTo L1
		
		Dim DataInicio As Object = Nothing
		Dim DataFinal As Object = Nothing
        Dim sSQL As String = ""
		Dim sSelFormula As String = ""
		Dim Msg As Short
		
        ' These exits come before the hourglass is set, so no pointer reset is needed.
        If Not VB6Methods.IsDate6(txeDataInicio.FormattedText) Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataInicio.SetFocus()
            Exit Sub
        End If

        If Not VB6Methods.IsDate6(txeDataFinal.FormattedText) Then
            oErr.CR_Msg(22, vbInformation, "Crítica")
            txeDataFinal.SetFocus()
            Exit Sub
        End If

        DataInicio = txeDataInicio.FormattedText
        DataFinal = txeDataFinal.FormattedText
		
		' A sheet code is required; focus moves to its picklist button.
		If Trim(txCodFicha.Text) = "" Then
            oErr.CR_Msg(24, vbCritical, "Crítica")
			cmdPlst(1).SetFocus()
			Exit Sub
		End If
		
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' *** Define o objeto e as propriedades para a geração do relatório ***
		With Report1
			' Logs on with the connection registry data before the formulas are set.
			.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)
			'*** Atribui a fórmula de seleção ***
            sSelFormula = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & CR77LibLogin.HSIS.CodEmpresa & "'"
			' *****************************************************************
			' *** Caso tenha sido selecionado um intervalo de datas          ***
			'   Início
			If iCandidato = 0 Then
                ' For an interval from 01/03/Y to 31/03/Y this adds
                ' "{PESSOA_FUNC.pfuDtInicioContrato} in Date(Y,3,1) to Date(Y,3,31)"; candidates
                ' use the registration date instead.
                sSelFormula = sSelFormula & " AND {PESSOA_FUNC.pfuDtInicioContrato} in " & "Date(" & Year(DataInicio) & "," & Month(DataInicio) & "," & DateAndTime.Day(DataInicio) & ") to " & " Date(" & Year(DataFinal) & "," & Month(DataFinal) & "," & DateAndTime.Day(DataFinal) & ")"
			Else
                sSelFormula = sSelFormula & " AND {PESSOA_CANDIDATO.pcaDtRegistro} in " & "Date(" & Year(DataInicio) & "," & Month(DataInicio) & "," & DateAndTime.Day(DataInicio) & ") to " & " Date(" & Year(DataFinal) & "," & Month(DataFinal) & "," & DateAndTime.Day(DataFinal) & ")"
			End If
			
			' Option 0 filters by branch and option 2 by the chosen person; any other option adds
			' no filter beyond company and dates.
			If optOpc(0).Value Then
				sSelFormula = sSelFormula & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNroFilial
			Else
				If optOpc(2).Value Then sSelFormula = sSelFormula & " AND {MATRICULA_EXTERNA.mteCodPessoa} = " & lCodPessoa
			End If
			'-- Monta Fomula de restricao -------------
			sSQL = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", CR77Lib.oModObj.CR_TipoRestricao)
			
			' The restriction clause from CR_GetSqlRelRestricao is appended exactly as returned.
			sSelFormula = sSelFormula & sSQL
			
			.SelectionFormula = sSelFormula
			
			'*** Atribui as Fórmulas do Relatório ***
            .SetFormula("NomEmpr= '" & CR77LibLogin.HSIS.NomeEmpresa & "'", 0)
			' Report formula 0 receives the company name and formula 1 the sheet code.
			.SetFormula("CodFicha= '" & txCodFicha.Text & "'", 1)
            ' The checkbox chooses between the two report files, "rafadm" when unchecked and
            ' "rafadr" when checked.
            If chkFichaPre.Value = 0 Then
                .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rafadm", False, 0)
            Else
                .ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rafadr", False, 0)
            End If
			
			' A failed run shows the report manager's own error code and text; only a successful
			' run is audited.
			If Not .Action(1) Then
                Msg = oErr.CR_ExibeErros(.CodErro, .MsgErro, 16, "Impressão", 0)
			Else
				'-- atualiza auditoria
				oAudit.CR_Registra("Emissão Ficha de Admissão/Ficha: " & txCodFicha.Text)
			End If
			
		End With
		
' Reached after a normal run and through Resume after an error, so the pointer is reset in both
' cases.
L0: 
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
L1: 
        Msg = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume L0
		
	End Sub
End Class
