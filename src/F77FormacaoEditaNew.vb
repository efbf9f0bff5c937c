' Edits one school-education entry of a person's curriculum. The entry is either new, numbered
' with the next sequence, or existing, identified by A_CCrl.CV_colCodPessoa and
' A_CCrl.CV_colNroSeq. Form_Load sets up the database connections and calls sMostraTela, which
' copies the oEscolar record into the controls while lfLoading keeps the change handlers quiet;
' after that each user edit calls CR_SetBarra("00011") to light the modification state. Picklists
' opened by cmdPList_Click answer through PL1_Change, which fills codes and descriptions and, for
' a catalog course, copies the course details from oGrupam. The Salva toolbar branch validates,
' copies the controls back into oEscolar, saves, audits and closes, while Cancela and
' Form_QueryUnload either discard the edits or reload them.
Imports VBLibrary


Partial Friend Class f77FormacaoEditaNew
	Inherits VB6Form
	
	
    ''' <summary>
    ''' Record being shown and saved; its option fields hold small numeric codes that sMostraTela
    ''' and the save branch translate to and from the option-button arrays by index.
    ''' </summary>
    Private oEscolar As New o76CVFormacaoNew
	''' <summary>
	''' True while code fills the controls; every Change and Click handler tests it so that filling
	''' the form does not count as an edit. It is set in sMostraTela and cleared at its exit label
	''' on both the normal and the error path.
	''' </summary>
	Private lfLoading As Boolean
	''' <summary>
	''' 1 while a new entry is being entered (set by sMostraTela(1)), 0 otherwise; it is passed to
	''' Salva, chooses the audit text, and decides whether Cancela closes the form or reloads it.
	''' </summary>
	Private liModoEdicao As Short
    ''' <summary>
    ''' Bare group code from the picklist or the record, kept apart from txGrupoCursos, which shows
    ''' "code - name"; it filters the course picklist and is what gets saved.
    ''' </summary>
    Private sGrupoCursos As String = ""
    ''' <summary>
    ''' Bare course code; txDenominacao may hold "code - name" or the catalog course name instead,
    ''' so this field is what is saved as CodCurso.
    ''' </summary>
    Private sCodCurso As String = ""
    ''' <summary>
    ''' Course-catalog lookup, used only after a course is picked, to copy that course's details
    ''' into the form.
    ''' </summary>
    Private oGrupam As New o76CVGrpCrForEscolar

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
        ' The toolbar handler has no Handles clause, so it is attached here, after the controls
        ' have been created.
        AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        optSitValidade = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optSitValidade_002, optSitValidade_001, optSitValidade_000})
        cmdPList = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPList_005, cmdPList_004, cmdPList_003, cmdPList_002, cmdPList_000, cmdPList_001})
        opAjuda = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAjuda_001, opAjuda_000})
        opBolsa = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opBolsa_001, opBolsa_000})
        opPerCurso = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opPerCurso_002, opPerCurso_001, opPerCurso_000})
        opTpInstit = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opTpInstit_000, opTpInstit_001})
        opAndamento = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {opAndamento_001, opAndamento_000, opAndamento_002, opAndamento_003})
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' A click on the validated-date box counts as an edit unless the form is loading.
	''' </summary>
	Private Sub chkDtValidada_Click() Handles chkDtValidada.Click
		'--------------------------------
		'Função disparada pelo click do botao
		'--------------------------------
		
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
	End Sub
	
    ''' <summary>
    ''' Configures the shared PL1 picklist for the button pressed and opens it; PL1.Indice carries
    ''' the button index so PL1_Change knows which field the answer belongs to. The hourglass set
    ''' here is reset in PL1_Change or PL1_TrapError, or right away when the course picklist is
    ''' refused.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        '------------------------------------------------------
        'Executa PickList
        '------------------------------------------------------
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        Select Case Index
            Case 0 'Nivel Curso
                ' Tipo 1 entries only name a code table, while Tipo 0 entries (cases 3 and 4) give
                ' a table, code and description columns, and two orderings for a query.
                PL1.Tipo = 1
                PL1.Sql = "NIVELCUR"
                PL1.Titulo = "Níveis de Cursos"
            Case 1 'Estado
                PL1.Tipo = 1 'PickList DLL
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"
            Case 2 'Grau de Instrução
                PL1.Tipo = 1
                PL1.Sql = "GRAUINST"
                PL1.Titulo = "Grau de Instrução"
            Case 3 'Grupo de Cursos
                PL1.Tipo = 0
                PL1.Titulo = "Grupos de Cursos de Formação Escolar"
                PL1.Campo1 = "gcfCodGrupo"
                PL1.Campo2 = "gcfDenominacao"
                PL1.Sql = "CRL_GRUPO_FE"
                PL1.SqlOrdCod = "ORDER BY gcfCodGrupo ASC"
                PL1.SqlOrdAlfa = "ORDER BY gcfDenominacao ASC"
            Case 4 'Denominação da Formação Escolar
                ' The course list is filtered by group, so a group must be chosen first; the test
                ' reads the displayed text while the filter itself uses sGrupoCursos.
                If Trim(txGrupoCursos.Text) = "" Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                    VB6Methods.MsgBox6("Informe o Grupo de Cursos!", MsgBoxStyle.Critical, "Crítica")
                    Exit Sub
                End If
                PL1.Tipo = 0 'SELECT
                PL1.Titulo = "Cursos de Formação Escolar"
                PL1.Campo1 = "cfeCodCursoFE"
                PL1.Campo2 = "cfeNomeCurso"
                PL1.TituloCol3 = "Instituição"
                PL1.Campo3 = "cfeEntidade"
                ' Single quotes in the group code are doubled so the value stays one SQL string
                ' literal, e.g. a code A'B is sent as 'A''B'.
                PL1.Sql = "CRL_GRUPO_CURSO_FE WHERE cfeCodGrupoFE = '" & Replace(sGrupoCursos, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY cfeCodCursoFE ASC"
                PL1.SqlOrdAlfa = "ORDER BY cfeNomeCurso ASC"
            Case 5 'Fase do curso
                PL1.Tipo = 1
                PL1.Sql = "FASECURS"
                PL1.Titulo = "Fases do Curso"
        End Select

        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Dispatches the toolbar buttons. A runtime error in any branch is shown by CR_ExibeErros and
    ''' resumes at Final, which restores the mouse pointer.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VB6Button)
        '-------------------------------------------------------------------------------
        On Error GoTo L_Erro

        Dim viRetorno As Short
        Dim vDataOK As String
        Select Case Button.Key
            Case "SAI" 'SAIR
                ' Unload6 raises Form_QueryUnload, which may ask about unsaved changes before the
                ' form closes.
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA" 'CANCELA
                CRTBAR1.CR_SetBarra("00022")
                ' Cancelling a new record closes the form; cancelling an edit reloads the record.
                If liModoEdicao = 1 Then
                    A_CCrl.CV_colRetorno = False
                    VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    ' Edit mode: the sequence field is reset from the shared key and
                    ' sMostraTela(0) reloads the stored values, throwing away the edits.
                    txNroSeq.Text = A_CCrl.CV_colNroSeq
                    sMostraTela(0)
                End If

            Case "SALVA" 'SALVAR
                ' Validation stops at the first failure and puts focus on that field; the
                ' hourglass is set only after all checks pass, so these early exits leave the
                ' pointer as it was.
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, vbCritical, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                ' Each date is checked only when filled in; it goes through vDataOK and is written
                ' back after fVerificaData accepts it, while an empty date is saved as empty text.
                If txDataInicio.Text <> "" Then
                    vDataOK = txDataInicio.Text
                    If Not fVerificaData(vDataOK) Then
                        txDataInicio.SetFocus()
                        Exit Sub
                    End If
                    txDataInicio.Text = vDataOK
                End If
                If txDtInterrupcao.Text <> "" Then
                    vDataOK = txDtInterrupcao.Text
                    If Not fVerificaData(vDataOK) Then
                        txDtInterrupcao.SetFocus()
                        Exit Sub
                    End If
                    txDtInterrupcao.Text = vDataOK
                End If
                If txDataTermino.Text <> "" Then
                    vDataOK = txDataTermino.Text
                    If Not fVerificaData(vDataOK) Then
                        txDataTermino.SetFocus()
                        Exit Sub
                    End If
                    txDataTermino.Text = vDataOK
                End If
                ' A percentage must be numeric only when its Yes option (index 0) is selected and
                ' the box is not blank; a blank box is saved as 0.
                If (opBolsa(0).Value And Trim(txPercBolsa.Text) <> "" And Not VB6Methods.IsNumeric6(txPercBolsa.Text)) Then
                    CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txPercBolsa.SetFocus()
                    Exit Sub
                End If
                If (opAjuda(0).Value And Trim(txPercAjuda.Text) <> "" And Not VB6Methods.IsNumeric6(txPercAjuda.Text)) Then
                    CR77Lib.oErr.CR_Msg(24, vbInformation, "Crítica")
                    txPercAjuda.SetFocus()
                    Exit Sub
                End If
                Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oEscolar
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    ' CShort raises an error on non-numeric or out-of-range text; the error is
                    ' reported through L_Erro.
                    .NroSequencial = CShort(txNroSeq.Text)
                    .GrupoCursos = sGrupoCursos
                    .CodCurso = sCodCurso
                    .NomeCurso = txDenominacao.Text
                    .GrauInstrucao = txGrauInstrucao.Text
                    .CodNivelCurso = txNivel.Text
                    .Enfase = txEnfase.Text
                    .Entidade = txEntidade.Text
                    .Cidade = txCidade.Text
                    .Estado = txEstado.Text
                    .Pais = txPais.Text
                    .DataInicio = txDataInicio.Text
                    .DataInterrupcao = txDtInterrupcao.Text
                    .FaseCurso = txFaseCurso.Text
                    .DataTermino = txDataTermino.Text
                    ' Option values are stored as the option's index plus one, 0 for none, as
                    ' sMostraTela reads them back.
                    .InstitPublicaPrivada = If(opTpInstit(0).Value, 1, If(opTpInstit(1).Value, 2, 0))
                    ' Example: with opPerCurso(1) selected PeriodoMTN becomes 2; with no option
                    ' selected it becomes 0.
                    .PeriodoMTN = If(opPerCurso(0).Value, 1, If(opPerCurso(1).Value, 2, If(opPerCurso(2).Value, 3, 0)))
                    ' Situacao has no 0 code: option 3 and the case of no option both store 4, and
                    ' sMostraTela maps any value other than 1 to 3 back to option 3.
                    .Situacao = If(opAndamento(0).Value, 1, If(opAndamento(1).Value, 2, If(opAndamento(2).Value, 3, 4)))
                    .IdBolsa = If(opBolsa(0).Value, 1, 0)
                    ' CDbl runs only on text that passed the numeric check above; with No selected
                    ' the percentage is stored as 0 whatever the box holds.
                    .PercBolsa = If(opBolsa(0).Value And Trim(txPercBolsa.Text) <> "", CDbl(txPercBolsa.Text), 0)
                    .IdAjFund = If(opAjuda(0).Value, 1, 0)
                    .PercAjFund = If(opAjuda(0).Value And Trim(txPercAjuda.Text) <> "", CDbl(txPercAjuda.Text), 0)
                    ' Each customer-specific field is assigned only for its customer ID; for other
                    ' IDs oEscolar keeps the value it already held.
                    If HSIS.CustomID = "CST0003" Then
                        .SitValidade = If(optSitValidade(0).Value, 1, If(optSitValidade(1).Value, 2, If(optSitValidade(2).Value, 3, 0)))
                    End If
                    If HSIS.CustomID = "CST0139" Then
                        .DtValidada = chkDtValidada.Value
                    End If
                    .Observacao = txObservacao.Text
                    .Status = 1
                    viRetorno = .BuscaChave()
                    ' The double parentheses pass liModoEdicao by value; it is the same mode that
                    ' the audit text below labels Inclui (1) or Edita (0).
                    .Salva((liModoEdicao))
                    ' Retorno 0 means success; for any other value the form stays open with the
                    ' entered data, and Final only resets the pointer.
                    If .Retorno = 0 Then
                        ' For example, an edited entry with sequence 3 is logged with a path
                        ' ending in "Edita/Matr.: " plus the registration number, then "/Seq.:3".
                        CR77Lib.oAudit.CR_Registra("Currículo/Formação Escolar/" & If(liModoEdicao = 1, "Inclui/", "Edita/") & "Matr.: " & A_CCrl.CV_colNroMatric & "/Seq.:" & A_CCrl.CV_colNroSeq)
                        liModoEdicao = 0
                        ' Records in the shared A_CCrl state that a save happened; a cancelled new
                        ' entry sets it to False instead.
                        A_CCrl.CV_colRetorno = True
                        ' Nothing is left unsaved, so closing must not ask (Form_QueryUnload tests Cancela).
                        CRTBAR1.CR_SetBarra("00022")
                        ' Clicking Sai re-enters this handler, and its SAI branch unloads the
                        ' form.
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
                    End If
                End With

        End Select
Final:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L_Erro:
        viRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume Final

    End Sub

    ''' <summary>
    ''' Order matters: the picklist, oEscolar and oGrupam get their connection and BDClasse before
    ''' sMostraTela makes its first query.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        Call CR77Lib.setaHelpContextID(Me)
        Call CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra(("00021"))
        lblNivel.Caption = ""
        lblFaseCurso.Caption = ""

        ' ** Picklist
        Me.PL1.DBClasse = CR77LibLogin.HSIS.BDClasse
        Call CR77LibLogin.SetaConexao(Me.PL1.DBConexao)

        ' ** Atualiza Conexões
        Call CR77LibLogin.SetaConexao(Me.oEscolar.BDConexao)
        Me.oEscolar.BDClasse = CR77LibLogin.HSIS.BDClasse

        ' ** Atualiza Conexões
        Call CR77LibLogin.SetaConexao(Me.oGrupam.BDConexao)
        Me.oGrupam.BDClasse = CR77LibLogin.HSIS.BDClasse

        '** Verifica se o Serviço 643 está ativo
        If CR77Lib.oModObj.CR_f77ExisteColunaTabela("CRL_FORMACAO_ESCOLAR", "SitValidade") = False Then
            VB6Methods.MsgBox6("Execute o serviço de atualização 643!", MsgBoxStyle.Critical, "Crítica")
            Exit Sub
        End If

        ' ** Customizado
        If HSIS.CustomID = "CST0003" Then
            frSitValidade.Visible = True
        Else
            frSitValidade.Visible = False
        End If

        ' ** Customizado
        If HSIS.CustomID = "CST0139" Then
            chkDtValidada.Visible = True
        Else
            chkDtValidada.Visible = False
        End If

        ' Operation 1 starts a new entry; any other value loads the entry whose sequence is
        ' already in A_CCrl.CV_colNroSeq.
        If A_CCrl.CV_colOperacao = 1 Then
            Call sMostraTela(1)
        Else
            txNroSeq.Text = A_CCrl.CV_colNroSeq
            Call sMostraTela(0)
        End If
    End Sub

    ''' <summary>
    ''' pOper 1 prepares a blank new entry with the next sequence number; any other value loads the
    ''' stored entry named by txNroSeq. The parameter is declared ByRef but is never changed.
    ''' </summary>
    Private Sub sMostraTela(ByRef pOper As Short)
        '-----------------------------------------------------
        'Mostra conteudo da Tabela => pOper = 0
        'Mostra proximo Codigo => pOper=1
        '-----------------------------------------------------
        On Error GoTo TrataErro

        Dim liRetorno As Short
        Dim sAux As String = ""

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Select Case pOper
            Case 1 'Mostra proximo código
                ' Returns the next sequence number for the person, or -1; on -1 no blank entry is
                ' prepared and toolbar button 1 is triggered instead.
                liRetorno = oEscolar.BuscaProxRegistro(A_CCrl.CV_colCodPessoa)
                If liRetorno = -1 Then
                    Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
                    CRTBAR1.CR_ClicaBotao(1)
                    Exit Sub
                Else
                    CRTBAR1.CR_SetBarra(("00021"))
                    lfLoading = True
                    liModoEdicao = 1
                    ' The new sequence goes both to the screen and to the shared key, so Cancela,
                    ' Salva and the audit text all use it.
                    txNroSeq.Text = liRetorno
                    A_CCrl.CV_colNroSeq = liRetorno
                    txGrupoCursos.Text = ""
                    sGrupoCursos = ""
                    cmdPList(3).Enabled = True
                    txDenominacao.Text = ""
                    sCodCurso = ""
                    cmdPList(4).Enabled = True
                    txGrauInstrucao.Text = ""
                    lblGrauInstrucao.Caption = ""
                    txNivel.Text = ""
                    lblNivel.Caption = ""
                    txEnfase.Text = ""
                    txEntidade.Text = ""
                    txCidade.Text = ""
                    txEstado.Text = ""
                    txPais.Text = ""
                    txDataInicio.Text = ""
                    txDtInterrupcao.Text = ""
                    txFaseCurso.Text = ""
                    lblFaseCurso.Caption = ""
                    txDataTermino.Text = ""
                    ' Defaults for a new entry: first institution type, first period, first
                    ' progress option, and No for both scholarship and financial aid.
                    opTpInstit(0).Value = True
                    opPerCurso(0).Value = True
                    opAndamento(0).Value = True
                    opBolsa(1).Value = True
                    txPercBolsa.Text = ""
                    opAjuda(1).Value = True
                    txPercAjuda.Text = ""
                    txObservacao.Text = ""
                    ' All validity options are cleared, which the save branch stores as code 0.
                    optSitValidade(0).Value = False
                    optSitValidade(1).Value = False
                    optSitValidade(2).Value = False
                    chkDtValidada.Value = System.Windows.Forms.CheckState.Unchecked
                End If
            Case Else 'Mostra dados do Registro
                lfLoading = True
                ' The shared key follows the displayed sequence; CShort raises an error on bad
                ' text, and TrataErro shows it.
                A_CCrl.CV_colNroSeq = CShort(txNroSeq.Text)
                With oEscolar
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .NroSequencial = CShort(txNroSeq.Text)
                    .TotalSet = False
                    Call .MontaSet()
                    ' On a Retorno other than 0 the controls keep their previous contents.
                    If .Retorno = 0 Then
                        ' ** Situação da Formação Escolar
                        If HSIS.CustomID = "CST0003" Then
                            ' A SitValidade value outside 0 to 3 changes no option.
                            If oEscolar.SitValidade = 0 Then
                                optSitValidade(0).Value = False
                                optSitValidade(1).Value = False
                                optSitValidade(2).Value = False

                            ElseIf oEscolar.SitValidade = 1 Then
                                optSitValidade(0).Value = True

                            ElseIf oEscolar.SitValidade = 2 Then
                                optSitValidade(1).Value = True
                            ElseIf oEscolar.SitValidade = 3 Then
                                optSitValidade(2).Value = True
                            End If
                        End If

                        '### Grupo de Cursos
                        sAux = CR77Lib.oModObj.CR_f76GetNomeGrupoCursos(oEscolar.GrupoCursos)
                        ' The group name is looked up first, but it is shown only when a group
                        ' code exists, as "code - name".
                        If Trim(oEscolar.GrupoCursos) <> "" Then
                            txGrupoCursos.Text = oEscolar.GrupoCursos & " - " & sAux
                        Else
                            txGrupoCursos.Text = ""
                        End If
                        sGrupoCursos = oEscolar.GrupoCursos

                        '### Curso
                        sCodCurso = oEscolar.CodCurso
                        txDenominacao.Text = oEscolar.NomeCurso

                        txGrauInstrucao.Text = oEscolar.GrauInstrucao
                        lblGrauInstrucao.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("GRAUINST", oEscolar.GrauInstrucao)
                        txNivel.Text = oEscolar.CodNivelCurso
                        lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", oEscolar.CodNivelCurso)
                        txEnfase.Text = oEscolar.Enfase
                        txEntidade.Text = oEscolar.Entidade
                        txCidade.Text = oEscolar.Cidade
                        txEstado.Text = oEscolar.Estado
                        txPais.Text = oEscolar.Pais
                        txDataInicio.Text = oEscolar.DataInicio
                        txDtInterrupcao.Text = oEscolar.DataInterrupcao
                        txFaseCurso.Text = oEscolar.FaseCurso
                        lblFaseCurso.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("FASECURS", oEscolar.FaseCurso)
                        txDataTermino.Text = oEscolar.DataTermino

                        ' The box is loaded for every customer, although it is visible and saved
                        ' only for CST0139.
                        chkDtValidada.Value = oEscolar.DtValidada
                        ' Decoding mirrors the save encoding: 0 selects nothing, 1 the first
                        ' option, and any other value the second.
                        If oEscolar.InstitPublicaPrivada = 0 Then
                            opTpInstit(0).Value = False
                            opTpInstit(1).Value = False
                        ElseIf oEscolar.InstitPublicaPrivada = 1 Then
                            opTpInstit(0).Value = True
                        Else
                            opTpInstit(1).Value = True
                        End If
                        ' 0 selects nothing, 1 and 2 the first two options, and any other value
                        ' the third.
                        If oEscolar.PeriodoMTN = 0 Then
                            opPerCurso(0).Value = False
                            opPerCurso(1).Value = False
                            opPerCurso(2).Value = False
                        ElseIf oEscolar.PeriodoMTN = 1 Then
                            opPerCurso(0).Value = True
                        ElseIf oEscolar.PeriodoMTN = 2 Then
                            opPerCurso(1).Value = True
                        Else
                            opPerCurso(2).Value = True
                        End If
                        If oEscolar.Situacao = 1 Then
                            opAndamento(0).Value = True
                        ElseIf oEscolar.Situacao = 2 Then
                            opAndamento(1).Value = True
                        ElseIf oEscolar.Situacao = 3 Then
                            opAndamento(2).Value = True
                        Else
                            opAndamento(3).Value = True
                        End If
                        ' Enabled is set here because the option click handlers skip their enable
                        ' and disable logic while lfLoading is True. The percentage is shown with
                        ' two decimals and thousands grouping by "#,##0.00".
                        If oEscolar.IdBolsa = 1 Then
                            opBolsa(0).Value = True
                            txPercBolsa.Enabled = True
                            txPercBolsa.Text = Format(oEscolar.PercBolsa, "#,##0.00")
                        Else
                            opBolsa(1).Value = True
                            txPercBolsa.Enabled = False
                            txPercBolsa.Text = ""
                        End If
                        If oEscolar.IdAjFund = 1 Then
                            opAjuda(0).Value = True
                            txPercAjuda.Enabled = True
                            txPercAjuda.Text = Format(oEscolar.PercAjFund, "#,##0.00")
                        Else
                            opAjuda(1).Value = True
                            txPercAjuda.Enabled = False
                            txPercAjuda.Text = ""
                        End If
                        txObservacao.Text = oEscolar.Observacao
                    End If
                End With
                ' Runs after every load attempt, even when MontaSet failed, and puts the toolbar
                ' back into its unmodified state.
                CRTBAR1.CR_SetBarra(("00022"))
        End Select

' Reached by falling through after the Select and also from TrataErro, so lfLoading is cleared on
' both paths.
TrataSaida:
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        liRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Exibição da Tela", 0)
        Resume TrataSaida

    End Sub

    ''' <summary>
    ''' While Cancela is active, the user is asked with message 1, style 36 (Yes/No with a question
    ''' icon). Yes cancels this close and clicks Cancela, so a new entry then unloads itself while
    ''' an edited one is reloaded and stays open. No lets the form close and the edits are lost.
    ''' </summary>
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.Cancela) Then
            If (CR77Lib.oErr.CR_Msg(1, 36, "Aviso") = MsgBoxResult.Yes) Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.Cancela)
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        ' Releases the record object; errors raised while doing so are ignored.
        oEscolar = Nothing
    End Sub

    ''' <summary>
    ''' Index 0 is the Yes option and enables the percentage box; the other option disables and
    ''' clears it, matching the save rule that stores PercAjFund only with Yes.
    ''' </summary>
    Private Sub opAjuda_Click(ByRef Index As Short)
        '----------------------------------------------------------
        'Ajuda financeira da Fundação ou Empresa
        '----------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
            If Index = 0 Then
                txPercAjuda.Enabled = True
            Else
                txPercAjuda.Enabled = False
                txPercAjuda.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only marks the entry as modified; the selected option is read at save time.
    ''' </summary>
    Private Sub opAndamento_Click(ByRef Index As Short)
        '----------------------------------------------------------
        'Evento disparado pelo click
        '----------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

	''' <summary>
	''' Same pattern as opAjuda_Click, applied to the scholarship percentage.
	''' </summary>
	Private Sub opBolsa_Click(ByRef Index As Short)
		'----------------------------------------------------------
		'Evento disparado pelo click
		'----------------------------------------------------------
		
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
            If Index = 0 Then
                txPercBolsa.Enabled = True
            Else
                txPercBolsa.Enabled = False
                txPercBolsa.Text = ""
            End If
        End If
	End Sub
	
    ''' <summary>
    ''' Only marks the entry as modified; the period code is derived at save time.
    ''' </summary>
    Private Sub opPerCurso_Click(ByRef Index As Short)
		'----------------------------------------------------------
		'Evento disparado pelo click
		'----------------------------------------------------------
		
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
	End Sub
	''' <summary>
	''' Only marks the entry as modified; the institution code is derived at save time.
	''' </summary>
	Private Sub opTpInstit_Click(ByRef Index As Short)
		'----------------------------------------------------------
		'Tipo de Instuição: opTpInstit(0) Pública; opTpInstit(1) Privada
		'----------------------------------------------------------
		
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
	End Sub
	
    ''' <summary>
    ''' Only marks the entry as modified; the option is read at save time, and only for CST0003.
    ''' </summary>
    Private Sub optSitValidade_Click(ByRef Index As Short)
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    ''' <summary>
    ''' When Status is False (nothing chosen) no field changes, but the pointer set in
    ''' cmdPList_Click is still reset. Filling text boxes here fires their Change handlers with
    ''' lfLoading False, so a picked value marks the entry as modified.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        '-------------------------------------------------
        'Retorno do picklist
        '-------------------------------------------------
        If Status Then
            Select Case Indice
                Case 0 ' Nivel Curso
                    txNivel.Text = PL1.Retorno1
                    lblNivel.Caption = PL1.Retorno2

                Case 1 ' Estado
                    txEstado.Text = PL1.Retorno1

                Case 2 'Grau de Instrução
                    txGrauInstrucao.Text = PL1.Retorno1
                    lblGrauInstrucao.Caption = PL1.Retorno2

                Case 3 ' Grupo de Cursos
                    ' Only the code is kept in sGrupoCursos; the text box adds the name for
                    ' display.
                    sGrupoCursos = PL1.Retorno1
                    txGrupoCursos.Text = PL1.Retorno1 & " - " & PL1.Retorno2

                Case 4 ' Denominação da Formação Escolar
                    sCodCurso = PL1.Retorno1
                    txDenominacao.Text = PL1.Retorno1 & " - " & PL1.Retorno2
                    ' Looks up the picked course in the catalog by group and course code. When it
                    ' is found, its name replaces the "code - name" text, and the level, emphasis,
                    ' institution, address and type fields are overwritten with catalog values.
                    With oGrupam
                        .CodGrupoFE = sGrupoCursos
                        .CodCursoFE = sCodCurso
                        .TotalSet = False
                        Call .MontaSet()
                        If .Retorno = 0 Then
                            txDenominacao.Text = .NomeCurso
                            txNivel.Text = .CodNivel
                            lblNivel.Caption = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", VB6SpecialMethods.ByVal6(Of String)(.CodNivel))
                            txEnfase.Text = .Enfase
                            txEntidade.Text = .Entidade
                            txCidade.Text = .EndCidade
                            txEstado.Text = .EndEstado
                            txPais.Text = .Pais
                            ' Unlike sMostraTela, any type other than 1, including 0, selects the
                            ' second option.
                            If .InstitPublicaPrivada = 1 Then
                                opTpInstit(0).Value = True
                            Else
                                opTpInstit(1).Value = True
                            End If
                        End If
                    End With

                Case 5 ' Fase Curso
                    txFaseCurso.Text = PL1.Retorno1
                    lblFaseCurso.Caption = PL1.Retorno2
            End Select
        End If

        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Picklist errors are shown under "Picklist" with the picklist's own Tipo, and the pointer set
    ''' in cmdPList_Click is reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        ' ** Trata o erro
        Dim liRetorno As Short
        liRetorno = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' This Change handler and those below share one pattern: user edits mark the entry as
    ''' modified, while filling during a load does not.
    ''' </summary>
    Private Sub txCidade_Change() Handles txCidade.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txDataInicio_Change() Handles txDataInicio.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txDataTermino_Change() Handles txDataTermino.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txDenominacao_Change() Handles txDenominacao.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txDtInterrupcao_Change() Handles txDtInterrupcao.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txEnfase_Change() Handles txEnfase.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txEntidade_Change() Handles txEntidade.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txEstado_Change() Handles txEstado.Change
        '-----------------------------------------
        'Acende flag de modificação
        '-----------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    ''' <summary>
    ''' Enter is swallowed (KeyAscii 0) and the code is uppercased, then checked against the ESTADO
    ''' code table; an unknown code shows message 24 and keeps focus. Example: "ab" becomes "AB"
    ''' before the lookup.
    ''' </summary>
    Private Sub txEstado_KeyPress(ByRef KeyAscii As Short) Handles txEstado.KeyPress
        ' KeyPress
        If KeyAscii = 13 Then
            KeyAscii = 0
            If Trim(txEstado.Text) <> "" Then
                txEstado.Text = UCase(txEstado.Text)
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(24, 64, "Crítica")
                    txEstado.SetFocus()
                End If
            End If
        End If
    End Sub

    Private Sub txFaseCurso_Change() Handles txFaseCurso.Change
        ' ** Fase Curso
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txGrauInstrucao_Change() Handles txGrauInstrucao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txGrupoCursos_Change() Handles txGrupoCursos.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txNivel_Change() Handles txNivel.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub TxPais_Change() Handles txPais.Change
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txPercAjuda_Change() Handles txPercAjuda.Change
        '---------------------------------------------------------------
        'Ajuda financeira a fundação ou empresa se aplicável
        '---------------------------------------------------------------
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
    End Sub

    Private Sub txPercAjuda_KeyPress(ByRef KeyAscii As Short) Handles txPercAjuda.KeyPress
        ' ** Aplica mascara válida para moeda
        ' ** Ponto vira vírgula
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        ' On Enter, text that is not numeric is replaced by 0, and then everything is formatted
        ' with two decimals, e.g. 7,5 becomes 7,50 where the comma is the decimal separator.
        If KeyAscii = 13 Then
            If Not (VB6Methods.IsNumeric6(txPercAjuda.Text)) Then
                txPercAjuda.Text = 0
            End If
            txPercAjuda.Text = VB6Methods.Format6(txPercAjuda.Text, "#,##0.00", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Reformats whenever focus leaves, even if Enter was never pressed; unlike the Enter path,
    ''' non-numeric text is not replaced by 0 first.
    ''' </summary>
    Private Sub txPercAjuda_LostFocus() Handles txPercAjuda.LostFocus
        txPercAjuda.Text = VB6Methods.Format6(txPercAjuda.Text, "#,##0.00", 0, 0)
    End Sub

	Private Sub txPercBolsa_Change() Handles txPercBolsa.Change
		'---------------------------------------------------------------
		'Percentual de ajuda por Bolsa de estudos
		'---------------------------------------------------------------
		
        If Not lfLoading Then
            CRTBAR1.CR_SetBarra(("00011"))
        End If
	End Sub
	
    ''' <summary>
    ''' Same rules as txPercAjuda_KeyPress, applied to the scholarship percentage.
    ''' </summary>
    Private Sub txPercBolsa_KeyPress(ByRef KeyAscii As Short) Handles txPercBolsa.KeyPress
        ' ** Aplica mascara válida para moeda
        ' ** Ponto vira vírgula
        If KeyAscii = Asc(".") Then
            KeyAscii = Asc(",")
        End If
        If KeyAscii = 13 Then
            If Not (VB6Methods.IsNumeric6(txPercBolsa.Text)) Then
                txPercBolsa.Text = 0
            End If
            txPercBolsa.Text = VB6Methods.Format6(txPercBolsa.Text, "#,##0.00", 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Same as txPercAjuda_LostFocus, applied to the scholarship percentage.
    ''' </summary>
    Private Sub txPercBolsa_LostFocus() Handles txPercBolsa.LostFocus
        txPercBolsa.Text = VB6Methods.Format6(txPercBolsa.Text, "#,##0.00", 0, 0)
    End Sub
End Class
