' Lists a person's scheduling history for the branch picked in the combo and lets the user add,
' edit, delete or cancel from the toolbar. Picking a branch reloads the grid through
' sMostraAgendamento. Clicking a row copies its code, date and time into the CV_agd globals and
' fetches that record's observation. Edit and delete then rely on those globals. Every query and
' the delete run through the one oHistAgend object, whose connection is set in Form_Load and must
' be set before any read.
Option Strict Off
Option Explicit On

Friend Class f77HistAgenda
    Inherits VBLibrary.VB6Form
	Private lfLoading As Boolean
	Private lfModoEdicao As Short
	Private lsUsrPrivInd As String = ""
	''' <summary>
	''' Shared data object; every call first sets its key fields (person, company, branch, plus
	''' code, date and time for single records), so stale keys from an earlier call are overwritten
	''' each time.
	''' </summary>
	Private oHistAgend As New Curric.o76CstHistAgend
    Private DataRegistro As Object
	Private HoraRegistro As String = ""
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		
		' The grid reads the branch straight from the combo, so it does not depend on the global
		' being set first.
		Call sMostraAgendamento()
		
		CV_agdNroFilial = cbFilial.ItemData(cbFilial.ListIndex)
		
	End Sub
	
	Private Sub sMostraAgendamento()
		
		On Error GoTo L1
		
        'Cursor:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		'Mostra na grade os históricos de Agendamento da Pessoa Física
		With grHistPerfil
			' Setting Rows to 1 drops every old data row; the next resize refills the visible
			' height with blank rows, e.g. Height 2300 gives 10 rows (header plus 9 empty).
			.Rows = 1
			.Rows = .Height / 230
		End With
		
		lfLoading = True
		With grHistPerfil
			.Rows = .Height / 230
		End With
		Dim slQtdeReg As Short
		With oHistAgend 
			.CodPessoa = CV_colCodPessoa 
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
			.TotalSet = True
			.MontaSet()
			' Row 0 is the fixed header, so records start at row 1.
			slQtdeReg = 1
			While .Retorno = 0
				grHistPerfil.Row = slQtdeReg
				grHistPerfil.Col = 0
				grHistPerfil.ColAlignment(0) = 5 'Centralizado
				grHistPerfil.Text = .CodAgendamento 
				grHistPerfil.Col = 1
				grHistPerfil.ColAlignment(1) = 2
				grHistPerfil.Text = .Denominacao 
				grHistPerfil.Col = 2
				grHistPerfil.ColAlignment(2) = 5 'Centralizado
				grHistPerfil.Text = VBLibrary.VB6Methods.Format6(.DataRegistro, "dd/mm/yyyy", 0, 0)
				grHistPerfil.Col = 3
				grHistPerfil.ColAlignment(3) = 5 'Centralizado
				grHistPerfil.Text = VBLibrary.VB6Methods.Format6(.HoraRegistro, "0#:0#", 0, 0)
				grHistPerfil.Col = 4
				grHistPerfil.ColAlignment(4) = 2
				grHistPerfil.Text = .CodUsuario 
				' Overwritten on each record, so after the loop the box holds the last record's
				' observation.
				txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
				slQtdeReg = slQtdeReg + 1
				' Keeps one spare row past the last filled one, e.g. with 10 rows, filling row 9
				' makes slQtdeReg 10, which exceeds 9, so Rows becomes 11.
				If (slQtdeReg > grHistPerfil.Rows - 1) Then
					grHistPerfil.Rows = slQtdeReg + 1
				End If
				' The loop ends once Retorno turns non-zero, which also covers an empty result
				' from MontaSet.
				.LeProximo()
			End While
		End With
	L0: 
		
		lfLoading = False
		
        'Cursor Padrão:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
		
	L1: 
		' After reporting, execution resumes at L0 so the loading flag and cursor are always
		' restored.
		Call oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Mostra Histórico Agendamento")
		
		Resume L0
	End Sub
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		
		On Error GoTo L5
		
		Select Case button.Key
			
			Case "SAI" 
				
				Call VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
				
				'Chamando Tela de Inclusão
				'====================================
			Case "INCLUI" 
				If Not CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.privIncluir, 0) Then
					Exit Sub
				End If
				
				' 1 opens the edit form in insert mode and 0 in edit mode; Show(1) is modal, so
				' the toolbar click below runs only after it closes.
				P_agdModoAbre = 1
				
				f77HistAgendaEdita.Show(1, Nothing)
				
				Call CRTBAR1.CR_ClicaBotao(7)
				'====================================
				
				'Chamando Tela de Edicao
				'====================================
			Case "EDITA" 
				If Not CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.privIncluir, 0) Then
					Exit Sub
				End If
				
				P_agdModoAbre = 0
				f77HistAgendaEdita.Show(1, Nothing)
				
				Call CRTBAR1.CR_ClicaBotao(7)
				'====================================
				
				'Exclusão
				'====================================
			Case "EXCLUI" 
				If Not CR_f76ChecaUsrPriv(CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.privExcluir, 0) Then
					Exit Sub
				End If
				
				If oErr.CR_Msg(12, 292, "Confirmação") = vbYes Then
					
                    'Cursor:
                    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
					
					With oHistAgend 
						.CodPessoa = CV_colCodPessoa 
						.CodEmpresa = HSIS.CodEmpresa
						.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
						' The key comes from the globals filled by the last grid click, so a row
						' must be selected before deleting.
						.CodAgendamento = CV_agdCodigo 
						.DataRegistro = CV_agdData 
						.HoraRegistro = CV_agdHora 
						.Exclui()
						' The audit entry and toolbar reset happen only when the delete reports
						' success.
						If .Retorno = 0 Then 
							Call oAudit.CR_Registra("Currículo/Agendamento/Exclui/HistóricoMatr.:" & CV_colNroMatric & "/Codigo.:" & CV_agdCodigo & " Data: " & CV_agdData & " Hora: " & CV_agdHora)
							Call CRTBAR1.CR_ClicaBotao(7)
						End If
					End With
				Else
					Exit Sub
				End If
				'====================================
				
				'Cancela
				'====================================
			Case "CANCELA" 
				' Returns to browse state: editing frame off, observation cleared, grid reloaded
				' and the toolbar reset to the same layout Form_Load uses.
				frEdicao.Enabled = False
				txObservacao.Text = ""
				Call sMostraAgendamento()
				Call CRTBAR1.CR_SetBarra("12202")
		End Select
		
	L4: 
		
		'Cursor Padrão:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		
		Exit Sub
L5:         Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume L4
		
		
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		
		'********************************************************************************
		'Sub Form Load
		'********************************************************************************
		
		Call setaHelpContextID(Me)
		
		'Centraliza o Form Historico de Agendamento
		Call CR_s76CenterForm(Me)
		
		Call CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		
		Call CRTBAR1.CR_SetBarra("12202")
		
		'Atribui a variável global HSIS.BDConexão do módulo CRSelFilMod ao objeto
        Call SetaConexao(oHistAgend.BDConexao)
		oHistAgend.BDClasse = HSIS.BDClasse
		
		
		'Inicio do loading do programa
		lfLoading = True
		
		'Configuração de Layout da Grade
		With grHistPerfil
			' The row count follows the grid height, the same 230 divisor sMostraAgendamento uses.
			.Rows = .Height / 230
			.Cols = 5
			.FixedRows = 1
			.FixedCols = 0
			.Row = 0
			.Col = 0
			.FixedAlignment(0) = 5
			.ColWidth(0) = 1100
			.Text = "Tipo"
			.Col = 1
			.FixedAlignment(1) = 5
			.ColWidth(1) = 3500
			.Text = "Denominação"
			.Col = 2
			.FixedAlignment(2) = 5
			.ColWidth(2) = 1300
			.Text = "Data"
			.Col = 3
			.FixedAlignment(3) = 5
			.ColWidth(3) = 800
			.Text = "Hora"
			.Col = 4
			.FixedAlignment(4) = 5
			.ColWidth(4) = 1500
			.Text = "Usuário"
		End With
		
		'Carregando Lista de Filiais VIC Curriculos
		Call oModObj.CR_sCarregaFiliaisVincEsp(cbFilial, 2)
		
	End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub

	Private Sub grHistPerfil_Click() Handles grHistPerfil.Click
		
		On Error Resume Next
		lfLoading = True
		
		grHistPerfil.Col = 0
		' An empty first column means a blank filler row, which resets the toolbar instead of
		' selecting anything.
		If grHistPerfil.Text = "" Then
			Call CRTBAR1.CR_ClicaBotao(7)
        Else
            'Cursor:
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

			CV_agdCodigo = grHistPerfil.Text
			grHistPerfil.Col = 2
			CV_agdData = grHistPerfil.Text
			grHistPerfil.Col = 3
			' Turns the shown time back into four digits, e.g. "09:30" becomes "0930", the form
			' the delete and lookup keys use.
			CV_agdHora = Strings.Left(grHistPerfil.Text, 2) & Strings.Right(grHistPerfil.Text, 2)
			
            'Cursor:
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
			
			frEdicao.Enabled = True
			lfLoading = True
			
			'Mostrando Observação
			With oHistAgend
				.CodPessoa = CV_colCodPessoa 
				.CodEmpresa = HSIS.CodEmpresa
				.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
				.CodAgendamento = CV_agdCodigo 
				.DataRegistro = CV_agdData 
				.HoraRegistro = CV_agdHora 
				' With TotalSet False, MontaSet looks up only the record matching the full key set
				' above, not the whole list.
				.TotalSet = False
                'Forca a montar a observação correta.
                .MontaSet()
                If .Retorno = 0 Then
                    txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
                End If
			End With
			Call CRTBAR1.CR_SetBarra("01122")
			lfLoading = False
			
            'Cursor Padrão:
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
			
			grHistPerfil.Col = 0
			' Extends the selection across all five columns so the whole row appears selected.
			grHistPerfil.ColSel = grHistPerfil.Cols - 1
		End If
	End Sub
	
	Private Sub grHistPerfil_DblClick() Handles grHistPerfil.DblClick
		
		grHistPerfil.Col = 0
		If Trim(grHistPerfil.Text) = "" Then
			Call CRTBAR1.CR_ClicaBotao(7)
			Exit Sub
		End If
		
        CV_agdCodigo = grHistPerfil.Text
		grHistPerfil.Col = 2
		CV_agdData = grHistPerfil.Text
		grHistPerfil.Col = 3
		CV_agdHora = Strings.Left(grHistPerfil.Text, 2) & Strings.Right(grHistPerfil.Text, 2)
		
		grHistPerfil.Col = 0
		grHistPerfil.ColSel = grHistPerfil.Cols - 1
		
		' Double-click stores the same key as a single click, then presses toolbar button 4
		' instead of loading the observation.
		Call CRTBAR1.CR_ClicaBotao(4)
		
	End Sub
End Class
