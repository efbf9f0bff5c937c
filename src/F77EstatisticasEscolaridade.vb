' Builds and prints a schooling statistics report from the choices made on this form. Form_Load
' fills the checked list boxes and sets up the branch selector for the selected company. It also
' creates Report1, which the toolbar handler needs before it can print. On "IMPRIME" the handler
' reads each list into a 1-based array, checks the required choices and turns them into one
' selection formula. It then sets the numbered report formulas, picks a report file from the
' analysis option and runs the report. Every list item has the form "code-description", and only
' the code before the first hyphen is kept.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBLibrary.VB6Methods

Partial Friend Class f77EstatisticasEscolaridade
	Inherits VBLibrary.VB6Form


	''' <summary>
	''' Handles both toolbar buttons. "SAI" closes the form. "IMPRIME" reads every list, builds the
	''' filter text, sets the report formulas and runs the report. Any run-time error, including one
	''' from a list item that has no hyphen, goes to TrataErro, so no partial report is started.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		Dim iLoop As Short
		Dim iListCount As Short
		Dim iempresas As Short
		Dim itpPess As Short
		Dim igrpCurs As Short
		Dim igrauinstr As Short
		Dim isituacao As Short
		Dim iRegional As Short
		Dim jRegionalI As Short
		Dim jRegionalII As Short
		Dim jRegionalIII As Short
		Dim jRegionalIV As Short
		Dim jRegionalV As Short
        Dim iLoop2 As Short
        Dim S As String = ""
		Dim scriterio As String = ""

		On Error GoTo TrataErro

		Select Case Button.Key

			Case "SAI" 'Sair
				Unload6(Me)
				Exit Sub

			Case "IMPRIME"

				'---------------------
				' LoadEmpresaMatriz
				ReDim vtEmpresa(0)
				' Each print run starts these arrays again at size 0. Index 0 is never filled, and
				' the counters below match the highest index used, so selections from an earlier
				' run never carry over.
				ReDim vtTpPess(0)
				ReDim vtGrpCursos(0)
				ReDim vtGrauInstr(0)
				ReDim vtSituacao(0)
				ReDim vtRegional(0)
				ReDim vtRegionalI(0)
				ReDim vtRegionalII(0)
				ReDim vtRegionalIII(0)
				ReDim vtRegionalIV(0)
				ReDim vtRegionalV(0)

				iempresas = 0
				iListCount = lstEmpresas.ListCount - 1
				For iLoop = 0 To iListCount
					If lstEmpresas.Selected(iLoop) Then
                        ' InStr gives the position of the first hyphen, and Left keeps the text
                        ' before it. For "12 - Matriz" the hyphen is at 4, Left(S, 3) gives "12 "
                        ' and Trim gives "12". If there is no hyphen, the length becomes -1 and
                        ' Left raises an error.
                        S = lstEmpresas.List(iLoop)
                        iLoop2 = InStr(S, "-")
                        S = VB.Left(S, iLoop2 - 1).Trim
                        iempresas = iempresas + 1
                        ReDim Preserve vtEmpresa(iempresas)
                        vtEmpresa(iempresas) = S
                    End If
				Next iLoop

				' At least one company is required, because the company filter below always opens
				' and closes its "in [...]" list. Tab 1 is brought forward so the user sees the
				' list.
				If iempresas = 0 Then
					MsgBox6("Selecione uma empresa!", MsgBoxStyle.Information, "Crítica")
					SSTab1.Tab = 1
					Exit Sub
				End If
				'----------------------
				' LoadTipoPessoa
				itpPess = 0
				iListCount = lstTpPes.ListCount - 1
				For iLoop = 0 To iListCount
					If lstTpPes.Selected(iLoop) Then
                        S = lstTpPes.List(iLoop)
                        iLoop2 = InStr(S, "-")
                        S = VB.Left(S, iLoop2 - 1)
                        itpPess = itpPess + 1
                        ReDim Preserve vtTpPess(itpPess)
                        vtTpPess(itpPess) = S

					End If
				Next iLoop

				' At least one person type is required. The person type clause is closed without
				' checking its count, so this check keeps that bracket balanced.
				If itpPess = 0 Then
					oErr.CR_Msg(264, 64, "Crítica")
					SSTab1.Tab = 2
					Exit Sub
				End If
				'----------------------
				' LoadGrupoCursos
				igrpCurs = 0
				' Course groups, education levels and statuses are optional. If none are selected,
				' the matching clause is left out of the filter.
				iListCount = lstGrupoCursos.ListCount - 1
				For iLoop = 0 To iListCount
					If lstGrupoCursos.Selected(iLoop) Then
                        S = lstGrupoCursos.List(iLoop)
                        iLoop2 = InStr(S, "-")
                        S = VB.Left(S, iLoop2 - 1)
                        igrpCurs = igrpCurs + 1
                        ReDim Preserve vtGrpCursos(igrpCurs)
                        vtGrpCursos(igrpCurs) = S
                    End If
				Next iLoop
				'----------------------
				' LoadGrauInstr
				igrauinstr = 0
				iListCount = lstGrauInstr.ListCount - 1
				For iLoop = 0 To iListCount
					If lstGrauInstr.Selected(iLoop) Then
                        S = lstGrauInstr.List(iLoop)
                        iLoop2 = InStr(S, "-")
                        S = VB.Left(S, iLoop2 - 1)
                        igrauinstr = igrauinstr + 1
                        ReDim Preserve vtGrauInstr(igrauinstr)
                        vtGrauInstr(igrauinstr) = S
                    End If
				Next iLoop

				'----------------------
                ' LoadSituacao
                isituacao = 0
                iListCount = LstSituacao.ListCount - 1
                For iLoop = 0 To iListCount
                    If LstSituacao.Selected(iLoop) Then
                        S = LstSituacao.List(iLoop)
                        iLoop2 = InStr(S, "-")
                        S = VB.Left(S, iLoop2 - 1)
                        isituacao = isituacao + 1
                        ReDim Preserve vtSituacao(isituacao)
                        ' Val turns the code into a number, and Option Strict Off lets it be
                        ' compared with "1". When status 1 is selected, a two-space entry is added
                        ' after it. Selecting "1-..." and "3-..." gives the list 1, "  ", 3, which
                        ' becomes in ['1', '  ', '3'].
                        vtSituacao(isituacao) = Val(S)
                        If vtSituacao(isituacao) = "1" Then
                            isituacao = isituacao + 1
                            ReDim Preserve vtSituacao(isituacao)
                            vtSituacao(isituacao) = "  "
                        End If
                    End If
                Next iLoop

                '----------------------
                ' LoadRegional
                If opAnSin(1).Value Then
                    ' The regional lists are read only for the regional analysis. Each selected
                    ' code goes into its own group array, used for the per-group report formulas.
                    ' It also goes into vtRegional, which joins all five groups for the selection
                    ' filter. Otherwise every jRegional counter stays 0.
                    iRegional = 0
                    jRegionalI = 0
                    iListCount = lstRegionalI.ListCount - 1
                    For iLoop = 0 To iListCount
                        If lstRegionalI.Selected(iLoop) Then
                            S = lstRegionalI.List(iLoop)
                            iLoop2 = InStr(S, "-")
                            S = VB.Left(S, iLoop2 - 1)
                            jRegionalI = jRegionalI + 1
                            ReDim Preserve vtRegionalI(jRegionalI)
                            vtRegionalI(jRegionalI) = S

                            iRegional = iRegional + 1
                            ReDim Preserve vtRegional(iRegional)
                            vtRegional(iRegional) = S

                        End If
                    Next iLoop

                    jRegionalII = 0
                    iListCount = lstRegionalII.ListCount - 1
                    For iLoop = 0 To iListCount
                        If lstRegionalII.Selected(iLoop) Then
                            S = lstRegionalII.List(iLoop)
                            iLoop2 = InStr(S, "-")
                            S = VB.Left(S, iLoop2 - 1)
                            jRegionalII = jRegionalII + 1
                            ReDim Preserve vtRegionalII(jRegionalII)
                            vtRegionalII(jRegionalII) = S

                            iRegional = iRegional + 1
                            ReDim Preserve vtRegional(iRegional)
                            vtRegional(iRegional) = S

                        End If
                    Next iLoop

                    jRegionalIII = 0
                    iListCount = lstRegionalIII.ListCount - 1
                    For iLoop = 0 To iListCount
                        If lstRegionalIII.Selected(iLoop) Then
                            S = lstRegionalIII.List(iLoop)
                            iLoop2 = InStr(S, "-")
                            S = VB.Left(S, iLoop2 - 1)
                            jRegionalIII = jRegionalIII + 1
                            ReDim Preserve vtRegionalIII(jRegionalIII)
                            vtRegionalIII(jRegionalIII) = S

                            iRegional = iRegional + 1
                            ReDim Preserve vtRegional(iRegional)
                            vtRegional(iRegional) = S

                        End If
                    Next iLoop

                    jRegionalIV = 0
                    iListCount = lstRegionalIV.ListCount - 1
                    For iLoop = 0 To iListCount
                        If lstRegionalIV.Selected(iLoop) Then
                            S = lstRegionalIV.List(iLoop)
                            iLoop2 = InStr(S, "-")
                            S = VB.Left(S, iLoop2 - 1)
                            jRegionalIV = jRegionalIV + 1
                            ReDim Preserve vtRegionalIV(jRegionalIV)
                            vtRegionalIV(jRegionalIV) = S

                            iRegional = iRegional + 1
                            ReDim Preserve vtRegional(iRegional)
                            vtRegional(iRegional) = S

                        End If
                    Next iLoop

                    jRegionalV = 0
                    iListCount = lstRegionalV.ListCount - 1
                    For iLoop = 0 To iListCount
                        If lstRegionalV.Selected(iLoop) Then
                            S = lstRegionalV.List(iLoop)
                            iLoop2 = InStr(S, "-")
                            S = VB.Left(S, iLoop2 - 1)
                            jRegionalV = jRegionalV + 1
                            ReDim Preserve vtRegionalV(jRegionalV)
                            vtRegionalV(jRegionalV) = S

                            iRegional = iRegional + 1
                            ReDim Preserve vtRegional(iRegional)
                            vtRegional(iRegional) = S

                        End If
                    Next iLoop

                End If

				' These checks run after all the lists have been read. Focus moves to the picker
				' button for the lotação or the área that is missing.
				If optOpc(2).Value Then
					If Trim(txNomeLotacao.Text) = "" Then
						MsgBox6("Informe a Lotação!", MsgBoxStyle.Information, "Crítica")
						cmdPLst.Item(1).SetFocus()
						Exit Sub
					End If
				End If

				If optOpc(3).Value Then
					If Trim(txNomeArea.Text) = "" Then
						MsgBox6("Informe a Área!", MsgBoxStyle.Information, "Crítica")
						cmdPLst.Item(0).SetFocus()
						Exit Sub
					End If
				End If

				' The hourglass is restored at TrataErroSair. Both a normal finish and the error
				' path pass through that label. The early Exit Sub checks above run before the
				' pointer is changed.
				MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass


                ' Sets the preview size again and logs the report on with the stored connection
                ' data, before any formula or file name is given.
                Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
                Report1.LogOnServer(CR_oRegConexao.FonteDados, CR_oRegConexao.UserID, CR_oRegConexao.UserPWD)

                '----------------------
                ' Formula Empresa
                For iLoop = 1 To iempresas
                    If iLoop = 1 Then
                        ' The first company opens the list and later ones add ", 'code'". With
                        ' companies 01 and 05 the text is " {MATRICULA_EXTERNA.mteCodEmpresa} in
                        ' ['01', '05']", followed by the mteCandidato = 0 condition.
                        scriterio = " {MATRICULA_EXTERNA.mteCodEmpresa} in ['" & vtEmpresa(iLoop) & "'"
                    Else
                        scriterio = scriterio & ", '" & vtEmpresa(iLoop) & "'"
                    End If
                Next iLoop
                scriterio = scriterio & "]"
                scriterio = scriterio & " AND {MATRICULA_EXTERNA.mteCandidato} = 0"
                ' Every option except optOpc(0) limits the report to the branch held in
                ' iNroFilial. Options 2 and 3 also add the lotação code or the área code.
                If Not optOpc(0).Value Then
                    scriterio = scriterio & " AND {MATRICULA_EXTERNA.mteNroFilial} = " & iNroFilial
                End If
                If optOpc(2).Value Then
                    scriterio = scriterio & " AND {PESSOA_FUNC.pfuCodLotacao} = '" & sLotac & "'"
                End If
                If optOpc(3).Value Then
                    scriterio = scriterio & " AND {CAD_AREA_LOTACAO.CodArea} = '" & sArea & "'"
                End If

                ' The four progress options map to SITUACAO 1 to 4 in order. If none is chosen, no
                ' SITUACAO condition is added.
                If opAndamento(0).Value Then
                    scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.SITUACAO} = 1"
                ElseIf opAndamento(1).Value Then
                    scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.SITUACAO} = 2"
                ElseIf opAndamento(2).Value Then
                    scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.SITUACAO} = 3"
                ElseIf opAndamento(3).Value Then
                    scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.SITUACAO} = 4"
                End If

                '----------------------
                ' Formula Tipo de Pessoas
                For iLoop = 1 To itpPess
                    If iLoop = 1 Then
                        scriterio = scriterio & " AND {PESSOA_PESS.pesTipoPessoa} in ['" & vtTpPess(iLoop) & "'"
                    Else
                        scriterio = scriterio & ", '" & vtTpPess(iLoop) & "'"
                    End If
                Next iLoop
                ' This closing bracket has no guard because the person type check above makes sure
                ' at least one type was added.
                scriterio = scriterio & "]"
                '----------------------
                ' Formula Grupo de Cursos
                For iLoop = 1 To igrpCurs
                    If iLoop = 1 Then
                        scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.GrupoCursos} in ['" & vtGrpCursos(iLoop) & "'"
                    Else
                        scriterio = scriterio & ", '" & vtGrpCursos(iLoop) & "'"
                    End If
                Next iLoop
                ' The bracket is added only when the loop has opened a list. This keeps the
                ' formula valid when nothing was selected.
                If igrpCurs > 0 Then
                    scriterio = scriterio & "]"
                End If
                '----------------------
                ' Formula Grau de Instrução
                For iLoop = 1 To igrauinstr
                    If iLoop = 1 Then
                        scriterio = scriterio & " AND {CRL_FORMACAO_ESCOLAR.GrauInstrucao} in ['" & vtGrauInstr(iLoop) & "'"
                    Else
                        scriterio = scriterio & ", '" & vtGrauInstr(iLoop) & "'"
                    End If
                Next iLoop
                If igrauinstr > 0 Then
                scriterio = scriterio & "]"
                End If
                '----------------------
                ' Formula Situação do andamento
                For iLoop = 1 To isituacao
                    If iLoop = 1 Then
                        scriterio = scriterio & " AND {MATRICULA_EXTERNA.mteUltSituacao} in ['" & vtSituacao(iLoop) & "'"
                    Else
                        scriterio = scriterio & ", '" & vtSituacao(iLoop) & "'"
                    End If
                Next iLoop
                If isituacao > 0 Then
                    scriterio = scriterio & "]"
                End If

                ' Formula Regional
                ' 17/01/2002 - Só adiciona se foi selecionada a análise sintética da
                ' regional
                If opAnSin(1).Value Then
                    ' This uses the joined vtRegional list, so the filter matches a branch whose
                    ' regional code was picked in any of the five groups.
                    For iLoop = 1 To iRegional
                        If iLoop = 1 Then
                            scriterio = scriterio & " AND {FILIAL.filRegional} in ['" & vtRegional(iLoop) & "'"
                        Else
                            scriterio = scriterio & ", '" & vtRegional(iLoop) & "'"
                        End If
                    Next iLoop
                    If iRegional > 0 Then
                        scriterio = scriterio & "]"
                    End If

                End If

				' The whole filter goes to the report as one selection formula, so every condition
				' above is joined with AND.
				Report1.SelectionFormula = scriterio

                '----------------------
                ' Formula TpRes

				If optOpc(0).Value Then
					If optOpcEmis(0).Value Then
						intTpRes = 1
					Else
						If optOpcEmis(1).Value Then
							intTpRes = 2
						Else
							If optOpcEmis(2).Value Then
								intTpRes = 3
							Else
								If optOpcEmis(3).Value Then
									intTpRes = 4
								Else
									If optOpcEmis(4).Value Then
										intTpRes = 0
									End If
								End If
							End If
						End If
					End If
				Else
					If optOpc(1).Value Then
						If optOpcEmis(1).Value Then
							intTpRes = 2
						Else
							If optOpcEmis(2).Value Then
								intTpRes = 3
							Else
								If optOpcEmis(3).Value Then
									intTpRes = 4
								End If
							End If
						End If
					Else
						If optOpc(2).Value Then
							If optOpcEmis(2).Value Then
								intTpRes = 3
							End If
						Else
							If optOpc(3).Value Then
								If optOpcEmis(2).Value Then
									intTpRes = 3
								Else
									If optOpcEmis(3).Value Then
										intTpRes = 4
									End If
								End If
							End If
						End If
					End If
				End If

				' The second argument is the formula slot. Slots 0 to 3 are fixed and slots 4 to
				' 13 hold the regional pairs. In the subtitle, single quotes are doubled so the
				' text stays one quoted string, for example it's becomes it''s.
				Report1.SetFormula("NomEmpr= '" & HSIS.NomeEmpresa & "'", 0)
				Report1.SetFormula("TpRes= " & intTpRes, 1)
                Report1.SetFormula("TitEspecifico= '" & Replace(subTitulo.Text, "'", "''") & "'", 2) ' 01/02/2002 Tarefa 1304

                ' The analysis option picks the report file and the AnSint value. Options 0, 1 and
                ' the default case use AnSint 2, with files raesfe, raesfr and raesfg. Options 2
                ' and 3 use AnSint 1, with raesfa and raesfb.
                If opAnSin(0).Value Then
                    Report1.SetFormula("AnSint= 2", 3)
                    Report1.ReportFileName = CR_f76MontaNomeExterno("raesfe", False, 0)
                ElseIf opAnSin(1).Value Then
                    Report1.SetFormula("AnSint= 2", 3)
                    ' Codes from one group are joined with commas, so codes 10 and 20 give
                    ' TxRegionalI = '10,20'. A blank title box gives the default title 'Regional
                    ' I'. A group with no selection gets empty strings in both of its slots.
                    If jRegionalI > 0 Then
                        For iLoop = 1 To jRegionalI
                            If iLoop = 1 Then
                                S = vtRegionalI(iLoop)
                            Else
                                S = S & "," & vtRegionalI(iLoop)
                            End If
                        Next iLoop
                        Report1.SetFormula("TxRegionalI= '" & S & "'", 4)
                        If Trim(txRegionalI.Text) <> "" Then
                            Report1.SetFormula("TitRegionalI= '" & Replace(txRegionalI.Text, "'", "''") & "'", 5)
                        Else
                            Report1.SetFormula("TitRegionalI= 'Regional I'", 5)
                        End If
                    Else
                        Report1.SetFormula("TxRegionalI= ''", 4)
                        Report1.SetFormula("TitRegionalI= ''", 5)
                    End If
                    ' Same pattern as group I, using slots 6 and 7. S is started again from the
                    ' first code, so text from the group before does not carry over.
                    If jRegionalII > 0 Then
                        For iLoop = 1 To jRegionalII
                            If iLoop = 1 Then
                                S = vtRegionalII(iLoop)
                            Else
                                S = S & "," & vtRegionalII(iLoop)
                            End If
                        Next iLoop
                        Report1.SetFormula("TxRegionalII= '" & S & "'", 6)
                        If Trim(txRegionalII.Text) <> "" Then
                            Report1.SetFormula("TitRegionalII= '" & Replace(txRegionalII.Text, "'", "''") & "'", 7)
                        Else
                            Report1.SetFormula("TitRegionalII= 'Regional II'", 7)
                        End If
                    Else
                        Report1.SetFormula("TxRegionalII= ''", 6)
                        Report1.SetFormula("TitRegionalII= ''", 7)
                    End If
                    ' Same pattern using slots 8 and 9, with the default title 'Regional III'.
                    If jRegionalIII > 0 Then
                        For iLoop = 1 To jRegionalIII
                            If iLoop = 1 Then
                                S = vtRegionalIII(iLoop)
                            Else
                                S = S & "," & vtRegionalIII(iLoop)
                            End If
                        Next iLoop
                        Report1.SetFormula("TxRegionalIII= '" & S & "'", 8)
                        If Trim(txRegionalIII.Text) <> "" Then
                            Report1.SetFormula("TitRegionalIII= '" & Replace(txRegionalIII.Text, "'", "''") & "'", 9)
                        Else
                            Report1.SetFormula("TitRegionalIII= 'Regional III'", 9)
                        End If
                    Else
                        Report1.SetFormula("TxRegionalIII= ''", 8)
                        Report1.SetFormula("TitRegionalIII= ''", 9)
                    End If
                    ' Same pattern using slots 10 and 11, with the default title 'Regional IV'.
                    If jRegionalIV > 0 Then
                        For iLoop = 1 To jRegionalIV
                            If iLoop = 1 Then
                                S = vtRegionalIV(iLoop)
                            Else
                                S = S & "," & vtRegionalIV(iLoop)
                            End If
                        Next iLoop
                        Report1.SetFormula("TxRegionalIV= '" & S & "'", 10)
                        If Trim(txRegionalIV.Text) <> "" Then
                            Report1.SetFormula("TitRegionalIV= '" & Replace(txRegionalIV.Text, "'", "''") & "'", 11)
                        Else
                            Report1.SetFormula("TitRegionalIV= 'Regional IV'", 11)
                        End If
                    Else
                        Report1.SetFormula("TxRegionalIV= ''", 10)
                        Report1.SetFormula("TitRegionalIV= ''", 11)
                    End If
                    ' Same pattern using slots 12 and 13, with the default title 'Regional V'. The
                    ' raesfr file name is set only after all ten regional slots are filled.
                    If jRegionalV > 0 Then
                        For iLoop = 1 To jRegionalV
                            If iLoop = 1 Then
                                S = vtRegionalV(iLoop)
                            Else
                                S = S & "," & vtRegionalV(iLoop)
                            End If
                        Next iLoop
                        Report1.SetFormula("TxRegionalV= '" & S & "'", 12)
                        If Trim(txRegionalV.Text) <> "" Then
                            Report1.SetFormula("TitRegionalV= '" & Replace(txRegionalV.Text, "'", "''") & "'", 13)
                        Else
                            Report1.SetFormula("TitRegionalV= 'Regional V'", 13)
                        End If
                    Else
                        Report1.SetFormula("TxRegionalV= ''", 12)
                        Report1.SetFormula("TitRegionalV= ''", 13)
                    End If
                    Report1.ReportFileName = CR_f76MontaNomeExterno("raesfr", False, 0)
                ElseIf opAnSin(2).Value Then
                    Report1.SetFormula("AnSint= 1", 3)
                    Report1.ReportFileName = CR_f76MontaNomeExterno("raesfa", False, 0)
                ElseIf opAnSin(3).Value Then
                    Report1.SetFormula("AnSint= 1", 3)
                    Report1.ReportFileName = CR_f76MontaNomeExterno("raesfb", False, 0)
                Else
                    Report1.SetFormula("AnSint= 2", 3)
                    Report1.ReportFileName = CR_f76MontaNomeExterno("raesfg", False, 0)
                End If

                ' Action(1) runs the report. When it returns False, the error code and message
                ' kept by the report manager are shown, and no error is raised.
                If Not Report1.Action(1) Then
                    oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, vbCritical, "Impressão", 0)
                End If

		End Select

TrataErroSair: 
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
' Shows the run-time error under the title "Impressão". Resume then goes to TrataErroSair, so the
' mouse pointer is always reset.
TrataErro: 
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Impressão", 0)
		Resume TrataErroSair
	End Sub


	''' <summary>
	''' Sets up the form before it is used. It fills every list, sets up the branch selector for the
	''' selected company and picks the default options. It also creates Report1, which the print
	''' handler uses.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load
		Dim iLoop As Short
		setaHelpContextID(Me)
		Icon = FMDI.Icon
		Left = 100
		Top = 100

		' Seta o Toolbar
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		' Sets the toolbar buttons from this flag string.
		CRTBAR1.CR_SetBarra("0000001")

		' Carrega as empresas
		CR_sCarregaEmpresasLstBox(lstEmpresas, HSIS.UsrNome, HSIS.UsrNivel, HSIS.CodEmpresa)

		' The company loader may already mark a company as selected. The first selected one
		' supplies sCodEmp and loads CRFILIAL1 with that company's branches. Exit For stops after
		' that company. If none is selected, the branch selector is not loaded.
		If lstEmpresas.ListCount > 0 Then
			For iLoop = 0 To lstEmpresas.ListCount - 1
				If lstEmpresas.Selected(iLoop) Then
					' The company code is cut out the same way as in the print handler, from the
					' text before the first hyphen, trimmed.
					sCodEmp = Trim(VBLibrary.VB6VariantMethods.Left6(lstEmpresas.List(iLoop), InStr(lstEmpresas.List(iLoop), "-") - 1))
					CR_oModObj.CR_CodEmpresa = sCodEmp
					With CRFILIAL1
						SetaConexao(.CR_DBConexao)
						.CR_DBClasse = HSIS.BDClasse
						.CR_IncluiMsgSelecao = False
						.CR_CodEmpresa = sCodEmp
						.CR_IncluiTODAS = False
						' The mode, the user level, the user name and the restriction type
						' together control which branches CR_Carrega gives back for this user.
						.CR_ModoDeCarga = CRSelFilial80.crEnumFilialModoCarga.CR_ModoConjunto

						.CR_UsrNivel = HSIS.UsrNivel
						.CR_UsrNome = HSIS.UsrNome
						.CR_TipoRestricao = CR_oModObj.CR_TipoRestricao
						.CR_Carrega()
						Exit For
					End With
				End If
			Next iLoop
		End If

		' Carrega os tipos de pessoa
		sCarregaTpPess(lstTpPes)

		' Carrega os grupos de cursos
		sCarregaGrpCursos(lstGrupoCursos)

		' Carrega o grau de instrução
		sCarregaGrauInstr(lstGrauInstr)

        ' Carrega as situações
        sCarregaSituacao(LstSituacao)

        ' Carrega a regional
        sCarregaRegional(lstRegionalI)
        ' All five regional groups are filled by the same loader, so each group offers the same
        ' codes to choose from.
        sCarregaRegional(lstRegionalII)
        sCarregaRegional(lstRegionalIII)
        sCarregaRegional(lstRegionalIV)
        sCarregaRegional(lstRegionalV)

		' For module 22 the standard options frame is hidden and opAnSin(4) is selected. At print
		' time that option falls through to the raesfg report with AnSint 2.
		If HSIS.NroModulo = 22 Then
			frPadrão.Visible = False
			opAnSin(4).Value = True
		Else
			frPadrão.Visible = True
		End If

		' The default scope is optOpc(0). It adds no branch filter and accepts all five emission
		' options when intTpRes is chosen.
		optOpc(0).Value = True

		' Report1 is created here, so a print that happens before Form_Load finishes would have no
		' report object to use.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        Call CR77LibRelats.CR_s77SetRPreviewDim(Report1, Me.Caption)
	End Sub

	''' <summary>
	''' Fills the list with "code-denomination" items, the format the print handler splits at the
	''' first hyphen. Only person types whose PesFisCadastro is 1 are added.
	''' </summary>
	Private Sub sCarregaTpPess(ByRef pLstTpPess As VBLibrary.VB6CheckedListBox)
		Dim oTp As oTipoPessoa
		Dim i As Short
		oTp = New oTipoPessoa
		SetaConexao(oTp.BD)
		' The error handler is set only after the object is created and its connection is set. An
		' error before this line goes to the caller instead of to TrataErro.
		On Error GoTo TrataErro
		oTp.SetTotal = True
		oTp.MontaSet()
		i = 0
		' Records are read while Retorno is 0. LeProximo moves to the next record at the end of
		' each pass, including records that are skipped.
		Do While oTp.Retorno = 0
			If oTp.PesFisCadastro = 1 Then
				pLstTpPess.AddItem(oTp.CodTipoPessoa & "-" & oTp.Denominacao, -1)
				i = i + 1
			End If
			oTp.LeProximo()
		Loop 
TrataErroSair: 
		Exit Sub

TrataErro: 
		' Reports the failure with the routine's title and leaves through TrataErroSair. Items
		' added before the error stay in the list.
		oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carrega Tipos de Pessoa")
		Resume TrataErroSair
	End Sub
End Class
