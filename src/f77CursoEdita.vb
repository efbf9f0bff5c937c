' Edits one course entry in a person's curriculum. The form works either as a new entry that gets
' the next sequence number or as an edit of an existing entry picked by CV_colCodPessoa and
' CV_colNroSeq. Form_Load wires connections and fills the status combo, then calls sMostraTela,
' which loads the screen from oCurso with lfLoading raised so the change handlers stay quiet. The
' toolbar drives cancel, save and exit through CRTBAR1_Clicado. Save copies every field back into
' oCurso. Lookup buttons open PL1, and its answer comes back through PL1_Change keyed by the same
' index.
Option Strict Off
Option Explicit On

Imports VBLibrary

Partial Friend Class f77CursoEdita
    '-------------------------------------------------------------------------------
    Dim oCurso As o76CVCurso
    ''' <summary>
    ''' True while sMostraTela fills controls in code, so the Change and Click handlers do not
    ''' switch the toolbar to the edited state during a load.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 while a new entry is being inserted, 0 when an existing one is edited; it is passed to
    ''' Salva and picks "Inclui/" or "Edita/" in the audit text.
    ''' </summary>
    Dim liModoEdicao As Short

    '-------------------------------------------------------------------------------
    Private Sub sMostraTela(ByRef pOper As Short)
        On Error GoTo L_Erro
        Dim viNroSeq As Short
        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1
                'NOVO REGISTRO
                viNroSeq = oCurso.BuscaProxRegistro(CV_colCodPessoa)
                ' With no sequence available (-1), the mode is set to insert first, so the
                ' simulated Cancel click closes the form with CV_colRetorno False instead of
                ' trying to reload a record.
                If viNroSeq = -1 Then
                    liModoEdicao = 1
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_CANCELA)
                    Exit Sub
                End If
                CRTBAR1.CR_SetBarra("00021")

                ' Raised before the controls are cleared so the Change events those assignments
                ' fire do not mark the form as edited.
                lfLoading = True
                liModoEdicao = 1

                'TELA
                txNroSeq.Text = viNroSeq
                ' Kept in CV_colNroSeq so a later Cancel in edit mode can restore txNroSeq and
                ' reload from it.
                CV_colNroSeq = viNroSeq
                txDenomCurso.Text = ""
                txArea.Text = ""
                txEntidade.Text = ""
                txCidade.Text = ""
                txEstado.Text = ""
                txPais.Text = ""
                txCargaHoraria.Text = ""
                txDataInicio.Text = ""
                txDataTermino.Text = ""
                txObservacao.Text = ""
                lblArea.Caption = ""
                txcodTreiCap.Text = ""
                opModTreiCap(0).Value = False
                opModTreiCap(1).Value = False
                opModTreiCap(2).Value = False
                opTpTreiCap(0).Value = False
                opTpTreiCap(1).Value = False
                opTpTreiCap(2).Value = False
                opTpTreiCap(3).Value = False
                opTpTreiCap(4).Value = False
                txCodInstrutor1.Text = ""
                lblCodInstr1.Caption = ""
                txCodInstrutor2.Text = ""
                lblCodInstr2.Caption = ""
                txCodInstrutor3.Text = ""
                lblCodInstr3.Caption = ""
                ' Combo items are added in Form_Load as 0 "Em Andamento", 1 "Concluído", 2
                ' "Abandonado", so a new entry starts as "Concluído".
                cbSituacao.ListIndex = 1
            Case Else
                'ALTERACAO
                lfLoading = True
                With oCurso
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = txNroSeq.Text
                    .TotalSet = False
                    ' TotalSet False followed by MontaSet loads the single entry for this person
                    ' and sequence; a nonzero Retorno skips all filling and leaves the controls as
                    ' they were.
                    .MontaSet()

                    If .Retorno <> 0 Then
                        GoTo Final
                    End If
                    txDenomCurso.Text = .Denominacao
                    txDataInicio.Text = .DataInicio
                    txDataTermino.Text = .DataTermino
                    txArea.Text = .CodArea
                    lblArea.Caption = oModObj.CR_fGetDescrCarac("AREA", (.CodArea))
                    txEntidade.Text = .Entidade
                    txCidade.Text = .Cidade
                    txEstado.Text = .Estado
                    txPais.Text = .Pais
                    ' Carga horária is shown with thousand grouping and two decimals, e.g. 40
                    ' becomes "40.00" in the current number format.
                    txCargaHoraria.Text = VB6Methods.Format6(.CargaHoraria, "#,##0.00", 0, 0)
                    ' The observation is stored in four parts and joined here; SALVA splits it
                    ' again into 250-character slices.
                    txObservacao.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3
                    txcodTreiCap.Text = .codTreiCap
                    lblCodTreiCap.Caption = oModObj.CR_fGetDescrCarac("TRCAEXSI", txcodTreiCap.Text)
                    ' Stored codes 1 to 3 select option positions 0 to 2, and any other code
                    ' clears all three; positions follow the order the control array is built in
                    ' InitializeComponents.
                    If .modTreiCap = 1 Then
                        opModTreiCap(0).Value = True
                    ElseIf .modTreiCap = 2 Then
                        opModTreiCap(1).Value = True
                    ElseIf .modTreiCap = 3 Then
                        opModTreiCap(2).Value = True
                    Else
                        opModTreiCap(0).Value = False
                        opModTreiCap(1).Value = False
                        opModTreiCap(2).Value = False
                    End If
                    If .tpTreiCap = 1 Then
                        opTpTreiCap(0).Value = True
                    ElseIf .tpTreiCap = 2 Then
                        opTpTreiCap(1).Value = True
                    ElseIf .tpTreiCap = 3 Then
                        opTpTreiCap(2).Value = True
                    ElseIf .tpTreiCap = 4 Then
                        opTpTreiCap(3).Value = True
                    ElseIf .tpTreiCap = 5 Then
                        opTpTreiCap(4).Value = True
                    Else
                        opTpTreiCap(0).Value = False
                        opTpTreiCap(1).Value = False
                        opTpTreiCap(2).Value = False
                        opTpTreiCap(3).Value = False
                        opTpTreiCap(4).Value = False
                    End If
                    txCodInstrutor1.Text = .CodInstrutor1
                    lblCodInstr1.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor1.Text)
                    txCodInstrutor2.Text = .CodInstrutor2
                    lblCodInstr2.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor2.Text)
                    txCodInstrutor3.Text = .CodInstrutor3
                    lblCodInstr3.Caption = oModObj.CR_f77GetNomeInstrutor(P_EmpCurso, txCodInstrutor3.Text)
                    cbSituacao.ListIndex = .Situacao

                    ' Edit mode is set only after a successful load.
                    liModoEdicao = 0
                    CRTBAR1.CR_SetBarra("00022")
                End With
        End Select
' Common exit for success, a failed MontaSet and errors: lowers lfLoading and restores the cursor.
Final:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Erro:
        ' Error code and text are shown to the user, then Resume Final runs the normal cleanup.
        viNroSeq = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Exibição da Tela", 0)
        Resume Final
    End Sub

    '-------------------------------------------------------------------------------
    Private Sub cbSituacao_Click() Handles cbSituacao.Click
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            ' Any user edit switches the toolbar to the "00011" pattern; the same call appears in
            ' every Change or Click handler below, always gated by lfLoading.
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Sets up PL1 for the lookup matching the button index and opens it; the index is stored in
    ''' PL1.Indice so PL1_Change knows which text box receives the result. The hourglass set here is
    ''' restored in PL1_Change or PL1_TrapError.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        '-------------------------------------------------------------------------------
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        Select Case Index
            Case 0
                'Estados
                PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_TIPO_SQL
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"
            Case 1
                'Areas de Cursos
                PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_TIPO_SQL
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"

            Case 2
                'Codigo Treinamento/Capacitacao
                PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_TIPO_SQL
                PL1.Titulo = "Treinamento/Capacitação"
                PL1.Sql = "TRCAEXSI"

            ' The three instructor buttons share one query; only the index differs, and PL1_Change
            ' uses it to choose instructor 1, 2 or 3.
            Case 3, 4, 5
                PL1.Tipo = CRPLst80.crEnumTipoPickList.CR_TIPO_TABELA
                PL1.Titulo = "Instrutores"
                PL1.Campo1 = "itrCodInstrutor"
                PL1.Campo2 = "itrNome"
                ' Single quotes in the company code are doubled so the value stays inside the SQL
                ' string literal, e.g. O'X becomes 'O''X'.
                PL1.Sql = "TRN_INSTRUTOR WHERE itrCodEmpresa = '" & Replace(P_EmpCurso, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY itrCodInstrutor ASC"
                PL1.SqlOrdAlfa = "ORDER BY itrNome ASC"
        End Select
        ' Opens the pick list; the chosen values arrive later through the Change event, not as a
        ' return value here.
        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Handles toolbar buttons by key: SAI closes, CANCELA discards edits and SALVA validates and
    ''' stores the entry. Errors jump to L_Erro, which shows them and restores the cursor through
    ''' Final.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        '-------------------------------------------------------------------------------
        On Error GoTo L_Erro

        Dim viRetorno As Short
        Dim vDataOK As String
        vDataOK = ""
        Select Case button.Key
            Case "SAI" 'SAIR
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA" 'CANCELA
                CRTBAR1.CR_SetBarra("00022")
                ' In insert mode there is nothing stored to return to, so cancel closes the form
                ' with CV_colRetorno False. In edit mode the saved sequence is put back and the
                ' record is reloaded, which discards the user's changes.
                If liModoEdicao = 1 Then
                    '16/11/98-Nova setagem ao Tipo de Retorno
                    CV_colRetorno = False
                    VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = CV_colNroSeq
                    sMostraTela(0)
                End If

            Case "SALVA" 'SALVAR
                ' Checks run in order and the first failure focuses the offending control and
                ' exits without saving: name required, area required, then both dates, carga
                ' horária and estado.
                If Trim(txDenomCurso.Text) = "" Then
                    oErr.CR_Msg(14, vbCritical, "Crítica")
                    txDenomCurso.SetFocus()
                    Exit Sub
                End If
                If Trim(txArea.Text) = "" Then
                    oErr.CR_Msg(24, vbCritical, "Crítica")
                    cmdPlist(1).SetFocus()
                    Exit Sub
                End If
                ' Each date is checked only when filled in; after a successful check vDataOK is
                ' written back into the box.
                If txDataInicio.Text <> "" Then
                    vDataOK = txDataInicio.Text
                    If Not fVerificaData(vDataOK) Then
                        txDataInicio.SetFocus()
                        Exit Sub
                    End If
                    txDataInicio.Text = vDataOK
                End If
                If txDataTermino.Text <> "" Then
                    vDataOK = txDataTermino.Text
                    If Not fVerificaData(vDataOK) Then
                        txDataTermino.SetFocus()
                        Exit Sub
                    End If
                    txDataTermino.Text = vDataOK
                End If
                ' An empty carga horária is saved as 0 rather than rejected; any other text must
                ' pass IsNumeric6.
                If Trim(txCargaHoraria.Text) = "" Then
                    txCargaHoraria.Text = 0
                End If
                If Not VB6Methods.IsNumeric6(txCargaHoraria.Text) Then
                    oErr.CR_Msg(24, vbInformation, "Crítica")
                    txCargaHoraria.SetFocus()
                    Exit Sub
                End If
                ' Estado is upper-cased and accepted only when CR_fGetDescrCarac finds a
                ' description for it, e.g. "sp" becomes "SP" and is looked up.
                If Trim(txEstado.Text) <> "" Then
                    txEstado.Text = UCase(txEstado.Text)
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                        oErr.CR_Msg(24, vbInformation, "Crítica")
                        txEstado.SetFocus()
                        Exit Sub
                    End If
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                ' Every field is copied into oCurso before saving; CodCurso is always sent empty
                ' and Status always 1.
                With oCurso
                    .CodPessoa = CV_colCodPessoa
                    .NroSequencial = txNroSeq.Text
                    .CodCurso = ""
                    .DataInicio = txDataInicio.Text
                    .DataTermino = txDataTermino.Text
                    .CodArea = txArea.Text
                    .Entidade = txEntidade.Text
                    .Cidade = txCidade.Text
                    .Estado = txEstado.Text
                    .Pais = txPais.Text
                    .Denominacao = txDenomCurso.Text
                    .CargaHoraria = txCargaHoraria.Text
                    .codTreiCap = txcodTreiCap.Text
                    ' Reverse of the load mapping: option position 0 to 2 gives code 1 to 3, none
                    ' selected gives 0; tpTreiCap below does the same for positions 0 to 4 and
                    ' codes 1 to 5.
                    If opModTreiCap(0).Value = True Then
                        .modTreiCap = 1
                    ElseIf opModTreiCap(1).Value = True Then
                        .modTreiCap = 2
                    ElseIf opModTreiCap(2).Value = True Then
                        .modTreiCap = 3
                    Else
                        .modTreiCap = 0
                    End If
                    If opTpTreiCap(0).Value = True Then
                        .tpTreiCap = 1
                    ElseIf opTpTreiCap(1).Value = True Then
                        .tpTreiCap = 2
                    ElseIf opTpTreiCap(2).Value = True Then
                        .tpTreiCap = 3
                    ElseIf opTpTreiCap(3).Value = True Then
                        .tpTreiCap = 4
                    ElseIf opTpTreiCap(4).Value = True Then
                        .tpTreiCap = 5
                    Else
                        .tpTreiCap = 0
                    End If
                    ' Splits the observation into four 250-character slices. A 600-character text
                    ' fills Observacao with characters 1 to 250, Observacao1 with 251 to 500 and
                    ' Observacao2 with 501 to 600, and leaves Observacao3 empty. Characters past
                    ' 1000 are not stored.
                    .Observacao = Mid(txObservacao.Text, 1, 250)
                    .Observacao1 = Mid(txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(txObservacao.Text, 751, 250)
                    .CodInstrutor1 = txCodInstrutor1.Text
                    .CodInstrutor2 = txCodInstrutor2.Text
                    .CodInstrutor3 = txCodInstrutor3.Text
                    .Situacao = cbSituacao.ListIndex
                    .Status = 1
                    viRetorno = .BuscaChave()
                    ' Salva receives the current mode (1 insert, 0 edit); only Retorno 0 counts as
                    ' success, and on failure the form stays open in the same mode.
                    .Salva((liModoEdicao))
                    If .Retorno = 0 Then
                        ' Audit text records operation, matrícula and sequence, e.g.
                        ' "Currículo/Curso/Edita/Matr.: 123/Seq.:4".
                        oAudit.CR_Registra("Currículo/Curso/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Matr.: " & CV_colNroMatric & "/Seq.:" & CV_colNroSeq)
                        liModoEdicao = 0
                        '16/11/98 - Setagem do Retorno
                        CV_colRetorno = True
                        ' The bar is reset before the simulated exit click; QueryUnload checks
                        ' whether the save button is active, so this order decides whether the
                        ' save prompt appears while closing.
                        CRTBAR1.CR_SetBarra("00022")
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
                    End If
                End With

        End Select
Final:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Erro:
        ' The error is shown to the user, then Resume Final restores the cursor.
        viRetorno = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Final

    End Sub

    ''' <summary>
    ''' Connections and combo items must be in place before sMostraTela runs, because it queries
    ''' oCurso and sets cbSituacao.ListIndex.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        '-------------------------------------------------------------------------------
        Call setaHelpContextID(Me)
        ' Centres the form inside FMDI, e.g. heights 6000 and 4000 give Top 1000.
        Top = ((FMDI.Height - Height) / 2)
        Left = ((FMDI.Width - Width) / 2)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("00022")
        CV_colRetorno = False

        'Objeto Pick List
        With (PL1)
            ' PL1 and oCurso each get the class and a connection from SetaConexao before any
            ' lookup or load.
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
        End With

        'Objeto Janela Principal
        With oCurso
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        lblCodTreiCap.Caption = ""
        lblCodInstr1.Caption = ""
        lblCodInstr2.Caption = ""
        lblCodInstr3.Caption = ""

        cbSituacao.AddItem("Em Andamento", -1)
        cbSituacao.AddItem("Concluído", -1)
        cbSituacao.AddItem("Abandonado", -1)

        CV_colRetorno = False
        ' CV_colOperacao 1 opens a new entry; any other value edits the entry numbered
        ' CV_colNroSeq.
        Select Case CV_colOperacao
            Case 1
                sMostraTela(1)
            Case Else
                txNroSeq.Text = CV_colNroSeq
                sMostraTela(0)
        End Select

    End Sub

    ''' <summary>
    ''' When the save button is still active and the user answers Yes, the close is cancelled and a
    ''' save is triggered instead; a successful save then clicks SAI itself. Answering No lets the
    ''' form close without saving.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        '-------------------------------------------------------------------------------
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBB_SALVA) Then
            If oErr.CR_Msg(1, vbQuestion + vbYesNo, "Aviso") = vbYes Then
                Cancel = -1
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        '-------------------------------------------------------------------------------
        On Error Resume Next
        ' Releases the record object; errors during release are ignored.
        oCurso = Nothing

    End Sub

    ''' <summary>
    ''' Option clicks count as edits in the same way as text changes.
    ''' </summary>
    Private Sub opModTreiCap_Click(ByRef Index As Short)
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub opTpTreiCap_Click(ByRef Index As Short)
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Receives the pick-list result for the index stored by cmdPList_Click. Retorno1 goes to the
    ''' code box and Retorno2 to the description label, except for estado, which has no label.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '-------------------------------------------------------------------------------
        If Not Status Then
            Select Case Indice
                Case 0
                    txEstado.Text = ""
                Case 1
                    txArea.Text = ""
                    lblArea.Caption = ""
                Case 2
                    txcodTreiCap.Text = ""
                    lblCodTreiCap.Caption = ""
                Case 3
                    txCodInstrutor1.Text = ""
                    lblCodInstr1.Caption = ""
                Case 4
                    txCodInstrutor2.Text = ""
                    lblCodInstr2.Caption = ""
                Case 5
                    txCodInstrutor3.Text = ""
                    lblCodInstr3.Caption = ""
            End Select
        Else
            Select Case Indice
                Case 0
                    txEstado.Text = PL1.Retorno1
                Case 1
                    txArea.Text = PL1.Retorno1
                    lblArea.Caption = PL1.Retorno2
                Case 2
                    txcodTreiCap.Text = PL1.Retorno1
                    lblCodTreiCap.Caption = PL1.Retorno2
                Case 3
                    txCodInstrutor1.Text = PL1.Retorno1
                    lblCodInstr1.Caption = PL1.Retorno2
                Case 4
                    txCodInstrutor2.Text = PL1.Retorno1
                    lblCodInstr2.Caption = PL1.Retorno2
                Case 5
                    txCodInstrutor3.Text = PL1.Retorno1
                    lblCodInstr3.Caption = PL1.Retorno2
            End Select
        End If
        ' Restores the cursor left as an hourglass by cmdPList_Click.
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        '-------------------------------------------------------------------------------
        Dim viRetorno As Short

        ' Pick-list errors are shown with the list's own error code, text and type, and the cursor
        ' is reset because PL1_Change will not follow.
        viRetorno = oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txArea_Change() Handles txArea.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txCargaHoraria_Change() Handles txCargaHoraria.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub


    ''' <summary>
    ''' Enter is swallowed and a typed period becomes a comma, so typing "12.5" yields "12,5".
    ''' </summary>
    Private Sub txCargaHoraria_KeyPress(ByRef KeyAscii As Short) Handles txCargaHoraria.KeyPress
        '-------------------------------------------------------------------------------
        If KeyAscii = Asc(vbCr) Then KeyAscii = 0
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
    End Sub

    Private Sub txCidade_Change() Handles txCidade.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txCodInstrutor1_Change() Handles txCodInstrutor1.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txCodInstrutor2_Change() Handles txCodInstrutor2.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txCodInstrutor3_Change() Handles txCodInstrutor3.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txcodTreiCap_Change() Handles txcodTreiCap.Change
        '-------------------------------------------------------------------------------

        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txDenomCurso_Change() Handles txDenomCurso.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txDataInicio_Change() Handles txDataInicio.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txDataTermino_Change() Handles txDataTermino.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txEntidade_Change() Handles txEntidade.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txEstado_Change() Handles txEstado.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    ''' <summary>
    ''' Enter in estado runs the same upper-case and lookup check that SALVA runs, so an unknown
    ''' state is reported before saving.
    ''' </summary>
    Private Sub txEstado_KeyPress(ByRef KeyAscii As Short) Handles txEstado.KeyPress
        '-------------------------------------------------------------------------------
        If KeyAscii = Asc(vbCr) Then
            KeyAscii = 0
            If Trim(txEstado.Text) <> "" Then
                txEstado.Text = UCase(txEstado.Text)
                If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                    oErr.CR_Msg(24, vbCritical, "Crítica")
                    txEstado.SetFocus()
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub TxPais_Change() Handles txPais.Change
        '-------------------------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' The record object is created before InitializeComponents, so it exists before any form
        ' event that uses it.
        oCurso = New o76CVCurso
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPlist_001, Me.cmdPlist_000, Me.cmdPlist_002, Me.cmdPlist_003, Me.cmdPlist_004, Me.cmdPlist_005})
        opModTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opModTreiCap_001, Me.opModTreiCap_000, Me.opModTreiCap_002})
        opTpTreiCap = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opTpTreiCap_000, Me.opTpTreiCap_001, Me.opTpTreiCap_002, Me.opTpTreiCap_003, Me.opTpTreiCap_004})
        ObjectIsInitializing = False
    End Sub
End Class
