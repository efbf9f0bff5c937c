''' <summary>
''' Edits one professional-history entry of the person in the shared CV_col values, either a new
''' entry or an existing one found by sequence number. Form_Load connects PL1 and oHistProf to the
''' database, then calls sMostraTela with 1 to reserve the next sequence number and blank the
''' fields, or with 0 to load the entry named in txNroSeq. Typing in any field switches the toolbar
''' to its "00011" layout unless lfLoading is set, and sMostraTela sets it while it fills the
''' fields. The picklist buttons fill code fields through PL1_Change. The toolbar's SALVA branch
''' validates the fields, copies them into oHistProf and saves in the mode held by liModoEdicao.
''' </summary>
Friend Class f77HistProfissionalEdita
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' A single record object is reused for loading and saving, and Form_Load sets its connection
	''' before any query goes through it.
	''' </summary>
	Dim oHistProf As New o76CVHistProfissional
    ''' <summary>
    ''' True while sMostraTela fills the fields, so the Change handlers leave the toolbar as it is.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 while the entry is new and unsaved, 0 once it is stored or loaded. Salva receives it and
    ''' CANCELA checks it.
    ''' </summary>
    Dim liModoEdicao As Short

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000, cmdPList_001, cmdPList_002})
		Me.ObjectIsInitializing = False
	End Sub

    ''' <summary>
    ''' Index picks the lookup table and is also stored in PL1.Indice, which PL1 hands back to
    ''' PL1_Change so the choice lands in the matching field. The hourglass set here is cleared by
    ''' PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLMemo
        Select Case Index
            Case 0
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"
            Case 1
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"

            Case 2
                PL1.Sql = "MOTVOSAI"
                PL1.Titulo = "Motivos de Saída"
        End Select
        PL1.Ativa()
    End Sub

    ''' <summary>
    ''' Any error in a button branch is shown at TrataErro, and control then resumes at TrataSaida
    ''' to restore the pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
                ' A new entry that was never saved has no stored row to return to, so cancelling
                ' closes the form with CV_colRetorno False. Otherwise the stored row is reloaded
                ' and the edits are discarded.
                If liModoEdicao = 1 Then
                    CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = CStr(CV_colNroSeq)
                    Call sMostraTela(0)
                End If
            Case "SALVA"
                Dim lValid As Short
                ' Checks run in a fixed order and stop at the first failure, focusing the field or
                ' its picklist button. The hourglass is set only after all checks pass, so these
                ' early exits leave the pointer untouched.
                If Trim(txEmpresa.Text) = "" Then
                    Call oErr.CR_Msg(14, vbInformation, "Crítica")
                    txEmpresa.SetFocus()
                    Exit Sub
                End If
                If Trim(txArea.Text) = "" Then
                    Call oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPList(0).SetFocus()
                    Exit Sub
                End If
                If Trim(txMotivo.Text) = "" Then
                    Call oErr.CR_Msg(24, vbInformation, "Crítica")
                    cmdPList(2).SetFocus()
                    Exit Sub
                End If
                If Not oLib.CR_fIsDate(txeAdmissao.FormattedText) Then
                    Call oErr.CR_Msg(22, vbCritical, "Crítica")
                    txeAdmissao.SetFocus()
                    Exit Sub
                End If
                ' The exit date is optional, but anything typed in it must be a valid date.
                If oModObj.GetTextBoxValue(txeSaida) <> "" Then
                    If Not oLib.CR_fIsDate(txeSaida.FormattedText) Then
                        Call oErr.CR_Msg(22, vbCritical, "Crítica")
                        txeSaida.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The state is optional. When given, it is uppercased and must exist in the ESTADO
                ' table, so "ab" is looked up as "AB".
                If Trim(txEstado.Text) <> "" Then
                    txEstado.Text = UCase(txEstado.Text)
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                        Call oErr.CR_Msg(24, vbCritical, "Crítica")
                        txEstado.SetFocus()
                        Exit Sub
                    End If
                End If

                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                With oHistProf
                    .CodPessoa = CV_colCodPessoa
                    ' CShort raises an error if the sequence box is not numeric, which sends
                    ' control to TrataErro.
                    .NroSequencial = CShort(txNroSeq.Text)

                    .NomeEmpresa = txEmpresa.Text
                    .CodArea = txArea.Text
                    .NomeCargo = txCargo.Text
                    .Cidade = txCidade.Text
                    .Estado = txEstado.Text
                    .Pais = txPais.Text
                    .DataAdmissao = txeAdmissao.FormattedText
                    ' An empty exit date is stored as an empty string rather than as the mask's
                    ' formatted text.
                    If oModObj.GetTextBoxValue(txeSaida) <> "" Then

                        .DataSaida = txeSaida.FormattedText
                    Else
                        .DataSaida = ""
                    End If
                    .CodMotivoSaida = txMotivo.Text
                    ' The note is split into six 250-character pieces, so at most 1500 characters
                    ' are kept. A 600-character note gives pieces of 250, 250 and 100 characters,
                    ' and Mid returns empty strings for the last three.
                    .Observacao = Mid(txObservacao.Text, 1, 250)
                    .Observacao1 = Mid(txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(txObservacao.Text, 751, 250)
                    .Observacao4 = Mid(txObservacao.Text, 1001, 250)
                    .Observacao5 = Mid(txObservacao.Text, 1251, 250)
                    .Status = 1
                    lValid = .BuscaChave
                    ' Salva reports through Retorno. Values above 2 are shown as the message
                    ' number of the failure, and any other value counts as success.
                    Call .Salva(liModoEdicao)
                    If .Retorno > 2 Then
                        Call oErr.CR_Msg(.Retorno, vbCritical, "Salva")
                    Else
                        Call oAudit.CR_Registra("Currículo/Histórico Profissional/Edita/Matr.:" & CV_colNroMatric & "/Seq.:" & txNroSeq.Text)
                        ' This is set to True after any successful save and to False when the form
                        ' loads, so after the form closes it tells whether at least one save
                        ' succeeded.
                        CV_colRetorno = True
                        liModoEdicao = 0 '--> Depois de gravado, passa para modo ALTERACAO
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBAltera)
                    End If
                End With
        End Select
TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Dim liqF As Short
        liqF = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume TrataSaida
    End Sub

    ''' <summary>
    ''' lfLoading stays True during the fill and is cleared at TrataSaida, which runs on the normal
    ''' path and after an error.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short) '--> 0 Paginamento, 1 Inclusao
        On Error GoTo ErrControl
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case pOper
            Case 1 '--> Inclusao
                Dim liResult As Short
                ' BuscaProxRegistro returns the next sequence number for the person, or -1 when
                ' none is obtained.
                liResult = Me.oHistProf.BuscaProxRegistro(CV_colCodPessoa)
                If liResult = -1 Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBSair) '--> Saida se nao obtem prox.registro
                    Exit Sub
                Else
                    liModoEdicao = 1
                    CRTBAR1.CR_SetBarra("00021")
                    ' This is set before the boxes are cleared so that their Change handlers do
                    ' not switch the toolbar.
                    lfLoading = True
                    txNroSeq.Text = CStr(liResult)
                    ' CV_colNroSeq is kept in step so that, once the entry is saved, CANCELA can
                    ' reload it by this number.
                    CV_colNroSeq = liResult

                    'Zera valores de campos nao obrigat.---
                    txEmpresa.Text = ""
                    txArea.Text = ""
                    txCargo.Text = ""
                    txCidade.Text = ""
                    txEstado.Text = ""
                    txPais.Text = ""
                    txeAdmissao.Text = ""
                    txeSaida.Text = ""
                    txMotivo.Text = ""
                    txObservacao.Text = ""
                    lblArea.Caption = ""
                    lblMotivo.Caption = ""
                End If
            Case 0 '--> Paginamento
                lfLoading = True
                With oHistProf
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = CShort(txNroSeq.Text)
                    .TotalSet = False
                    ' MontaSet reads the entry for CodPessoa and NroSequencial. The fields are
                    ' overwritten only when Retorno is 0; otherwise they keep their previous
                    ' contents.
                    .MontaSet()
                    If .Retorno = 0 Then
                        txEmpresa.Text = .NomeEmpresa
                        txArea.Text = .CodArea
                        txCargo.Text = .NomeCargo
                        txCidade.Text = .Cidade
                        txEstado.Text = .Estado
                        txPais.Text = .Pais
                        txeAdmissao.Text = .DataAdmissao
                        txeSaida.Text = .DataSaida
                        txMotivo.Text = .CodMotivoSaida
                        lblArea.Caption = .Denominacao
                        ' The motive label is looked up by code in the MOTVOSAI table, while the
                        ' area label comes straight from the record.
                        lblMotivo.Caption = oModObj.CR_fGetDescrCarac("MOTVOSAI", VBLibrary.VB6SpecialMethods.ByVal6(Of String)(.CodMotivoSaida))
                        ' Joining the six pieces reverses the split done on save.
                        txObservacao.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5
                        Me.liModoEdicao = 0 '--> Indica que esta no modo de edicao
                        CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
        End Select
TrataSaida:
        lfLoading = False
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
ErrControl:
        Dim liqF As Short
        liqF = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume TrataSaida
    End Sub


    ''' <summary>
    ''' Connections must be set on PL1 and oHistProf before sMostraTela runs, because it queries
    ''' through them.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call setaHelpContextID(Me)
        Call CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00021")
        CV_colRetorno = False

        lblArea.Caption = ""
        lblMotivo.Caption = ""

        '-----SETA CONEXOES----
        With PL1
            .DBClasse = HSIS.BDClasse
            Call SetaConexao(.DBConexao)
        End With
        With oHistProf
            Call SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        ' A CV_colOperacao of 1 opens a new entry. Any other value opens the existing entry whose
        ' number is in CV_colNroSeq.
        If CV_colOperacao = 1 Then '-----> INCLUSAO
            Call sMostraTela(1)
        Else
            txNroSeq.Text = CStr(CV_colNroSeq)
            Call sMostraTela(0)
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored while the record object is released.
        On Error Resume Next
        oHistProf = Nothing
    End Sub
	
	
	''' <summary>
	''' Status False means nothing was chosen, so the fields stay as they are, but the pointer is
	''' restored either way. The area and motive pickers also fill a description label, while the
	''' state picker fills only the code.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
		If Status Then
			Select Case Indice
				Case 0
					txArea.Text = PL1.Retorno1
					lblArea.Caption = PL1.Retorno2
				Case 1
					txEstado.Text = CStr(PL1.Retorno1)
				Case 2
                    txMotivo.Text = CStr(PL1.Retorno1)
                    lblMotivo.Caption = CStr(PL1.Retorno2)

			End Select
		End If
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' Picklist failures are shown here, and the hourglass set by cmdPList_Click is cleared.
	''' </summary>
	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
		Dim liqF As Short
		liqF = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
	End Sub
	
	''' <summary>
	''' This handler and the other Change handlers mark the form as edited by switching the toolbar
	''' to "00011", except while lfLoading is True.
	''' </summary>
	Private Sub txeAdmissao_Change() Handles txeAdmissao.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txeSaida_Change() Handles txeSaida.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txEstado_Change() Handles txEstado.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	''' <summary>
	''' F1 or Enter checks a typed state code against the ESTADO table, the same way the save does.
	''' An empty box is skipped.
	''' </summary>
	Private Sub txEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEstado.KeyDown
		On Error GoTo Err_Localiza
        If Trim(txEstado.Text) = "" Then Exit Sub
        If KeyCode = System.Windows.Forms.Keys.F1 Or KeyCode = System.Windows.Forms.Keys.Enter Then
            txEstado.Text = UCase(txEstado.Text)
            If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                Call oErr.CR_Msg(24, vbInformation, "Crítica")
                txEstado.SetFocus()
                Exit Sub
            End If
        End If
TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
Err_Localiza:
        Dim liqF As Short
        liqF = oErr.CR_ExibeErros(Err.Number, Err.Description, vbExclamation, "Picklist")
        Resume TrataSaida
    End Sub

    Private Sub txArea_Change() Handles txArea.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
    End Sub

    Private Sub txCargo_Change() Handles txCargo.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txCidade_Change() Handles txCidade.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	Private Sub txEmpresa_Change() Handles txEmpresa.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
    Private Sub txMotivo_Change() Handles txMotivo.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	''' <summary>
	''' Any edit to the note marks the form as changed, even though only its first 1500 characters
	''' are saved.
	''' </summary>
	Private Sub txObservacao_Change() Handles txObservacao.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
	
	''' <summary>
	''' The country box follows the same lfLoading rule as the other Change handlers.
	''' </summary>
	Private Sub TxPais_Change() Handles TxPais.Change
		If lfLoading = False Then
			CRTBAR1.CR_SetBarra("00011")
		End If
	End Sub
End Class
