' Edits one numbered entry for the person in A_CCrl.CV_colCodPessoa: an area code, a
' knowledge-type code and a long observation text. Form_Load either reserves the next sequence
' number for a blank new entry or loads an existing one through sMostraTela. The PL1 picklist
' fills the codes and their captions. The Change handlers switch the toolbar to its edited state
' unless lfLoading is set. Saving writes the fields through oConhEsp and reports success back to
' the caller by setting A_CCrl.CV_colRetorno.
Imports VBLibrary

Partial Friend Class f77ConhecEspEdita
    Inherits VB6Form

    ''' <summary>
    ''' Data object shared by loading, display and saving; Form_Load sets its connection and class
    ''' before any data call.
    ''' </summary>
    Dim oConhEsp As New o76CVConhecEsp
    ''' <summary>
    ''' True while code fills the text boxes, so the Change handlers do not mark the form as edited.
    ''' </summary>
    Dim lfLoading As Boolean
    ''' <summary>
    ''' 1 while a new entry has not yet been saved, 0 for an existing one; it is passed to Salva and
    ''' checked by Cancel.
    ''' </summary>
    Dim liModoEdicao As Short

    ''' <summary>
    ''' Index picks the lookup (0 area, 1 knowledge type) and comes back as Indice in PL1_Change;
    ''' the hourglass set here is reset there or in PL1_TrapError.
    ''' </summary>
    Private Sub cmdPList_Click(ByRef Index As Short)
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.Indice = Index
        Select Case Index
            Case 0
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickList
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"
            Case 1
                PL1.Tipo = CRPLst80.crEnumTipoPickList.crPickList
                PL1.Sql = "TPCONHEN"
                PL1.Titulo = "Tipo de Conhecimento Específico"
        End Select
        PL1.Ativa()
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo PROC_ERR

        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "CANCELA"
                ' In new-entry mode Cancel closes the form with CV_colRetorno False; otherwise it
                ' reloads the stored record, discarding the edits.
                CRTBAR1.CR_SetBarra("00022")
                If liModoEdicao = 1 Then
                    A_CCrl.CV_colRetorno = False
                    VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = A_CCrl.CV_colNroSeq
                    sMostraTela()
                End If

            Case "SALVA"

                With oConhEsp
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .NroSequencial = txNroSeq.Text
                    .CodArea = txArea.Text
                    ' The text is cut into eight 250-character slices with 1-based Mid; for 600
                    ' characters, slice 1 holds 1-250, slice 2 holds 251-500, slice 3 holds
                    ' 501-600 and the rest are empty. Text past 2000 characters is not stored.
                    .Descricao1 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1, 250)
                    .Descricao2 = Microsoft.VisualBasic.Mid(txObservacao.Text, 251, 250)
                    .Descricao3 = Microsoft.VisualBasic.Mid(txObservacao.Text, 501, 250)
                    .Descricao4 = Microsoft.VisualBasic.Mid(txObservacao.Text, 751, 250)
                    .Descricao5 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1001, 250)
                    .Descricao6 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1251, 250)
                    .Descricao7 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1501, 250)
                    .Descricao8 = Microsoft.VisualBasic.Mid(txObservacao.Text, 1751, 250)
                    .CodTPConhen = TxConhecimentoEspec.Text
                    Dim liRetorno As Short = .BuscaChave()
                    .Salva(liModoEdicao)

                    ' A Retorno of 0 means the save succeeded; only then is the audit logged,
                    ' new-entry mode cleared, success flagged and the form closed through Sai. On
                    ' failure the form stays open with the edits.
                    If .Retorno = 0 Then
                        CR77Lib.oAudit.CR_Registra("Currículo/Conhecimentos Específicos/Edita/Matr.:" & A_CCrl.CV_colNroMatric)
                        liModoEdicao = 0
                        A_CCrl.CV_colRetorno = True
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbSai)
                    End If
                End With
        End Select
PROC_EXIT:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' Any error in the handler is shown, then execution resumes at PROC_EXIT so the cursor is
' restored.
PROC_ERR:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)
        Resume PROC_EXIT
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        CR77Lib.setaHelpContextID(Me)
        CR77LibView.CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00021")
        A_CCrl.CV_colRetorno = False
        lblArea.Caption = ""
        lblConhecimentoEspec.Caption = ""
        ' Both the picklist and the data object get their connection here, before any lookup or
        ' query runs.
        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            CR77LibLogin.SetaConexao(.DBConexao)
        End With
        With oConhEsp
            CR77LibLogin.SetaConexao(.BDConexao)
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        ' Operation 1 means a new entry; BuscaProxRegistro returns the next sequence number, and
        ' -1 makes the form unload at once.
        If A_CCrl.CV_colOperacao = 1 Then
            Dim liRet As Short = oConhEsp.BuscaProxRegistro(A_CCrl.CV_colCodPessoa)
            If liRet = -1 Then
                VB6Methods.Unload6(Me)
                Exit Sub
            Else
                lfLoading = True
                liModoEdicao = 1
                txNroSeq.Text = liRet
                ' The reserved number is also stored in A_CCrl, so the shared state matches the
                ' number shown.
                A_CCrl.CV_colNroSeq = liRet
                txArea.Text = ""
                TxConhecimentoEspec.Text = ""
                txObservacao.Text = ""
                liModoEdicao = 1
                lfLoading = False
            End If
        Else
            txNroSeq.Text = A_CCrl.CV_colNroSeq
            sMostraTela()
        End If

    End Sub

    ''' <summary>
    ''' Loads the record keyed by person and txNroSeq through MontaSet and fills the fields only
    ''' when Retorno is 0; it always resets the mode to existing and the toolbar to "00022". Because
    ''' of On Error Resume Next, a failing step is skipped without any message.
    ''' </summary>
    Private Sub sMostraTela()

        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        lfLoading = True
        With oConhEsp
            .CodPessoa = A_CCrl.CV_colCodPessoa
            .NroSequencial = txNroSeq.Text
            .TotalSet = False
            .MontaSet()

            If .Retorno = 0 Then

                txNroSeq.Text = .NroSequencial
                txArea.Text = .CodArea
                lblArea.Caption = .Denominacao
                TxConhecimentoEspec.Text = .CodTPConhen
                lblConhecimentoEspec.Caption = .DenConhenEsp

                ' Joins the eight slices back together, the reverse of the split done on save.
                txObservacao.Text = .Descricao1 & .Descricao2 & .Descricao3 & .Descricao4 & .Descricao5
                txObservacao.AppendText(.Descricao6 & .Descricao7 & .Descricao8)
            End If
        End With

        liModoEdicao = 0

        CRTBAR1.CR_SetBarra("00022")
        lfLoading = False
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault


    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' If toolbar button 6 is enabled, the user is asked; Yes cancels the close and runs the
        ' Cancel action instead, and No lets the close go ahead.
        If CRTBAR1.CR_BotaoAtivo(6) Then
            Dim liRet As Short = CR77Lib.oErr.CR_Msg(1, vbQuestion + vbYesNo, "Aviso")
            If liRet = vbYes Then
                Cancel = True
                CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbCancela)
            End If
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
        oConhEsp = Nothing
        ' Clearing the default instance makes the next opening build a fresh form.
        My.Forms.f77ConhecEspEdita = Nothing
    End Sub

    ''' <summary>
    ''' When Status is False the fields stay unchanged, but the cursor is still reset.
    ''' </summary>
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        'Variável Status informa se encontrou ou não o registro pretendido no PickList.
        If Status = True Then
            Select Case Indice
                Case 0
                    txArea.Text = PL1.Retorno1
                    lblArea.Caption = PL1.Retorno2
                Case 1
                    TxConhecimentoEspec.Text = PL1.Retorno1
                    lblConhecimentoEspec.Caption = PL1.Retorno2
            End Select
        End If
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError
        CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, vbCritical, "Picklist", Tipo)
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    ''' <summary>
    ''' Any user edit switches the toolbar to "00011"; the other two Change handlers do the same.
    ''' </summary>
    Private Sub txArea_Change() Handles txArea.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub TxConhecimentoEspec_Change() Handles TxConhecimentoEspec.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    Private Sub txObservacao_Change() Handles txObservacao.Change
        If lfLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VB6ControlArray(Of VB6CommandButton)(New VB6CommandButton() {cmdPList_001, cmdPList_000})
        Me.ObjectIsInitializing = False
    End Sub


End Class
