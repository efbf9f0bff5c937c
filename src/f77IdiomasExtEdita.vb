' Form for adding or editing one language entry of a person's curriculum; which entry and which
' mode come from the shared CV_col values. Form_Load connects the picklist PL1 and the oIdiomasExt
' data object, then calls sMostraTela either to prepare a new entry with the next sequence number
' or to load an existing one. While lfLoading is False, user edits switch the toolbar to its
' editing state. The toolbar's SALVA branch validates the fields, copies them into oIdiomasExt,
' saves, writes an audit entry and sets CV_colRetorno True so the caller can tell that data
' changed.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Friend Class f77IdiomasExtEdita
    Inherits VBLibrary.VB6Form
    ''' <summary>
    ''' Holds the key and fields of the entry; it is filled before MontaSet or Salva and reports
    ''' success through Retorno = 0.
    ''' </summary>
    Dim oIdiomasExt As New o77CVIdiomasExt 'Objeto de Idiomas
    ''' <summary>
    ''' True while sMostraTela fills the controls, so their Change and Click handlers do not mark
    ''' the form as edited.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 while the entry has not been saved yet, 0 once it exists in the database; it is passed to
    ''' Salva and chooses the audit text and how CANCELA behaves.
    ''' </summary>
    Dim liModoEdicao As Short

    ''' <summary>
    ''' cmdPlist groups the two picklist buttons so that cmdPList_Click receives the pressed
    ''' button's Index.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_001, cmdPlist_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    '*** Método para apresentação da tela
    Private Sub sMostraTela(ByRef pOper As Short)

' With pOper 1, a blank entry is prepared: BuscaProxRegistro returns the person's next sequence
' number, and -1 makes the form close itself through the toolbar's exit button. Any other value
' reloads the entry identified by CV_colCodPessoa and the number in txNroSeq. When Retorno is not
' 0, the controls keep their current contents. Nivel 1, 2 and 3 select the matching option, and
' any other value selects none. The four observation parts are joined back into one text.
On Error GoTo TrataErro

        Dim piSeq As Short

10:     Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

20:     Select Case pOper

            Case 1 'Inclusão
30:             piSeq = oIdiomasExt.BuscaProxRegistro(CV_colCodPessoa)
40:             If piSeq = -1 Then
50:                 CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBtn_Sair)
                    Exit Sub
60:             Else
70:                 CRTBAR1.CR_SetBarra("00021")
80:                 lfLoading = True
90:                 liModoEdicao = 1
100:                Me.txNroSeq.Text = piSeq
110:                CV_colNroSeq = piSeq
120:                Me.txtIdioma.Text = ""
130:                Me.txtIdioma.Tag = ""
140:                Me.optBasico.Value = 1
150:                Me.txtCertificacao.Text = ""
160:                Me.txtPontuacao.Text = ""
170:                Me.txtClassificacao.Text = ""
180:                Me.txtDtExpiracao.Text = ""
190:                Me.txtObservacao.Text = ""
200:                Me.lblClassificacao.Caption = "Classificação"
                End If
220:        Case Else 'Edição

230:            lfLoading = True

240:            With oIdiomasExt
250:                .CodPessoa = CV_colCodPessoa
260:                .NroSequencial = CShort(txNroSeq.Text)

270:                .TotalSet = False

280:                Call .MontaSet

290:                If .Retorno = 0 Then
300:                    Me.txtIdioma.Text = oModObj.CR_fGetDescrCarac("IDIOMAS", VBLibrary.VB6SpecialMethods.ByVal6(.CodIdioma))
310:                    Me.txtIdioma.Tag = .CodIdioma

320:                    'Nível
330:                    If .Nivel = 1 Then
340:                        Me.optBasico.Value = 1
350:                    ElseIf .Nivel = 2 Then
360:                        Me.optIntermediario.Value = 1
370:                    ElseIf .Nivel = 3 Then
380:                        Me.optFluente.Value = 1
                        End If

390:                    Me.txtCertificacao.Text = .Certificacao
400:                    Me.txtPontuacao.Text = CStr(.Pontuacao)
410:                    Me.txtClassificacao.Text = .Classificacao
420:                    Me.lblClassificacao.Caption = oModObj.CR_fGetDescrCarac("CLASSIF", VBLibrary.VB6SpecialMethods.ByVal6(.Classificacao))
430:                    Me.txtDtExpiracao.Text = .DTExpiracao
450:                    Me.txtObservacao.Text = .Obs1 & .Obs2 & .Obs3 & .Obs4

460:                    liModoEdicao = 0

470:                    CRTBAR1.CR_SetBarra("00022")
                    End If
                End With
500:    End Select

' Reached both after normal completion and by Resume from the handler, so lfLoading is cleared and
' the pointer restored either way.
L0:     lfLoading = False
510:    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        Dim CR_Ret As Short
        ' The value returned by the error display is not examined.
        CR_Ret = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume L0
    End Sub

    ''' <summary>
    ''' PL1.Indice records which button opened the picklist, so that PL1_Change knows whether to
    ''' fill the language (0) or the classification (1).
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        PL1.Indice = Index

        Select Case Index
            Case 0 'Idiomas
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLst_Itens
                PL1.Sql = "IDIOMAS"
                PL1.Titulo = "Idiomas"
            Case 1 'Classificação do Curso
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPLst_Itens
                PL1.Sql = "CLASSIF"
                PL1.Titulo = "Classificação do Curso"
        End Select

        ' The chosen item arrives later through PL1_Change, which also restores the pointer set
        ' above.
        PL1.Ativa()
    End Sub

    '*** Evento da ToolBar
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

' SAI closes the form; CANCELA and SALVA follow below. SALVA requires a language and a
' certification. An empty score becomes 0 and must then be numeric. A classification is required,
' and the expiry date is checked only when the box is not empty. Each failed check shows a
' message, moves focus to the field and leaves before the pointer changes.
On Error GoTo TrataErro

        ' On save, CodIdioma comes from txtIdioma.Tag, not from its text. Observations are cut
        ' into 250-character parts: a 600-character text gives Obs1 = 1–250, Obs2 = 251–500, Obs3
        ' = 501–600 and an empty Obs4, and anything past 1000 characters is dropped. When Salva
        ' returns 0, the mode becomes 0, CV_colRetorno becomes True and the Incluir button is
        ' clicked.
        Dim CR_Ret As Short

10:     Select Case button.Key
            'Saída
            Case "SAI" 'Sair
30:             VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            'Cancel
40:         Case "CANCELA" 'Cancelar a operação = escape
50:             CRTBAR1.CR_SetBarra("00022") 'Visualização

60:             If liModoEdicao = 1 Then
70:                 CV_colRetorno = False
80:                 VBLibrary.VB6Methods.Unload6(Me)
                    ' Cancelling a new entry closes the form with CV_colRetorno False. Cancelling
                    ' an edit instead reloads the stored entry through sMostraTela(0), discarding
                    ' the typed changes.
                    Exit Sub
90:             Else
100:                txNroSeq.Text = CStr(CV_colNroSeq)
110:                Call sMostraTela(0)
                End If
            'Salvamento
120:        Case "SALVA" 'Salvar o registro selecionado

                '***** Validações dos Campos Obrigatórios

130:            If Trim(Me.txtIdioma.Text) = "" Then
140:                CR_Ret = oErr.CR_Msg(14, 16, "Crítica")
150:                Me.txtIdioma.SetFocus()
160:                Exit Sub
                End If

170:            If Trim(Me.txtCertificacao.Text) = "" Then
180:                CR_Ret = oErr.CR_Msg(24, 16, "Crítica")
190:                Me.txtCertificacao.SetFocus()
200:                Exit Sub
                End If
                'Valores Default
210:            If Trim(Me.txtPontuacao.Text) = "" Then
220:                Me.txtPontuacao.Text = 0
                End If

230:            If Not VBLibrary.VB6Methods.IsNumeric6(Me.txtPontuacao.Text) Then
240:                CR_Ret = oErr.CR_Msg(24, 16, "Crítica")
250:                Me.txtPontuacao.SetFocus()
260:                Exit Sub
                End If

270:            If Trim(Me.txtClassificacao.Text) = "" Then
280:                CR_Ret = oErr.CR_Msg(24, 16, "Crítica")
290:                Me.cmdPlist(1).SetFocus()
300:                Exit Sub
                End If

320:            If oModObj.GetTextBoxValue(Me.txtDtExpiracao) <> "" Then
330:                If Not VBLibrary.VB6Methods.IsDate6(Me.txtDtExpiracao.FormattedText) Then
340:                    CR_Ret = oErr.CR_Msg(22, 16, "Crítica")
350:                    Me.txtDtExpiracao.SetFocus()
360:                    Exit Sub
                    End If
                End If

370:            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

380:            With oIdiomasExt
390:                .CodPessoa = CV_colCodPessoa
400:                .CodIdioma = CStr(Me.txtIdioma.Tag)
410:                .NroSequencial = CShort(txNroSeq.Text)

420:                If Me.optBasico.Value Then
430:                    .Nivel = 1
440:                ElseIf Me.optIntermediario.Value Then
450:                    .Nivel = 2
460:                ElseIf Me.optFluente.Value Then
470:                    .Nivel = 3
                    End If

480:                .Certificacao = Me.txtCertificacao.Text
490:                .Pontuacao = CInt(Me.txtPontuacao.Text)
500:                .Classificacao = Me.txtClassificacao.Text
510:                If VBLibrary.VB6Methods.IsDate6(txtDtExpiracao.FormattedText) Then
520:                    .DTExpiracao = Me.txtDtExpiracao.FormattedText
530:                Else
540:                    .DTExpiracao = ""
                    End If

550:                .Obs1 = VB.Mid(Me.txtObservacao.Text, 1, 250)
560:                .Obs2 = VB.Mid(Me.txtObservacao.Text, 251, 250)
570:                .Obs3 = VB.Mid(Me.txtObservacao.Text, 501, 250)
580:                .Obs4 = VB.Mid(Me.txtObservacao.Text, 751, 250)


590:                Call .BuscaChave()

600:                Call .Salva(liModoEdicao)
610:                If .Retorno = 0 Then
620:                    Call oAudit.CR_Registra("Currículo/Idioma/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Matr.: " & CV_colNroMatric & "/Seq.:" & CV_colNroSeq)

630:                    liModoEdicao = 0

640:                    CV_colRetorno = True
660:                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBtn_Incluir)
                    End If
                End With

        End Select
' Reached after a completed branch and by Resume from the handler, restoring the pointer set
' before saving.
L3:
690:    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:

        Dim CR_Cmd As Short
        ' Errors raised during saving or reloading are reported under the caption "Operação".
        CR_Cmd = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume L3

    End Sub


    ''' <summary>
    ''' The connections for PL1 and oIdiomasExt are set before sMostraTela runs, because it queries
    ''' the database.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        ' Centres the form on FMDI: for example, a height of 9000 with a form height of 3000 gives
        ' Top = 3000.
        Me.Top = (FMDI.Height - Me.Height) / 2
        Me.Left = (FMDI.Width - Me.Width) / 2

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00022")
        ' Starts False so that the caller sees no change unless a save succeeds.
        CV_colRetorno = False
        'Classes e banco de dados
        With PL1
            .DBClasse = HSIS.BDClasse
            Call SetaConexao(.DBConexao)
        End With

        With oIdiomasExt
            Call SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        CV_colRetorno = False

        'Preenche a tela para inclusão caso CV_colOperacao = 1
        If CV_colOperacao = 1 Then
            'Inclusão
            Call sMostraTela(1)
        Else
            'Edição
            Me.txNroSeq.Text = CStr(CV_colNroSeq)
            ' sMostraTela(0) reads the sequence number from txNroSeq, so the box is filled first.
            Call sMostraTela(0)
        End If

    End Sub

    ''' <summary>
    ''' While the toolbar's Save button is active, closing asks first. A reply of 6 cancels the
    ''' unload and clicks Save, so the form stays open and any validation message is shown. Any
    ''' other reply lets the form close without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        Dim CR_Ret As Short

        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBtn_Salvar) Then
            CR_Ret = oErr.CR_Msg(1, 36, "Aviso")
            If CR_Ret = 6 Then
                Cancel = -1
                Call CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBtn_Salvar)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the data object, ignoring any error during teardown.
    ''' </summary>
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
    On Error Resume Next

        oIdiomasExt = Nothing
    End Sub

    ''' <summary>
    ''' Like the text Change handlers below, this switches the toolbar to "00011" only for user
    ''' actions, not while lfLoading is set.
    ''' </summary>
    Private Sub optBasico_Click() Handles optBasico.Click
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub optFluente_Click() Handles optFluente.Click
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub optIntermediario_Click() Handles optIntermediario.Click
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Status False means the picklist closed without a choice, so only the pointer is restored.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        If Status = False Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        ' For languages, the description is shown and the code is kept in Tag for saving. For
        ' classifications, the code goes into the text box and the description into the label.
        ' Setting these texts fires their Change handlers and marks the form as edited.
        Select Case Indice
            Case 0
                Me.txtIdioma.Text = PL1.Retorno2
                Me.txtIdioma.Tag = PL1.Retorno1
            Case 1
                Me.txtClassificacao.Text = PL1.Retorno1
                Me.lblClassificacao.Caption = PL1.Retorno2
        End Select

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors arrive here instead of PL1_Change, so the pointer set in cmdPList_Click is
    ''' restored here.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Dim CR_Ret As Short
        CR_Ret = oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub txtCertificacao_Change() Handles txtCertificacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txtClassificacao_Change() Handles txtClassificacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Selects the whole date for overtyping. Just entering this field marks the form as edited,
    ''' even before any key is typed.
    ''' </summary>
    Private Sub txtDtExpiracao_GotFocus() Handles txtDtExpiracao.GotFocus
        With Me.txtDtExpiracao
            .SelStart = 0
            .SelLength = VBLibrary.VB6Methods.Len6(.Text)
        End With

        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txtIdioma_Change() Handles txtIdioma.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txtObservacao_Change() Handles txtObservacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txtPontuacao_Change() Handles txtPontuacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub
End Class
