' Lists, adds, edits and deletes scheduling types for the branch chosen in cbFilial, with one
' shared o76CstTpAgend object doing every query and write. Choosing a branch fills the grid
' through sMostraGrid. A grid click stores the row's code in sCodTipo and shows its address. A
' double-click presses the Alterar toolbar button. Toolbar clicks all arrive in CRTBAR1_Clicado,
' where INCLUI or EDITA opens the edit frame, SALVA validates and saves, EXCLUI deletes after
' confirmation, and CANCELA hides the frame and reloads. Code that fills fields must set lfLoading
' around the changes so the Change and Click handlers do not mark the record as modified.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.MSFlexGridLib
Imports CRToolBar80

Friend Class f77TipoAgendamento
	Inherits VB6Form
	''' <summary>
	''' Single data object shared by grid loading, row selection, edit, save and delete, so each
	''' caller sets the company, branch and code it needs before calling it.
	''' </summary>
	Private oTpOcor As New o76CstTpAgend
	
	''' <summary>
	''' True only while code itself fills or clears the edit fields, letting the change handlers
	''' tell those writes from user input.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' Passed to Salva as the mode: 1 after INCLUI, 0 after EDITA or CANCELA; the audit text also
	''' reads it to choose "Inclui" or "Edita".
	''' </summary>
	Private liModoEdicao As Short

	Private lsUsrPrivInd As String = ""
	
	''' <summary>
	''' Code of the grid row last clicked or double-clicked; EDITA and EXCLUI use it as the key, so
	''' they act on that row, not on txTipo.
	''' </summary>
	Private sCodTipo As String = ""

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		InitializeComponents()
		' Wired here instead of with Handles, so every toolbar button reaches CRTBAR1_Clicado.
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		opAgHora = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAgHora_001, opAgHora_000})
		opAgDia = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAgDia_001, opAgDia_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	''' <summary>
	''' Grid and combo are disabled with an hourglass during the load, and LbExit restores them
	''' whether the load succeeded or failed.
	''' </summary>
	Private Sub sMostraGrid()
		
		Dim oTipo As o76CstTpAgend
		Dim iLoop As Short
		
		On Error GoTo ErrorHandler
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		grTipo.Enabled = False
		cbFilial.Enabled = False
		
		With grTipo
			' Setting Rows to 1 first drops every old data row and keeps the header; the grid is
			' then refilled with as many blank rows as fit its height, e.g. a height of 2350 gives
			' 10 rows.
			.Rows = 1
			.Rows = CInt(.Height / 235) ' A altura de cada linha é 235.
		End With
		
		oTipo = oTpOcor
		
		With oTipo
			.CodEmpresa = HSIS.CodEmpresa
			.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
			' TotalSet True makes MontaSet read every type of the branch; the loop then advances
			' with LeProximo until Retorno is no longer 0.
			.TotalSet = True
			.MontaSet()
			
			If .Retorno = 0 Then
				iLoop = 1
				Do While .Retorno = 0
					
					' iLoop starts at 1 because row 0 holds the titles written in Form_Load.
					grTipo.Row = iLoop
					
					grTipo.Col = 0
					grTipo.set_ColAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
					grTipo.Text = .Codigo
					
					grTipo.Col = 1
					grTipo.set_ColAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
					grTipo.Text = .Denominacao
					
					grTipo.Col = 2
					grTipo.set_ColAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
					' Status 1 shows "Sim" under the "Desabilitado" title, matching chkSuspensao
					' checked in EDITA and SALVA.
					If .Status = 1 Then
						grTipo.Text = "Sim"
					Else
						grTipo.Text = "Não"
					End If

                    grTipo.Col = 3
                    grTipo.set_ColAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                    grTipo.Text = CStr(.NroMaxAgDia)

                    grTipo.Col = 4
                    grTipo.set_ColAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                    ' Action 0 shows "Libera" and any other value "Restringe"; SALVA only writes 0
                    ' or 1.
                    If .AcaoAgMaxDia = 0 Then
                        grTipo.Text = "Libera"
                    Else
                        grTipo.Text = "Restringe"
                    End If

                    grTipo.Col = 5
                    grTipo.set_ColAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                    grTipo.Text = CStr(.NroMaxAgHora)

                    grTipo.Col = 6
                    grTipo.set_ColAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterBottom)
                    If .AcaoAgMaxHora = 0 Then
                        grTipo.Text = "Libera"
                    Else
                        grTipo.Text = "Restringe"
                    End If
					
					iLoop = iLoop + 1
					
					' Once the rows run out the grid grows one row per record, keeping an empty
					' row below the last one; grTipo_Click treats that empty code cell as no
					' selection.
					If iLoop > grTipo.Rows - 1 Then grTipo.Rows = iLoop + 1 ' Assegura que tem uma linha VAZIA em baixo para ser usada com o "Incluir"
					
					.LeProximo()
					
					' Lets the window repaint during long loads while grid and combo stay
					' disabled.
					VB6Methods.DoEvents6()
				Loop 
			End If
		End With
		
LbExit: 
        CRTBAR1.CR_SetBarra("12222")
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        grTipo.Enabled = True
        cbFilial.Enabled = True
        Exit Sub

ErrorHandler:
        ' The error is shown titled "Exibição da Tela", then control resumes at LbExit so the
        ' controls are re-enabled.
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume LbExit
	End Sub
	
	Private Sub cbFilial_Click() Handles cbFilial.Click
		' Each change of branch reloads the grid for the new branch.
		sMostraGrid()
	End Sub
	
	'=================================================================================
	Private Sub chkSuspensao_Click() Handles chkSuspensao.Click
        ' Only user clicks enable Gravar and Desfazer, since code that sets the box raises
        ' lfLoading first; the other Change and Click handlers below follow the same rule.
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'========================================================================
	Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button)
		' Errors from any branch land in one handler titled "Operação" and resume at LbExit to
		' restore the pointer.
		On Error GoTo ErrorHandler

		Select Case Button.Key
			Case "SAI"
				VB6Methods.Unload6(Me)
				Exit Sub

			Case "INCLUI"
				' When the privilege check fails, the click is ignored.
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
					Exit Sub
				End If
				' Clears the fields with lfLoading set, so the empty form does not count as a
				' change.
				sLimpaEdicao()
				liModoEdicao = 1
				' The edit frame lies over the grid and shows only while a type is edited.
				frEdicao.Visible = True
				frEdicao.Enabled = True
				frEdicao.Caption = "Inclusão"
				' The code is editable only while adding; EDITA disables it because it is the
				' record's key.
				txTipo.Enabled = True
				grTipo.Enabled = False
				CRTBAR1.CR_SetBarra("22221")
				txTipo.SetFocus()

			Case "EDITA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
					Exit Sub
				End If
				' Rereads the selected type alone (TotalSet False) by key, so the fields get the
				' stored address and actions, which the grid does not fully show.
				With oTpOcor
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
					.Codigo = sCodTipo
					.TotalSet = False
					.MontaSet()
					If .Retorno = 0 Then
						' lfLoading keeps the Change handlers from enabling Gravar while the record
						' is copied into the fields.
						lfLoading = True
						txTipo.Text = .Codigo
						txDenom.Text = .Denominacao
						' The stored address is split in two parts and joined back for editing.
						txEndereco.Text = .Endereco1 & .Endereco2
						txNroAgDia.Text = CStr(.NroMaxAgDia)
						txNroAgHora.Text = CStr(.NroMaxAgHora)
						' Option index 0 stands for action 0 ("Libera") and index 1 for any other
						' value.
						opAgDia(If(.AcaoAgMaxDia = 0, 0, 1)).Value = True
						opAgHora(If(.AcaoAgMaxHora = 0, 0, 1)).Value = True
						chkSuspensao.Value = If(.Status = 1, 1, 0)
						lfLoading = False
						liModoEdicao = 0
						frEdicao.Visible = True
						frEdicao.Enabled = True
						frEdicao.Caption = "Alteração"
						txTipo.Enabled = False
						grTipo.Enabled = False
						CRTBAR1.CR_SetBarra("22221")
					End If
				End With

			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then
					Exit Sub
				End If
				' Checks run in order; the first failure focuses its field and stops. Empty counts
				' pass and become 0 below.
				If Trim(txTipo.Text) = "" Then
					oErr.CR_Msg(14, 16, "Crítica")
					txTipo.SetFocus()
					Exit Sub
				End If
				If Trim(txDenom.Text) = "" Then
					oErr.CR_Msg(14, 16, "Crítica")
					txDenom.SetFocus()
					Exit Sub
				End If
				If Trim(txNroAgDia.Text) <> "" And Not VB6Methods.IsNumeric6(txNroAgDia.Text) Then
					oErr.CR_Msg(24, 16, "Crítica")
					txNroAgDia.SetFocus()
					Exit Sub
				End If
				If Trim(txNroAgHora.Text) <> "" And Not VB6Methods.IsNumeric6(txNroAgHora.Text) Then
					oErr.CR_Msg(24, 16, "Crítica")
					txNroAgHora.SetFocus()
					Exit Sub
				End If
				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oTpOcor
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
					.Codigo = Trim(txTipo.Text)
					.Denominacao = txDenom.Text
					' The address is kept in two parts of 250 characters.
					.Endereco1 = Mid(txEndereco.Text, 1, 250)
					.Endereco2 = Mid(txEndereco.Text, 251, 250)
					' Val reads the leading number, so "" gives 0 and "12" gives 12; a value above
					' 32767 makes CShort raise an error, reported by the handler.
					.NroMaxAgDia = CShort(Val(txNroAgDia.Text))
					.NroMaxAgHora = CShort(Val(txNroAgHora.Text))
					' "Alertar e Liberar" is 0 and "Alertar e Restringir" 1, as sMostraGrid shows.
					.AcaoAgMaxDia = If(opAgDia(1).Value, 1, 0)
					.AcaoAgMaxHora = If(opAgHora(1).Value, 1, 0)
					.Status = If(chkSuspensao.Value = 1, 1, 0)
					.BuscaChave()
					.Salva(liModoEdicao)
					If .Retorno = 0 Then
						' Audited only when Salva returns 0, e.g. "TiposAgendamento/Inclui/Filial:
						' 3/Código: A1".
						oAudit.CR_Registra("TiposAgendamento/" & If(liModoEdicao = 1, "Inclui", "Edita") & "/Filial: " & .NroFilial & "/Código: " & .Codigo)
						' After a successful save the Desfazer button is clicked from code to end
						' the operation.
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
					End If
				End With

			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then
					Exit Sub
				End If
				' Deletion goes on only when the confirmation returns Yes.
				If oErr.CR_Msg(12, 292, "Exclusão de Tipo de Agendamento") <> vbYes Then
					Exit Sub
				End If
				Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
				With oTpOcor
					.CodEmpresa = HSIS.CodEmpresa
					.NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
					' Deletes by sCodTipo, the code of the row last clicked.
					.Codigo = sCodTipo
					.Exclui()
					If .Retorno = 0 Then
						oAudit.CR_Registra("TiposAgendamento/Exclui/Filial: " & .NroFilial & "/Código: " & sCodTipo)
						CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)
					End If
				End With

			Case "CANCELA"
				' Clears and hides the frame, returns to mode 0 and reloads the grid so a save or
				' delete shows at once.
				sLimpaEdicao()
				liModoEdicao = 0
				frEdicao.Enabled = False
				frEdicao.Visible = False
				frEdicao.Caption = "<>"
				grTipo.Enabled = True
				sMostraGrid()
		End Select

LbExit:
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		Exit Sub

ErrorHandler:
		oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
		Resume LbExit
	End Sub

	Private Sub sLimpaEdicao()
		' Brackets the resets so the Change and Click handlers leave Gravar off.
		lfLoading = True
		txTipo.Text = ""
		txDenom.Text = ""
		txEndereco.Text = ""
		TxEnderecoGrid.Text = ""
		txNroAgDia.Text = ""
		txNroAgHora.Text = ""
		' Option 0 (action 0) is the default for a new type.
		opAgDia(0).Value = True
		opAgHora(0).Value = True
		chkSuspensao.Value = 0
		lfLoading = False
	End Sub

	'========================================================================
	Private Sub Form_Load() Handles MyBase.Load
		
		Call setaHelpContextID(Me)
		
		Call CR_s76CenterForm(Me)
        Me.Icon = FMDI.Icon
	     
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("12222")

        ' Must be set before any toolbar action, since every privilege check reads it.
        lsUsrPrivInd = CV_sPrivilegioTpAgenda

        ' Inicializa  o Objeto Tipo de Agendamento
        With oTpOcor
            ' Connection details are copied once here; every later query relies on them.
            .BDConexao = HSIS.BDConexao
            .BDClasse = HSIS.BDClasse
        End With

        ' Prepara o MSFlexGrid
        With grTipo
            .Cols = 7
            ' Starting row count from the grid height at 230 per row; sMostraGrid recomputes it on
            ' each load.
            .Rows = CInt(.Height / 230) ' A altura de cada linha é 230.
            .set_FixedAlignment(0, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(1, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(2, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(3, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(4, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(5, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_FixedAlignment(6, MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter)
            .set_ColWidth(0, 1200)
            .set_ColWidth(1, 4000)
            .set_ColWidth(2, 1200)
            .set_ColWidth(3, 1000)
            .set_ColWidth(4, 1000)
            .set_ColWidth(5, 1000)
            .set_ColWidth(6, 1200)
            .Row = 0
            .Col = 0
            .Text = "Cód."
            .Col = 1
            .Text = "Denominação"
            .Col = 2
            .Text = "Desabilitado"
            .Col = 3
            .Text = "Nr.Ag.Dia"
            .Col = 4
            .Text = "Ação Ag.Dia"
            .Col = 5
            .Text = "Nr.Ag.Hora"
            .Col = 6
            .Text = "Ação. Ag.Hora"
        End With


        ' Fills the branch combo; ItemData of the selected entry supplies NroFilial for every
        ' query and write in this form.
        oModObj.CR_sCarregaFiliaisVincEsp(Me.cbFilial, 2)
		
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		
		' An active Gravar button means unsaved changes. Answering Yes cancels the close and
		' clicks Gravar; answering No lets the form close without saving.
		If CRTBAR1.CR_BotaoAtivo(crEnumTBBotoes.crTBGravar) = True Then
            If oErr.CR_ExibeErros(1, "", vbYesNo + vbQuestion, "Confirmação", 1) = MsgBoxResult.Yes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBGravar)
            End If
        End If
		
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		' Releases the data object; On Error Resume Next lets unloading go on if this fails.
		oTpOcor = Nothing
		
	End Sub
	
	Private Sub grTipo_Click() Handles grTipo.Click

        With grTipo

            ' Column 0 holds the code; an empty cell marks a blank filler row, so the Desfazer
            ' button is clicked instead of selecting.
            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)

            Else

                sCodTipo = .Text

                ' Widens the highlight over columns 0 to 2 of the clicked row.
                .ColSel = 2

                With oTpOcor
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = cbFilial.ItemData(cbFilial.ListIndex)
                    .Codigo = sCodTipo
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno = 0 Then
                        ' The full address has no grid column, so the record is read by key and
                        ' its joined address shown below the grid.
                        TxEnderecoGrid.Text = (.Endereco1 & .Endereco2)
                    End If
                End With

                CRTBAR1.CR_SetBarra("21121")

            End If

        End With

    End Sub
	
	Private Sub grTipo_DblClick() Handles grTipo.DblClick
        With grTipo

            .Col = 0

            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBDesfazer)

            Else

                sCodTipo = .Text

                ' Sets the key first, then presses Alterar, just as a click followed by the button
                ' would.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.crTBAlterar)

            End If
        End With
    End Sub
	
	'========================================================================
    Private Sub opAgDia_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'========================================================================
    Private Sub opAgHora_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'=================================================================================
	Private Sub txDenom_Change() Handles txDenom.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'=================================================================================
	Private Sub txEndereco_Change() Handles txEndereco.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'========================================================================
	Private Sub txNroAgDia_Change() Handles txNroAgDia.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'====================================================================================
	Private Sub txNroAgDia_KeyPress(ByRef KeyAscii As Short) Handles txNroAgDia.KeyPress
        ' A typed "." (46) is replaced by "," (44), so decimals are entered with a comma.
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
	
	'=================================================================================
	Private Sub txNroAgHora_Change() Handles txNroAgHora.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBGravar, crEnumTBBotaoStatus.crTBAtivo)
            CRTBAR1.CR_SetBotao(crEnumTBBotoes.crTBDesfazer, crEnumTBBotaoStatus.crTBAtivo)
        End If
    End Sub
	
	'====================================================================================
	Private Sub txNroAgHora_KeyPress(ByRef KeyAscii As Short) Handles txNroAgHora.KeyPress
        If KeyAscii = 46 Then
            KeyAscii = 44
        End If
    End Sub
End Class
