' Edits one professional-council registration of the person in A_CCrl.CV_colCodPessoa, with
' oOrgaoClasse doing the loading and saving. Form_Load gives the picklist PL1 and oOrgaoClasse
' their class and connection, then sMostraTela either prepares a new record or loads sequence
' A_CCrl.CV_colNroSeq. Field Change and Click handlers set the toolbar to "00011" unless lfLoading
' is raised, which sMostraTela does while it fills controls. CRTBAR1_Clicado saves, cancels or
' exits, and on a good save sets A_CCrl.CV_colRetorno to True for the caller. cmdPList_Click opens
' PL1 with an index, and PL1_Change uses that index to choose the field that gets the picked
' values.
Option Strict Off
Option Explicit On

Friend Class f77OrgaoClEdita
	Inherits VBLibrary.VB6Form
	' Variaveis Private
	Private oOrgaoClasse As New o77CVOrgaoClasse
	''' <summary>
	''' True only while sMostraTela writes into the controls, so the Change and Click handlers don't
	''' treat those writes as user edits.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' 1 while a new record is being entered (set in sMostraTela case 1), 0 after a load or a save.
	''' It is passed to Salva and picks "Inclui/" or "Edita/" in the audit text.
	''' </summary>
	Private liModoEdicao As Short

	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		InitializeComponents()
		' CRTBAR1_Clicado has no Handles clause, so this line is its only link to the toolbar.
		AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_002, cmdPlist_000})
		Me.ObjectIsInitializing = False
	End Sub
	
	' Eventos

    Private Sub chkTransferencia_Click() Handles chkTransferencia.Click
		If chkTransferencia.Value = 1 Then
			cmdPlist(2).Enabled = True
			txEstadoTrans.Enabled = True
		Else
			' Unchecking also clears txEstadoTrans, so a transfer state isn't saved next to
			' Transferencia 0.
			cmdPlist(2).Enabled = False
			txEstadoTrans.Enabled = False
			txEstadoTrans.Text = ""
		End If
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub cmdatualizacadastro_Click() Handles cmdAtualizaCadastro.Click
		' Uses the current field values, not the saved record. The button is disabled for a new
		' record and enabled only after a load or a successful save.
		Call CR77Lib.oModObj.CR_f77OrgaoClasseSet(A_CCrl.CV_colCodPessoa, VBLibrary.VB6SpecialMethods.ByVal6(Me.txSigla.Text), Me.txEmissao.FormattedText, Me.txValidade.FormattedText, VBLibrary.VB6SpecialMethods.ByVal6(Me.txConselho.Text), VBLibrary.VB6SpecialMethods.ByVal6(Me.txEstado.Text), VBLibrary.VB6SpecialMethods.ByVal6(Me.txRegistro.Text))

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button)
        ' Any error goes to L_Erro, which shows it and resumes at Final so the hourglass pointer
        ' is always reset.
        On Error GoTo L_Erro

        Dim viRetorno As Short
        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
                ' Cancelling a new record closes the form; cancelling an edit reloads the record.
                If liModoEdicao = 1 Then
                    A_CCrl.CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    ' Reloads the stored record into the fields, which throws away the unsaved
                    ' edits.
                    Me.txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
                    Call sMostraTela(0)
                End If

            Case "SALVA"
                ' Checks run in order and stop at the first failure, which moves focus to the
                ' field at fault. A blank council code sends focus to its picklist button,
                ' cmdPlist(0).
                If Trim(Me.txSigla.Text) = "" Then
                    Call oErr.CR_Msg(24, 16, "Crítica")
                    Me.cmdPlist(0).SetFocus()
                    Exit Sub
                End If
                ' An empty date is allowed. Only a non-empty raw value must form a valid date once
                ' the mask is applied.
                If oModObj.GetTextBoxValue(Me.txEmissao) <> "" AndAlso Not VBLibrary.VB6Methods.IsDate6(Me.txEmissao.FormattedText) Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    Me.txEmissao.SetFocus()
                    Exit Sub
                End If
                If oModObj.GetTextBoxValue(Me.txValidade) <> "" AndAlso Not VBLibrary.VB6Methods.IsDate6(Me.txValidade.FormattedText) Then
                    Call oErr.CR_Msg(22, 16, "Crítica")
                    Me.txValidade.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oOrgaoClasse
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    ' A non-numeric sequence makes CShort throw, which ends at L_Erro.
                    .NroSequencial = CShort(Me.txNroSeq.Text)
                    .CodOrgaoClasse = Me.txSigla.Text
                    .NomeConselho = Me.txConselho.Text
                    .NroRegistro = Me.txRegistro.Text
                    ' A blank date is stored as an empty string instead of the masked display
                    ' text.
                    .DTEmissao = If(oModObj.GetTextBoxValue(Me.txEmissao) = "", "", Me.txEmissao.FormattedText)
                    .DTValidade = If(oModObj.GetTextBoxValue(Me.txValidade) = "", "", Me.txValidade.FormattedText)
                    .DTAtualizacao = VBLibrary.VB6Methods.Format6(Today, "dd/mm/yyyy")
                    .Estado = Me.txEstado.Text
                    .Transferencia = CShort(Me.chkTransferencia.Value)
                    .EstTransfer = Me.txEstadoTrans.Text
                    ' Approved maps to 1, pending to 2 and any other choice to 3. sMostraTela
                    ' reads back the same codes.
                    .Aprovacao = If(Me.optAprovado.Value, 1, If(Me.optPendente.Value, 2, 3))
                    ' The note is kept in four slices of 250 characters, joined again on load.
                    .Observacao1 = Mid(Me.txtObservacao.Text, 1, 250)
                    ' For example, a 600-character note gives slices 1–250, 251–500 and 501–600,
                    ' and Observacao4 is empty. Text past character 1000 is not stored.
                    .Observacao2 = Mid(Me.txtObservacao.Text, 251, 250)
                    .Observacao3 = Mid(Me.txtObservacao.Text, 501, 250)
                    .Observacao4 = Mid(Me.txtObservacao.Text, 751, 250)
                    viRetorno = .BuscaChave()
                    .Salva(liModoEdicao)
                    ' Retorno 0 means the save succeeded. The audit line is built while
                    ' liModoEdicao still holds the old mode, so resetting it to 0 has to come
                    ' after.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Currículo/Órgão de Classe/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Matr.: " & A_CCrl.CV_colNroMatric & "/Seq.:" & A_CCrl.CV_colNroSeq)
                        liModoEdicao = 0
                        A_CCrl.CV_colRetorno = True
                        Me.cmdAtualizaCadastro.Enabled = True
                        CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
        End Select
Final:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Erro:
        viRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Final
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        ' Centres the form inside the MDI parent window.
        Me.Top = (CType(CR77LibView.FMDI, VBLibrary.VB6Form).Height - Me.Height) / 2
        Me.Left = (CType(CR77LibView.FMDI, VBLibrary.VB6Form).Width - Me.Width) / 2
		CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("00022")
		A_CCrl.CV_colRetorno = False
		
		With PL1
            ' PL1 and oOrgaoClasse get their connection and class before sMostraTela runs, because
            ' the load and the picklists both need them.
            .DBClasse = HSIS.BDClasse : CR77LibLogin.SetaConexao(.DBConexao)
		End With
		With oOrgaoClasse
            CR77LibLogin.SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
		End With
		
		A_CCrl.CV_colRetorno = False
		' Operation 1 means a new record. Any other value loads the sequence already in the shared
		' state.
		If A_CCrl.CV_colOperacao = 1 Then
			Call sMostraTela(1)
		Else
			Me.txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
			Call sMostraTela(0)
		End If
		
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		oOrgaoClasse = Nothing
	End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' An active save button means unsaved edits. Answering 6 (Yes) cancels the close and runs
		' the save, and the form stays open.
		If CRTBAR1.CR_BotaoAtivo(CRTBAR1.crTBSalvar) Then
			If (oErr.CR_Msg(1, 36, "Aviso") = 6) Then
				Cancel = True
				CRTBAR1.CR_ClicaBotao(CRTBAR1.crTBSalvar)
			End If
		End If
	End Sub
	
	' Procedimentos
	Private Sub sMostraTela(ByRef pOper As Short)
		On Error GoTo L1
Dim Index As Short
Dim lNroSeq As Short
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		Select Case pOper
			Case 1 ' incluir
				' A result of -1 makes the form close itself through the toolbar close button.
				lNroSeq = oOrgaoClasse.BuscaProxRegistro(A_CCrl.CV_colCodPessoa)
				If lNroSeq = - 1 Then
					CRTBAR1.CR_ClicaBotao(CRTBAR1.crTBFechar)
					Exit Sub
				Else
					CRTBAR1.CR_SetBarra("00021")
					lfLoading = True
					liModoEdicao = 1
					Me.txNroSeq.Text = CStr(lNroSeq)
					' The new sequence goes into shared state, which the audit text uses after a
					' save.
					A_CCrl.CV_colNroSeq = lNroSeq
					Me.txConselho.Text = ""
					Me.txConselho.Tag = ""
					Me.optAprovado.Value = True
					Me.txSigla.Text = ""
					Me.txSigla.Tag = ""
					Me.txRegistro.Text = ""
					Me.txEstado.Text = ""
					Me.cmdPlist(2).Enabled = False
					Me.txEmissao.Text = ""
					Me.txValidade.Text = ""
                    Me.txAtualizacao.Text = CStr(Today)
					Me.chkTransferencia.Value = 0
					Me.txtObservacao.Text = ""
					Me.cmdAtualizaCadastro.Enabled = False
				End If
			Case Else
				lfLoading = True
				With oOrgaoClasse
					.CodPessoa = A_CCrl.CV_colCodPessoa
                    .NroSequencial = CShort(Me.txNroSeq.Text)
					' TotalSet is cleared, then MontaSet reads the record keyed by CodPessoa and
					' NroSequencial. Retorno 0 means the record was found.
					.TotalSet = False
					.MontaSet()
					If (.Retorno = 0) Then
						Me.txSigla.Text = .CodOrgaoClasse
						Me.txSigla.Tag = .CodOrgaoClasse
						If (.Aprovacao = 1) Then
							Me.optAprovado.Value = True
						ElseIf (.Aprovacao = 2) Then 
							Me.optPendente.Value = True
						ElseIf (.Aprovacao = 3) Then 
							Me.optRetornado.Value = True
						End If
                        Me.txConselho.Text = .NomeConselho
                        Me.txRegistro.Text = .NroRegistro
						Me.txEmissao.Text = .DTEmissao
						Me.txValidade.Text = .DTValidade
						Me.txAtualizacao.Text = .DTAtualizacao
                        Me.txEstado.Text = .Estado
						Me.chkTransferencia.Value = CInt(.Transferencia)
						If Me.chkTransferencia.Value = 1 Then
							Me.cmdPlist(2).Enabled = True
							Me.txEstadoTrans.Text = .EstTransfer
						End If
						' Joins the four 250-character slices that the save wrote.
						Me.txtObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
						
						Me.cmdAtualizaCadastro.Enabled = True
						liModoEdicao = 0
						CRTBAR1.CR_SetBarra("00022")
					End If
				End With
		End Select
		
L0: 
		' Descarrega o Loading
		lfLoading = False
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub 
L1: 
		Index = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
		Resume L0
	End Sub

    Private Sub cmdPList_Click(ByRef Index As Short)

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		' PL1 keeps the index, and PL1_Change gets it back as Indice to choose the target field.
		PL1.Indice = Index
		Select Case Index
			Case 0
				PL1.Tipo = CRPLst80.crEnumTipoPickList.tplSQL
				PL1.Sql = "ORGCLASS"
				PL1.Titulo = "Orgãos de Classe"
			Case 1
				PL1.Tipo = CRPLst80.crEnumTipoPickList.tplSQL
				PL1.Sql = "ESTADO"
				PL1.Titulo = "Estados"
			Case 2
				PL1.Tipo = CRPLst80.crEnumTipoPickList.tplSQL
				PL1.Sql = "ESTADO"
				PL1.Titulo = "Estado de Transferência"
		End Select
		PL1.Ativa()
	End Sub
	
    Private Sub optAprovado_Click() Handles optAprovado.Click
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub optRetornado_Click() Handles optRetornado.Click
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub optPendente_Click() Handles optPendente.Click
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		' A False status fills nothing but still resets the pointer that cmdPList_Click set.
		If Status Then
			Select Case Indice
				Case 0
					' The council picklist returns two values: Retorno2 is the council name and
					' Retorno1 is its code.
					Me.txConselho.Text = PL1.Retorno2
					Me.txSigla.Text = PL1.Retorno1
				Case 1
					Me.txEstado.Text = PL1.Retorno1
				Case 2
					Me.txEstadoTrans.Text = PL1.Retorno1
			End Select
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
Dim Index As Short
		Index = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
    Private Sub txEmissao_Change() Handles txEmissao.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txEstadoTrans_Change() Handles txEstadoTrans.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txSigla_Change() Handles txSigla.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txEstado_Change() Handles txEstado.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txEmissao_GotFocus() Handles txEmissao.GotFocus
		Me.txEmissao.SelStart = 0
        Me.txEmissao.SelLength = VBLibrary.VB6Methods.Len6(txEmissao.Text)
    End Sub

    Private Sub txConselho_Change() Handles txConselho.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txtObservacao_Change() Handles txtObservacao.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txRegistro_Change() Handles txRegistro.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txEstado_GotFocus() Handles txEstado.GotFocus
		On Error Resume Next
		Me.txEstado.SelStart = 0
		Me.txEstado.SelLength = VBLibrary.VB6Methods.Len6(Me.txEstado.Text)
    End Sub

    Private Sub txEstado_KeyPress(ByRef KeyAscii As Short) Handles txEstado.KeyPress
		' Enter (13) is swallowed. A non-empty state is uppercased and looked up under "ESTADO",
		' and an empty description means an unknown state.
		If KeyAscii = 13 Then
			KeyAscii = 0
			If Trim(Me.txEstado.Text) <> "" Then
				Me.txEstado.Text = UCase(Me.txEstado.Text)
				If oModObj.CR_fGetDescrCarac("ESTADO", Me.txEstado.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					Me.txEstado.SetFocus()
					Exit Sub
				End If
			End If
		End If
        ' Every other key is uppercased as it is typed. After Enter, KeyAscii is 0 and stays 0, so
        ' the key remains swallowed.
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txEstadoTrans_GotFocus() Handles txEstadoTrans.GotFocus
		On Error Resume Next
		Me.txEstadoTrans.SelStart = 0
		Me.txEstadoTrans.SelLength = VBLibrary.VB6Methods.Len6(Me.txEstadoTrans.Text)
    End Sub

    Private Sub txEstadoTrans_KeyPress(ByRef KeyAscii As Short) Handles txEstadoTrans.KeyPress
		' Same Enter check as txEstado_KeyPress, here for the transfer state.
		If KeyAscii = 13 Then
			KeyAscii = 0
			If Trim(Me.txEstadoTrans.Text) <> "" Then
				Me.txEstadoTrans.Text = UCase(Me.txEstadoTrans.Text)
				If oModObj.CR_fGetDescrCarac("ESTADO", Me.txEstadoTrans.Text) = "" Then
					Call oErr.CR_Msg(24, 16, "Crítica")
					Me.txEstadoTrans.SetFocus()
					Exit Sub
				End If
			End If
		End If
        KeyAscii = Asc(UCase(VBLibrary.VB6VariantMethods.Chr6(KeyAscii)))
    End Sub

    Private Sub txValidade_Change() Handles txValidade.Change
		If (Not lfLoading) Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txValidade_GotFocus() Handles txValidade.GotFocus
		Me.txValidade.SelStart = 0
        Me.txValidade.SelLength = VBLibrary.VB6Methods.Len6(Me.txValidade.Text)
    End Sub

End Class
