Option Strict Off
Option Explicit On
''' <summary>
''' Cadastros > Entrevista de Admissão > Montagem da Ficha de Entrevista: an interview form
''' (CRL_ENTRADM_FICHAHDR) and the questions it asks, in order (CRL_ENTRADM_FICHADET).
''' </summary>
Friend Class f77EntrAdmFichaHeader
    Inherits VBLibrary.VB6Form

    ''' <summary>1 while a new form is being added, 2 while one is being edited, 0 otherwise.</summary>
    Dim iModoEdicao As Short
    ''' <summary>
    ''' Set while code itself fills txCodigo or txDenominacao, so that txCampo_Change does not
    ''' enable Salva for a change the user never made.
    ''' </summary>
    Dim fLoading As Boolean
    ''' <summary>
    ''' One object serves two uses: a list cursor for Grid1 (TotalSet True, then MontaSet and
    ''' LeProximo) and a single form read by code (TotalSet False). Each caller sets TotalSet before
    ''' MontaSet, because the last setting stays on the object.
    ''' </summary>
    Dim oFicha As New o77EntrAdmFichaHeader
    Dim oDetalhe As New o77EntrAdmFichaDetalhe
    ''' <summary>
    ''' Privilege string of this screen, read in Form_Load. Every add, save and delete checks it
    ''' through CR_f76ChecaUsrPriv before doing anything.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' InitializeComponents raises ObjectIsInitializing around the designer code while the
        ' controls are built.
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        ObjectIsInitializing = True
        InitializeComponent()
        ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Toolbar dispatcher. Any runtime error jumps to Trata_Erro, which shows it and resumes at
    ''' Trata_Final, so the mouse pointer is always reset on the way out.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                ' Inclusion needs the write privilege. sLimpa runs before iModoEdicao is set, so
                ' the cleared text boxes do not enable Salva.
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                sLimpa()
                iModoEdicao = 1
                txCodigo.Enabled = True
                frEdicao.Enabled = True
                frEdicao.Caption = "Inclusão"
                Grid1.Enabled = False
                CRTBAR1.CR_SetBarra("2221100")
                txCodigo.SetFocus()
            Case "EDITA"
                ' Reads only the form in txCodigo (TotalSet False). When Retorno is nonzero the
                ' screen stays in browse mode and nothing changes.
                If Trim(txCodigo.Text) = "" Then Exit Sub
                With oFicha
                    .CodFicha = txCodigo.Text
                    .TotalSet = False
                    .MontaSet()
                    If .Retorno <> 0 Then Exit Sub
                    fLoading = True
                    txDenominacao.Text = .Denominacao
                    fLoading = False
                End With
                sModoEdicao()
                txDenominacao.SetFocus()
            Case "SALVA"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
                ' The code and denomination are checked before the database is touched; each
                ' failure shows its own message number and puts the focus on the empty box.
                If Trim(txCodigo.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(126, 16, "Crítica")
                    txCodigo.SetFocus()
                    Exit Sub
                End If
                If Trim(txDenominacao.Text) = "" Then
                    CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
                    txDenominacao.SetFocus()
                    Exit Sub
                End If
                With oFicha
                    .CodFicha = Trim(txCodigo.Text)
                    .Denominacao = Trim(txDenominacao.Text)
                    ' BuscaChave runs before Salva. Salva receives 1 in inclusion mode and 0 in
                    ' edition.
                    .BuscaChave()
                    .Salva(If(iModoEdicao = 1, 1, 0))
                    Select Case .Retorno
                        Case 0
                            CR77Lib.oAudit.CR_Registra("EntrAdm/Ficha/" & If(iModoEdicao = 1, "Inclui", "Edita") & "/Ficha: " & .CodFicha)
                            ' sModoEdicao sets its own bar, so the bar is set again after it;
                            ' swapping these two lines would leave the edition bar in place of the
                            ' inclusion one.
                            If iModoEdicao = 1 Then
                                ' A new form goes on in edition so that its questions can be added.
                                txCodigo.Text = .CodFicha
                                sModoEdicao()
                                CRTBAR1.CR_SetBarra("2222100")
                            Else
                                sCancela()
                            End If
                        ' Only Retorno 15 and 45 get a message here; any other nonzero code leaves
                        ' the screen as it is.
                        Case 15, 45
                            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Crítica")
                    End Select
                End With
            Case "EXCLUI"
                If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
                If Trim(txCodigo.Text) = "" Then Exit Sub
                oFicha.CodFicha = txCodigo.Text
                ' Deleting a form also deletes its questions and every answer given to it.
                Select Case oFicha.TemFichaAssociada()
                    Case -1
                        Exit Sub
                    Case 1
                        If VBLibrary.VB6Methods.MsgBox6("Esta ficha já foi respondida; as respostas também serão excluídas." & vbCrLf & "Confirma a exclusão?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Exclusão de Ficha") <> vbYes Then Exit Sub
                    Case Else
                        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Ficha") <> vbYes Then Exit Sub
                End Select
                oFicha.Exclui()
                ' The audit entry and the return to browse mode happen only when Exclui reports
                ' Retorno 0.
                If oFicha.Retorno = 0 Then
                    CR77Lib.oAudit.CR_Registra("EntrAdm/Ficha/Exclui/Ficha: " & txCodigo.Text)
                    sCancela()
                End If
            Case "CANCELA"
                sCancela()
        End Select

Trata_Final:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Trata_Final
    End Sub

    ''' <summary>Adds the chosen question to the form, or changes its order when it is there.</summary>
    Private Sub cmdAdiciona_Click() Handles cmdAdiciona.Click
        ' txQuestao is disabled, so only the picklist or a click on Grid2 can fill it. The order
        ' must be numeric from 1 to 999, matching txOrdem's MaxLength of 3. For example, "12"
        ' passes, while "0" and "abc" are rejected with message 24.
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivGravar, 0) Then Exit Sub
        If Trim(txQuestao.Text) = "" Then
            CR77Lib.oErr.CR_Msg(14, 16, "Crítica")
            cmdPlQuestao.Focus()
            Exit Sub
        End If
        If Not VBLibrary.VB6Methods.IsNumeric6(txOrdem.Text) OrElse Val(txOrdem.Text) < 1 OrElse Val(txOrdem.Text) > 999 Then
            CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
            txOrdem.SetFocus()
            Exit Sub
        End If
        With oDetalhe
            .CodFicha = txCodigo.Text
            .CodQuestao = CShort(Val(txQuestao.Text))
            .OrdemQuestao = CShort(Val(txOrdem.Text))
            ' If BuscaChave finds the question already on the form, Salva gets 0 and changes its
            ' order; otherwise it gets 1 and adds the question.
            .Salva(If(.BuscaChave(), 0, 1))
            If .Retorno = 0 Then
                CR77Lib.oAudit.CR_Registra("EntrAdm/Ficha/Questao/Inclui/Ficha: " & txCodigo.Text & "/Questão: " & txQuestao.Text)
                ' The rebuild also clears the question fields and proposes the next free order.
                sMontaQuestoes()
            End If
        End With
    End Sub

    ''' <summary>Takes the chosen question out of the form, with its answers in this company.</summary>
    Private Sub cmdRemove_Click() Handles cmdRemove.Click
        ' The company code goes to Exclui, so answers are removed only for the logged company.
        If Not CR77Lib.CR_f76ChecaUsrPriv(lsUsrPrivInd, CRSegMgr80.crEnumPrivilegios.crPrivExcluir, 0) Then Exit Sub
        If Trim(txQuestao.Text) = "" Then Exit Sub
        If CR77Lib.oErr.CR_Msg(12, 292, "Exclusão de Questão da Ficha") <> vbYes Then Exit Sub
        With oDetalhe
            .CodFicha = txCodigo.Text
            .CodQuestao = CShort(Val(txQuestao.Text))
            ' The question's code is taken from txQuestao as filled by Grid2_Click or the
            ' picklist; Val turns an empty or non-numeric text into 0.
            .Exclui(CR77LibLogin.HSIS.CodEmpresa)
            If .Retorno = 0 Then
                CR77Lib.oAudit.CR_Registra("EntrAdm/Ficha/Questao/Exclui/Ficha: " & txCodigo.Text & "/Questão: " & txQuestao.Text)
                sMontaQuestoes()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Also reached right after an inclusion is saved, which turns mode 1 into 2. txCodigo and
    ''' txDenominacao must already hold the form, because both are copied to A_CCrl and used by
    ''' sMontaQuestoes.
    ''' </summary>
    Private Sub sModoEdicao()
        iModoEdicao = 2
        txCodigo.Enabled = False
        frEdicao.Enabled = True
        frEdicao.Caption = "Edição"
        frQuestoes.Enabled = True
        Grid1.Enabled = False
        CRTBAR1.CR_SetBarra("2221100")
        A_CCrl.S_edlCodFicha = txCodigo.Text
        A_CCrl.S_edlDenomFicha = txDenominacao.Text
        sMontaQuestoes()
    End Sub

    ''' <summary>
    ''' Two rows leave the header and one empty row. sLimpaQuestao also empties txOrdem.
    ''' </summary>
    Private Sub sLimpa()
        fLoading = True
        txCodigo.Text = ""
        txDenominacao.Text = ""
        fLoading = False
        Grid2.Clear()
        Grid2.Rows = 2
        sLimpaQuestao()
    End Sub

    Private Sub sLimpaQuestao()
        txQuestao.Text = ""
        lblQuestao.Caption = ""
        txOrdem.Text = ""
    End Sub

    ''' <summary>
    ''' Back to browse mode: the edit panels are disabled, Grid1 is enabled again and reloaded, so a
    ''' deleted or renamed form shows at once.
    ''' </summary>
    Private Sub sCancela()
        sLimpa()
        iModoEdicao = 0
        frEdicao.Enabled = False
        frEdicao.Caption = "<>"
        frQuestoes.Enabled = False
        Grid1.Enabled = True
        CRTBAR1.CR_SetBarra("1222200")
        sMontaGrid()
    End Sub

    ''' <summary>
    ''' Row 0 is the header. Rows is set to iLin + 2 before row iLin is written, so one blank row
    ''' always follows the last form. With two forms: 3 rows, then 4, which gives the header, two
    ''' forms and one blank row. With no forms there are 2 rows.
    ''' </summary>
    Private Sub sMontaGrid()
        Dim iLin As Integer = 1
        Grid1.Clear()
        Grid1.Rows = 2
        sCel(Grid1, 0, 0, "Ficha")
        sCel(Grid1, 0, 1, "Denominação")
        With oFicha
            .TotalSet = True
            .OrdemSet = 0
            .MontaSet()
            Do While .Retorno = 0
                Grid1.Rows = iLin + 2
                sCel(Grid1, iLin, 0, .CodFicha)
                sCel(Grid1, iLin, 1, .Denominacao)
                iLin += 1
                .LeProximo()
            Loop
        End With
    End Sub

    ''' <summary>The questions of the form in txCodigo, by group and order.</summary>
    Private Sub sMontaQuestoes()
        ' Same row scheme as sMontaGrid, for the form in txCodigo.
        Dim iLin As Integer = 1
        Grid2.Clear()
        Grid2.Rows = 2
        sCel(Grid2, 0, 0, "Ordem")
        sCel(Grid2, 0, 1, "Questão")
        sCel(Grid2, 0, 2, "Grupo")
        sCel(Grid2, 0, 3, "Texto")
        With oDetalhe
            .CodFicha = txCodigo.Text
            .TotalSet = True
            .MontaSet()
            Do While .Retorno = 0
                Grid2.Rows = iLin + 2
                sCel(Grid2, iLin, 0, CStr(.OrdemQuestao))
                sCel(Grid2, iLin, 1, CStr(.CodQuestao))
                sCel(Grid2, iLin, 2, .CodGrupo)
                sCel(Grid2, iLin, 3, .texto)
                iLin += 1
                .LeProximo()
            Loop
        End With
        ' sLimpaQuestao empties txOrdem, so it must run before txOrdem is set. iLin ends at the
        ' count plus one; with three questions the proposed order is 4.
        sLimpaQuestao()
        txOrdem.Text = CStr(iLin)
    End Sub

    ''' <summary>
    ''' Moves the grid's current cell to (r, c) before writing, so Row and Col are left there after
    ''' the call.
    ''' </summary>
    Private Sub sCel(ByVal g As VBLibrary.VB6MSFlexGrid, ByVal r As Integer, ByVal c As Integer, ByVal t As String)
        g.Row = r
        g.Col = c
        g.Text = t
    End Sub

    ''' <summary>
    ''' The connections of oFicha, oDetalhe and PL1 must be set before sCancela, because sCancela
    ''' reads the list of forms through oFicha.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        lsUsrPrivInd = A_CCrl.CV_sPrivilegioEntrMontFi

        CR77LibLogin.SetaConexao(oFicha.BD)
        oFicha.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(oDetalhe.BD)
        oDetalhe.TipoBanco = CR77LibLogin.HSIS.BDClasse
        CR77LibLogin.SetaConexao(PL1.DBConexao)
        PL1.DBClasse = CR77LibLogin.HSIS.BDClasse

        Grid1.Cols = 2
        Grid1.set_ColWidth(0, 1200)
        Grid1.set_ColWidth(1, 6600)
        Grid2.Cols = 4
        Grid2.set_ColWidth(0, 700)
        Grid2.set_ColWidth(1, 800)
        Grid2.set_ColWidth(2, 900)
        Grid2.set_ColWidth(3, 5300)
        ' sCancela puts the screen in browse mode and fills Grid1.
        sCancela()
    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' If the user answers Yes, Salva is clicked and the close is cancelled, so the form stays
        ' open. If the user answers No, the form closes without saving.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotSalva) Then
            If VBLibrary.VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = vbYes Then
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva)
                Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column 0 holds the code. Clicks on the header, or on the trailing blank row (empty text),
    ''' are ignored. ColSel highlights the whole row. The form is only shown here; editing starts
    ''' through Editar.
    ''' </summary>
    Private Sub Grid1_Click() Handles Grid1.Click
        Grid1.Col = 0
        If Grid1.Row < 1 OrElse Grid1.Text = "" Then Exit Sub
        fLoading = True
        txCodigo.Text = Grid1.Text
        Grid1.Col = 1
        txDenominacao.Text = Grid1.Text
        fLoading = False
        Grid1.Col = 0
        Grid1.ColSel = Grid1.Cols - 1
        A_CCrl.S_edlCodFicha = txCodigo.Text
        A_CCrl.S_edlDenomFicha = txDenominacao.Text
        sMontaQuestoes()
        CRTBAR1.CR_SetBarra("2112100")
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        ' Double click acts only when the Editar button is active, so it does nothing during
        ' inclusion or edition.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBBotEditar) Then CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBBotEditar)
    End Sub

    ''' <summary>
    ''' Copies the row's question, text and order into the entry fields, so Adicionar with a new
    ''' order moves the question and Remover deletes it.
    ''' </summary>
    Private Sub Grid2_Click() Handles Grid2.Click
        Grid2.Col = 1
        If Grid2.Row < 1 OrElse Grid2.Text = "" Then Exit Sub
        txQuestao.Text = Grid2.Text
        Grid2.Col = 3
        lblQuestao.Caption = Grid2.Text
        Grid2.Col = 0
        txOrdem.Text = Grid2.Text
        Grid2.ColSel = Grid2.Cols - 1
    End Sub

    Private Sub cmdPlQuestao_Click() Handles cmdPlQuestao.Click
        ' The picklist lists CRL_ENTRADM_QUESTAO by code or by text; the choice comes back through
        ' PL1_Change.
        PL1.Indice = 0
        PL1.Tipo = 0
        PL1.Titulo = "Questões"
        PL1.Campo1 = "eqsCodQuestao"
        PL1.Campo2 = "eqsTexto"
        PL1.Sql = "CRL_ENTRADM_QUESTAO"
        PL1.SqlOrdCod = "ORDER BY eqsCodQuestao ASC"
        PL1.SqlOrdAlfa = "ORDER BY eqsTexto ASC"
        PL1.Ativa()
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        ' When Status is False the fields keep their values.
        If Status Then
            txQuestao.Text = PL1.Retorno1
            lblQuestao.Caption = PL1.Retorno2
        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub txCampo_Change() Handles txCodigo.Change, txDenominacao.Change
        ' Only in inclusion or edition, and only for a change the user typed, does Salva become
        ' active.
        If fLoading OrElse iModoEdicao = 0 Then Exit Sub
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crTBBotSalva, CRToolBar80.crEnumTBBotaoStatus.crTBBotStatusAtivo)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txCodigo As VBLibrary.VB6TextBox
    Public WithEvents txDenominacao As VBLibrary.VB6TextBox
    Public WithEvents frQuestoes As VBLibrary.VB6Frame
    Public WithEvents Grid2 As VBLibrary.VB6MSFlexGrid
    ''' <summary>
    ''' MaxLength 3 matches the 1 to 999 range checked in cmdAdiciona_Click.
    ''' </summary>
    Public WithEvents txOrdem As VBLibrary.VB6TextBox
    Public WithEvents txQuestao As VBLibrary.VB6TextBox
    Public WithEvents cmdPlQuestao As VBLibrary.VB6CommandButton
    Public WithEvents lblQuestao As VBLibrary.VB6Label
    Public WithEvents cmdAdiciona As VBLibrary.VB6CommandButton
    Public WithEvents cmdRemove As VBLibrary.VB6CommandButton
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.PL1 = New CRPLst80.PL
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.txCodigo = New VBLibrary.VB6TextBox
        Me.txDenominacao = New VBLibrary.VB6TextBox
        Me.frQuestoes = New VBLibrary.VB6Frame
        Me.Grid2 = New VBLibrary.VB6MSFlexGrid
        Me.txOrdem = New VBLibrary.VB6TextBox
        Me.txQuestao = New VBLibrary.VB6TextBox
        Me.cmdPlQuestao = New VBLibrary.VB6CommandButton
        Me.lblQuestao = New VBLibrary.VB6Label
        Me.cmdAdiciona = New VBLibrary.VB6CommandButton
        Me.cmdRemove = New VBLibrary.VB6CommandButton
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.frQuestoes.SuspendLayout()
        Me.SuspendLayout()
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Size = New System.Drawing.Size(580, 39)
        Me.PL1.Name = "PL1"
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.Location = New System.Drawing.Point(548, 46)
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.FixedCols = 0
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Location = New System.Drawing.Point(8, 46)
        Me.Grid1.Size = New System.Drawing.Size(564, 140)
        Me.Grid1.TabIndex = 0
        Me.Label1.Text = "Ficha"
        Me.Label1.Location = New System.Drawing.Point(10, 22)
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.txCodigo.Name = "txCodigo"
        Me.txCodigo.MaxLength = 8
        Me.txCodigo.Location = New System.Drawing.Point(94, 20)
        Me.txCodigo.Size = New System.Drawing.Size(80, 20)
        Me.txCodigo.TabIndex = 1
        Me.Label2.Text = "Denominação"
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.txDenominacao.Name = "txDenominacao"
        Me.txDenominacao.MaxLength = 70
        Me.txDenominacao.Location = New System.Drawing.Point(94, 46)
        Me.txDenominacao.Size = New System.Drawing.Size(440, 20)
        Me.txDenominacao.TabIndex = 2
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Text = "<>"
        Me.frEdicao.Enabled = False
        Me.frEdicao.Location = New System.Drawing.Point(8, 190)
        Me.frEdicao.Size = New System.Drawing.Size(564, 76)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.txCodigo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.txDenominacao)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.FixedCols = 0
        Me.Grid2.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid2.Location = New System.Drawing.Point(8, 18)
        Me.Grid2.Size = New System.Drawing.Size(548, 150)
        Me.Label3.Text = "Questão"
        Me.Label3.Location = New System.Drawing.Point(8, 178)
        Me.Label3.Size = New System.Drawing.Size(50, 16)
        Me.txQuestao.Name = "txQuestao"
        Me.txQuestao.Enabled = False
        Me.txQuestao.Location = New System.Drawing.Point(60, 176)
        Me.txQuestao.Size = New System.Drawing.Size(50, 20)
        Me.cmdPlQuestao.Name = "cmdPlQuestao"
        Me.cmdPlQuestao.Text = "..."
        Me.cmdPlQuestao.Location = New System.Drawing.Point(114, 175)
        Me.cmdPlQuestao.Size = New System.Drawing.Size(24, 22)
        Me.lblQuestao.Name = "lblQuestao"
        Me.lblQuestao.ForeColor = System.Drawing.Color.Blue
        Me.lblQuestao.Location = New System.Drawing.Point(142, 178)
        Me.lblQuestao.Size = New System.Drawing.Size(410, 16)
        Me.Label4.Text = "Ordem"
        Me.Label4.Location = New System.Drawing.Point(8, 206)
        Me.Label4.Size = New System.Drawing.Size(50, 16)
        Me.txOrdem.Name = "txOrdem"
        Me.txOrdem.MaxLength = 3
        Me.txOrdem.Location = New System.Drawing.Point(60, 204)
        Me.txOrdem.Size = New System.Drawing.Size(50, 20)
        Me.cmdAdiciona.Name = "cmdAdiciona"
        Me.cmdAdiciona.Text = "&Adicionar"
        Me.cmdAdiciona.Location = New System.Drawing.Point(380, 202)
        Me.cmdAdiciona.Size = New System.Drawing.Size(84, 24)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Text = "&Remover"
        Me.cmdRemove.Location = New System.Drawing.Point(470, 202)
        Me.cmdRemove.Size = New System.Drawing.Size(84, 24)
        Me.frQuestoes.Name = "frQuestoes"
        Me.frQuestoes.Text = "Questões da Ficha"
        Me.frQuestoes.Enabled = False
        Me.frQuestoes.Location = New System.Drawing.Point(8, 270)
        Me.frQuestoes.Size = New System.Drawing.Size(564, 236)
        Me.frQuestoes.Controls.Add(Me.Grid2)
        Me.frQuestoes.Controls.Add(Me.Label3)
        Me.frQuestoes.Controls.Add(Me.txQuestao)
        Me.frQuestoes.Controls.Add(Me.cmdPlQuestao)
        Me.frQuestoes.Controls.Add(Me.lblQuestao)
        Me.frQuestoes.Controls.Add(Me.Label4)
        Me.frQuestoes.Controls.Add(Me.txOrdem)
        Me.frQuestoes.Controls.Add(Me.cmdAdiciona)
        Me.frQuestoes.Controls.Add(Me.cmdRemove)
        Me.ClientSize = New System.Drawing.Size(580, 514)
        Me.Controls.Add(Me.frQuestoes)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f77EntrAdmFichaHeader"
        Me.Text = "Montagem da Ficha de Entrevista"
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frQuestoes.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
