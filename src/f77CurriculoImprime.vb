' Prints a curriculum report for external registrations: either one section chosen in cbQuadro, or
' the complete curriculum when chkCurrCompl is checked. Form_Load fills the section list, adding
' extra entries for two custom IDs. It also decides which optOpc scopes are enabled, from the
' CV_col values, the restriction type and the module number. The toolbar's IMPRIME button calls
' sImprime, which builds the selection formula from the chosen scope, picks the report file from
' iOpcCurr, logs the main report and each subreport on to the server, and runs it.
Option Strict Off
Option Explicit On

Friend Class f77CurriculoImprime
	Inherits VBLibrary.VB6Form

	Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios
	
	Private oMte As New oMatrExterna
	
	''' <summary>
	''' Holds the list index last clicked in cbQuadro. sImprime maps it to a report file, and
	''' ignores it when the complete curriculum is checked.
	''' </summary>
	Private iOpcCurr As Short
	Dim CgcFormat As String = ""
	Dim CgcMask As String = ""
	Dim CEIFormat As String = ""
	Dim CeiMask As String = ""
	Dim CPFFormat As String = ""
	Dim CpfMask As String = ""
	Dim InscrEstFormat As String = ""
	Dim InscrEstmask As String = ""
	Dim InscrMunFormat As String = ""
	Dim InscrMunmask As String = ""
	Dim DocIdentmask As String = ""
	Dim DocIdentFormat As String = ""
	Dim NroPismask As String = ""
	Dim NroPisFormat As String = ""
	
	
	Private Sub cbQuadro_Click() Handles cbQuadro.Click
		iOpcCurr = cbQuadro.ListIndex
	End Sub

	
	Private Sub chkCurrCompl_Click() Handles chkCurrCompl.Click
		' Checking the complete curriculum disables the section choice and clears it, since
		' sImprime then ignores iOpcCurr. Unchecking re-enables the list and shows the first
		' section if none is shown.
		If chkCurrCompl.Value = 1 Then
			cbQuadro.Enabled = False
			cbQuadro.ListIndex = -1
		Else
			cbQuadro.Enabled = True
			If cbQuadro.Text = "" Then
				cbQuadro.ListIndex = 0
			End If
		End If
	End Sub
	
	
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		On Error GoTo ErrorHandler
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' SAI leaves right after unloading and skips the pointer reset, because the form is gone.
		' IMPRIME falls through to the reset, and errors from either branch show a message and
		' resume at that reset.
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
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume ExitTBar_Clicado
	End Sub
	
	
	Private Sub Form_Load() Handles MyBase.Load
		Call setaHelpContextID(Me)
		On Error Resume Next
		CR77LibView.CR_s76CenterForm(Me)
		
		Call CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Call CRTBAR1.CR_SetBarra("0000001")
		
		With oMte
			Call SetaConexao(.BD)
		End With
		
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		Call CR_s77SetRPreviewDim(Report1, "Currículo")
		
		lblNomeColab.Caption = ""
		
		
		cbQuadro.AddItem("Formação Escolar", -1)
		cbQuadro.AddItem("Cursos Realizados", -1)
		cbQuadro.AddItem("Experiências", -1)
		cbQuadro.AddItem("Referências", -1)
		cbQuadro.AddItem("Perfil", -1)
		cbQuadro.AddItem("Áreas de Interesse", -1)
		cbQuadro.AddItem("Treinamentos", -1)
		cbQuadro.AddItem("Outras Experiências", -1)
		cbQuadro.AddItem("Conhecimentos Específicos", -1)
		cbQuadro.AddItem("Idiomas", -1)
		' CST0027 gets two extra sections at indexes 10 and 11, which sImprime maps to their own
		' report files.
		If CR77LibLogin.HSIS.CustomID = "CST0027" Then
			cbQuadro.AddItem("Histórico Profissional", -1)
			cbQuadro.AddItem("Divulgações e Palestras", -1)
		End If
		
		
		' CST0003 gets a second Idiomas at index 10 and Orgãos de Classe at 11. The two blocks
		' never both run, because CustomID holds a single value.
		If CR77LibLogin.HSIS.CustomID = "CST0003" Then
			cbQuadro.AddItem("Idiomas", -1)
			cbQuadro.AddItem("Orgãos de Classe", -1)
		End If
		
		'UPGRADE_WARNING: Comparação do tipo integral no CurrIf pode provocar resultados inesperados. Clique para obter mais informações.
		If CV_colOpcCurr < 0 Then
			' A negative value is passed through as is, so -1 leaves no section selected.
			cbQuadro.ListIndex = CV_colOpcCurr
			'UPGRADE_WARNING: Comparação do tipo integral no CurrIf pode provocar resultados inesperados. Clique para obter mais informações.
		ElseIf CR77LibLogin.HSIS.CustomID = "CST0003" And CV_colOpcCurr = crEnumCVSegmento.cr13IdiomasK Then 
			' The Idiomas segment selects index 10, the second "Idiomas" entry.
			cbQuadro.ListIndex = 10
		Else
			'UPGRADE_WARNING: Comparação do tipo integral no CurrIf pode provocar resultados inesperados. Clique para obter mais informações.
			cbQuadro.ListIndex = CV_colOpcCurr
		End If

        If CV_colCandidato = 1 Then
            ' For a candidate record, the third scope option is relabelled.
            optOpc(2).Caption = "Candidato Corrente"
        End If
        ' -1 means no person is loaded, so the person scope, which filters by registration number,
        ' is disabled.
        If CV_colNroMatric = -1 Then
            lblNomeColab.Caption = ""
            optOpc(2).Enabled = False
        Else
            lblNomeColab.Caption = CV_colNomePessoa
        End If
		
		'UPGRADE_WARNING: Comparação do tipo integral no CurrIf pode provocar resultados inesperados. Clique para obter mais informações.
		If CV_colNroFilial = 0 Then 'Chamada do menu principal
			' Branch 0 gives no branch to filter by, so the whole-company scope is selected and
			' the branch scope is disabled.
			optOpc(0).Value = True
			optOpc(1).Enabled = False
		End If
		
        ' Restriction type 2 removes the whole-company scope. Type 3 also removes the branch scope
        ' and forces the person scope.
        If oModObj.CR_TipoRestricao = 2 Then
			optOpc(0).Enabled = False
        ElseIf oModObj.CR_TipoRestricao = 3 Then 
			optOpc(0).Enabled = False
			optOpc(1).Enabled = False
            optOpc(2).Value = True
		End If
        If CR77LibLogin.HSIS.NroModulo <> 10 Then 'Chamada do ponto eletrônico
			' Outside module 10, only the person scope stays available.
			optOpc(0).Enabled = False
			optOpc(1).Enabled = False
            optOpc(2).Value = True
		End If
		
        If Not optOpc(0).Enabled And Not optOpc(1).Enabled And Not optOpc(2).Enabled Then
			' With all three scopes disabled no filter can be chosen, so the toolbar is switched
			' away from the configuration set earlier in the load.
			Call CRTBAR1.CR_SetBarra("0000002")
		End If
		
	End Sub
	
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		
		Report1 = Nothing
		
	End Sub
	
	
	Private Sub sImprime()
		On Error GoTo ErrorHandler
		Dim iRec As Short
		Dim bCurrExt As Boolean
		Dim sNomeSubRel As String '
		Dim sFormulaRest As String '
		Dim sFormEntidades As String
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		'ATRIBUIÇÕES PARA 2R, 3R
		bCurrExt = False
		sNomeSubRel = ""
		sFormulaRest = ""
		sFormEntidades = ""
        '
        Report1.SubreportToChange = ""
		' Clearing SubreportToChange just before points this logon and the formulas that follow at
		' the main report. The subreport loop leaves it on the last subreport, so a second print
		' would otherwise start there.
		Call Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))
		
		' Single quotes in the company code are doubled to stay inside the quoted literal, so A'B
		' becomes 'A''B'. The candidate flag applies in every scope.
		sFormulaRest = "{MATRICULA_EXTERNA.mteCodEmpresa} = '" & Replace(CR77LibLogin.HSIS.CodEmpresa & "", "'", "''") & "' and {MATRICULA_EXTERNA.mteCandidato} = " & CStr(CV_colCandidato)
		
        ' Scope 0 adds nothing and covers the whole company. Scope 1 adds the branch, and scope 2
        ' adds branch, grouping code and registration number to reach one person.
        If optOpc(1).Value = True Then
            sFormulaRest = sFormulaRest & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CV_colNroFilial
        ElseIf optOpc(2).Value = True Then
            sFormulaRest = sFormulaRest & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & CV_colNroFilial _
                 & " and {MATRICULA_EXTERNA.mteCodAgrupMatr} = '" & Replace(CV_colCodAgrupMatr & "", "'", "''") _
                 & "' and {MATRICULA_EXTERNA.mteNroMatrExterno} = " & CV_colNroMatric
        End If
		
        ' Only non-candidate prints get the restriction clause. It is appended exactly as
        ' returned, with no connector added here.
        If CV_colCandidato = 0 Then
            sFormEntidades = CR77Lib.CR_GetSqlRelRestricao(CR77LibLogin.HSIS.CodEmpresa, "{MATRICULA_EXTERNA.mteNroFilial}", "{PESSOA_FUNC.pfuCodLotacao}", oModObj.CR_TipoRestricao)
        End If
        sFormulaRest = sFormulaRest & sFormEntidades

        Report1.SelectionFormula = sFormulaRest

		Call Report1.SetFormula(("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa & "", "'", "''") & "'"), 0)
		
		' When unchecked, one section is printed by iOpcCurr. Case 0, and the complete report for
		' customers other than CST0027, also pass the custom ID as formula 1.
		If chkCurrCompl.Value = 0 Then
			Select Case iOpcCurr
				Case 0
					Call Report1.SetFormula(("CodCustom= '" & CR77LibLogin.HSIS.CustomID & "'"), 1)
					Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrfe", False, 0)
				Case 1
					Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrcr", False, 0)
				Case 2
					Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrex", False, 0)
				Case 3
					Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrrf", False, 0)
                Case 4
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rsprfl", False, 0)
                Case 5
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrin", False, 0)
                Case 6
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrtr", False, 0)
                Case 7
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscroe", False, 0)
                Case 8
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrce", False, 0)
                Case 9
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrid", False, 0)
                ' With Option Strict Off, 10 And a Boolean gives 10 when CustomID matches (True is
                ' -1) and 0 otherwise. Since 0 is already caught by Case 0, indexes 10 and 11
                ' reach only the current customer's entries. An index matching no case, such as
                ' -1, assigns no file name here.
                Case 10 And CR77LibLogin.HSIS.CustomID = "CST0027"
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrhp", False, 0)
                Case 11 And CR77LibLogin.HSIS.CustomID = "CST0027"
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrdi", False, 0)
                Case 10 And CR77LibLogin.HSIS.CustomID = "CST0003" '
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrie", False, 0)
                Case 11 And CR77LibLogin.HSIS.CustomID = "CST0003"
                    Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscroc", False, 0)
            End Select
        Else
            If CR77LibLogin.HSIS.CustomID = "CST0027" Then
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrci", False, 0)
            Else
                Call Report1.SetFormula(("CodCustom= '" & CR77LibLogin.HSIS.CustomID & "'"), 1)
                Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rscrgr", False, 0)
            End If
        End If
		
		' Each subreport is selected and logged on separately. With no subreports the upper bound
		' is -1 and the loop body is skipped.
		For iRec = 0 To Report1.GetNSubreports - 1
			
			sNomeSubRel = Report1.GetNthSubreportName(iRec)
            Report1.SubreportToChange = sNomeSubRel
			
			Call Report1.LogOnServer((CR77Lib.CR_oRegConexao.FonteDados), (CR77Lib.CR_oRegConexao.UserID), (CR77Lib.CR_oRegConexao.UserPWD))
		Next 
		
		' Action(1) reports failure by returning False, and the report's own error code and
		' message are then shown.
		If Report1.Action(1) = False Then
			Call CR77Lib.oErr.CR_ExibeErros((Report1.CodErro), (Report1.MsgErro), 16, "Impressão", 0)
		End If
		
ExitSub: 
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
' Runtime errors show a message and resume at ExitSub, so the pointer is always restored.
ErrorHandler: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
		Resume ExitSub
	End Sub
End Class
