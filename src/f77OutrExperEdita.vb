Partial Friend Class f77OutrExperEdita
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Record object shared by the load, display and save paths; its key fields are set from the
    ''' caller's A_CCrl values and txNroSeq before each MontaSet or Salva call.
    ''' </summary>
    Dim oOutrExp As New o76CVOutrExp
    ''' <summary>
    ''' While True, the Change handlers of txArea and txObservacao return at once, so filling fields
    ''' from code does not switch the toolbar into its edited state.
    ''' </summary>
    Dim lfLoading As Boolean

    ''' <summary>
    ''' Set to 1 when Form_Load prepares a new record and to 0 once a record is displayed or saved;
    ''' it is passed to Salva and decides whether Cancel closes the form or reloads the record.
    ''' </summary>
    Dim liModoEdicao As Short

    ''' <summary>
    ''' Holds only cmdPList_000, so in practice the click handler receives index 0.
    ''' </summary>
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000})
        Me.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' The hourglass set here is reset in PL1_Change or PL1_TrapError after the picklist answers;
    ''' an index other than 0 would call Ativa with whatever settings PL1 already holds.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        Select Case Index
            Case 0 '-- Arquivo contendo ALUNOS
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crNormal
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"

        End Select
        PL1.Ativa()
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : CRTBAR1_Clicado
    ' Purpose   : Tratamento padrão do controle de barra de ferramentas
    '---------------------------------------------------------------------------------------
    '
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any runtime error, including CShort on a non-numeric txNroSeq, jumps to TrataErro, which
        ' shows the error and resumes at Finaliza to restore the pointer.
        On Error GoTo TrataErro

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        '-- Generico TOOLBAR
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")

                ' A new record has nothing stored to reload, so the caller is told nothing was
                ' saved and the form closes.
                If liModoEdicao = 1 Then

                    A_CCrl.CV_colRetorno = False
                    VBLibrary.VB6Methods.Unload6(Me)
                    Exit Sub

                End If

                ' For an existing record, edits are discarded by reading it again under the
                ' caller's sequence number.
                txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
                sMostraTela()

            Case "SALVA"

                With oOutrExp

                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .NroSequencial = CShort(txNroSeq.Text)

                    .CodArea = txArea.Text
                    ' The text is cut into eight 250-character slices, 2000 characters in all, and
                    ' anything beyond is not stored; for a 600-character text, Descricao1 gets
                    ' 1-250, Descricao2 251-500, Descricao3 501-600, and Mid returns an empty
                    ' string for the remaining five.
                    .Descricao1 = Mid(txObservacao.Text, 1, 250)
                    .Descricao2 = Mid(txObservacao.Text, 251, 250)
                    .Descricao3 = Mid(txObservacao.Text, 501, 250)
                    .Descricao4 = Mid(txObservacao.Text, 751, 250)
                    .Descricao5 = Mid(txObservacao.Text, 1001, 250)
                    .Descricao6 = Mid(txObservacao.Text, 1251, 250)
                    .Descricao7 = Mid(txObservacao.Text, 1501, 250)
                    .Descricao8 = Mid(txObservacao.Text, 1751, 250)

                    .BuscaChave()

                    Call .Salva(liModoEdicao)
                    ' Retorno 0 is the only outcome treated as success; otherwise the form stays
                    ' in its current state with the edits kept.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Currículo/Outras Experiêncas/Edita/Matr.:" & CStr(A_CCrl.CV_colNroMatric))

                        ' After a successful save, later saves are made in mode 0 and the caller
                        ' sees CV_colRetorno True.
                        liModoEdicao = 0
                        A_CCrl.CV_colRetorno = True
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBPesquisar)
                    End If
                End With

        End Select

Finaliza:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:

        Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

        Resume Finaliza


    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : Form_Load
    ' Purpose   : Inicialização da Window/Form
    '---------------------------------------------------------------------------------------
    '
    Private Sub Form_Load() Handles Me.Load

        setaHelpContextID(Me)
        CR_s76CenterForm(Me)

        '-- Configuração do Generico TOOLBAR
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00021")

        ' Cleared at start so the caller only sees True after a successful save.
        A_CCrl.CV_colRetorno = False
        lblArea.Caption = ""

        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
        End With

        With oOutrExp
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With

        ' Operation 1 starts a new record; BuscaProxRegistro returning -1 closes the form before
        ' it is shown.
        If A_CCrl.CV_colOperacao = 1 Then

            Dim lNroSeq As Short

            lNroSeq = oOutrExp.BuscaProxRegistro(A_CCrl.CV_colCodPessoa)
            If lNroSeq = -1 Then
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            End If

            lfLoading = True

            liModoEdicao = 1

            txNroSeq.Text = CStr(lNroSeq)
            ' Storing the number in A_CCrl lets a later Cancel, after the first save, reload this
            ' same record.
            A_CCrl.CV_colNroSeq = lNroSeq

            txArea.Text = ""
            txObservacao.Text = ""

            liModoEdicao = 1
            lfLoading = False

        Else
            ' Any other operation loads the record whose sequence number the caller supplied.
            txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
            Call sMostraTela()

        End If


    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : sMostraTela
    ' Purpose   : Apresenta na tela os dados resultantes da Busca
    '---------------------------------------------------------------------------------------
    '
    Private Sub sMostraTela()

        ' Errors are skipped silently, so a failed lookup leaves the fields as they were while the
        ' mode and toolbar are still reset below.
        On Error Resume Next

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True

        With oOutrExp

            .CodPessoa = A_CCrl.CV_colCodPessoa
            .NroSequencial = CShort(txNroSeq.Text)

            .TotalSet = False
            Call .MontaSet()
            If .Retorno = 0 Then

                txNroSeq.Text = CStr(.NroSequencial)

                txArea.Text = .CodArea
                lblArea.Caption = .Denominacao

                ' Rejoins the eight slices in the same order Salva wrote them, rebuilding the text
                ' split in the SALVA branch.
                txObservacao.Text = .Descricao1 & .Descricao2 & .Descricao3 & .Descricao4 & .Descricao5
                txObservacao.AppendText(.Descricao6 & .Descricao7 & .Descricao8)

            End If

        End With

        ' A displayed record counts as existing, so a later Cancel reloads it instead of closing
        ' the form.
        liModoEdicao = 0

        CRTBAR1.CR_SetBarra("00022")

        lfLoading = False

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : Form_QueryUnload
    ' Purpose   : Trata a descarga da Window
    '---------------------------------------------------------------------------------------
    '
    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles Me.QueryUnload

        ' An active Cancel button marks unsaved edits; if the user answers Yes, the unload is
        ' stopped and the Cancel branch of CRTBAR1_Clicado runs instead.
        If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.crTBCancelar) Then
            If oErr.CR_Msg(1, 36, "Aviso") = MsgBoxResult.Yes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crTBCancelar)
                Exit Sub
            End If

        End If

    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : Form_Unload
    ' Purpose   : Trata a descarga da Window
    '---------------------------------------------------------------------------------------
    '
    Private Sub Form_Unload(ByRef Cancel As Short) Handles Me.Unload
        On Error Resume Next

        oOutrExp = Nothing

    End Sub
    ''' <summary>
    ''' Index 0 is the area picklist opened by cmdPList_Click; code and description go to txArea and
    ''' lblArea, and the pointer is reset whether or not a choice was made.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        If Status Then

            Select Case Indice

                Case 0 '-- Código da Área

                    txArea.Text = CStr(PL1.Retorno1)
                    lblArea.Caption = CStr(PL1.Retorno2)

            End Select

        End If
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        Call oErr.CR_ExibeErros(CodErro, Descricao, 16, "Picklist", Tipo)

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub


    '---------------------------------------------------------------------------------------
    ' Procedure : txArea_Change
    ' Purpose   : Quando alterado deixa disponivbel botao SALVAR do TBAR
    '---------------------------------------------------------------------------------------
    '
    Private Sub txArea_Change() Handles txArea.Change
        ' Only edits typed by the user switch the toolbar to the state that allows saving.
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")
    End Sub

    '---------------------------------------------------------------------------------------
    ' Procedure : txObservacao_Change
    ' Purpose   : Quando alterado deixa disponivbel botao SALVAR do TBAR
    '---------------------------------------------------------------------------------------
    '
    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")
    End Sub

End Class
