' Edits one work-experience entry of a person's résumé, keyed by the person code and sequence
' number held in A_CCrl, and reports through A_CCrl.CV_colRetorno whether a save happened. On load
' the form either takes the next sequence number and clears the fields for a new entry, or loads
' an existing entry through oExper.MontaSet. Field edits switch the toolbar state unless lfLoading
' is set, which sMostraTela raises while it fills the controls. The toolbar handler validates the
' fields, copies the controls into oExper and calls Salva with the current mode. The pick-list
' buttons share PL1, whose Change event writes the chosen code and description back by index.
Imports VBLibrary

Partial Friend Class f77ExperienciaEdita
    Inherits VBLibrary.VB6Form
    '------------------------------------------------------------------------------------------------
    '   CABECALHO PADRÃO DE DOCUMENTAÇÃO DE TELAS
    '
    '	Tipo             : Formulário com operações
    '   Chave            : A_CCrl.CV_colCodPessoa
    '                           A_CCrl.CV_colNroSeq
    '   Recebe           : A_CCrl.CV_colRetorno -> Variável global que devolve ok/cancelamento
    '------------------------------------------------------------------------------------------------

    Private oExper As New o76CVExperiencia
    ''' <summary>
    ''' lfLoading is True while sMostraTela fills the controls, so the Change handlers leave the
    ''' toolbar alone. liModoEdicao is 1 for a new entry whose number came from BuscaProxRegistro
    ''' and 0 for an entry already loaded. It is passed to Salva and decides what Cancel does.
    ''' </summary>
    Private lfLoading As Boolean, liModoEdicao As Short


    ''' <summary>
    ''' InitializeComponents groups the three pick-list buttons into the cmdPList control array, so
    ''' index 0, 1 or 2 reaches cmdPList_Click, and cmdPList(n) can take focus in the save checks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub


    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        cmdPList = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPList_000, cmdPList_001, cmdPList_002})
        Me.ObjectIsInitializing = False
    End Sub


    Private Sub cmdPList_Click(ByRef Index As Short)

        'seleciona pick-list e mostra itens
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        ' The index is stored in PL1 and returns as Indice in PL1_Change, which is how the chosen
        ' item reaches the right text box. An index outside 0 to 2 keeps whatever list was set
        ' last. The hourglass set above is reset in PL1_Change or PL1_TrapError.
        PL1.Indice = Index
        PL1.Tipo = CRPLst80.crEnumTipoPickList.crLista
        Select Case Index
            Case 0 'area de graduacao
                PL1.Sql = "AREA"
                PL1.Titulo = "Áreas de Cursos"
            Case 1 'estados
                PL1.Sql = "ESTADO"
                PL1.Titulo = "Estados"
            Case 2 'motivo de saída da empresa
                PL1.Sql = "MOTVOSAI"
                PL1.Titulo = "Motivos de Saída"
        End Select
        PL1.Ativa()

    End Sub


    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo TrataErro
        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub
            Case "CANCELA"
                CRTBAR1.CR_SetBarra("00022")
                ' In new-entry mode there is no stored entry to go back to, so cancel closes the
                ' form with CV_colRetorno False. Otherwise the stored entry is reloaded, which
                ' discards the edits.
                If liModoEdicao = 1 Then
                    A_CCrl.CV_colRetorno = False
                    VB6Methods.Unload6(Me)
                    Exit Sub
                Else
                    txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
                    sMostraTela(0)
                End If
            ' The checks run in order and stop at the first failure, moving focus to the control
            ' that needs fixing: company, area, exit reason, admission date, and then the exit
            ' date only when one was typed. Area and reason get focus on their pick-list buttons,
            ' since those fields are filled from lists.
            Case "SALVA"
                'Validações
                If Trim(txEmpresa.Text) = "" Then
                    oErr.CR_Msg(14, vbOKOnly + vbInformation, "Crítica")
                    txEmpresa.SetFocus()
                    Exit Sub
                ElseIf Trim(txArea.Text) = "" Then
                    oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
                    cmdPList(0).SetFocus()
                    Exit Sub
                ElseIf Trim(txMotivo.Text) = "" Then
                    oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
                    cmdPList(2).SetFocus()
                    Exit Sub
                ElseIf Not oLib.CR_fIsDate(txeAdmissao.FormattedText) Then
                    oErr.CR_Msg(22, vbOKOnly + vbCritical, "Crítica")
                    txeAdmissao.SetFocus()
                    Exit Sub
                ElseIf oModObj.GetTextBoxValue(txeSaida) <> "" Then
                    If Not oLib.CR_fIsDate(txeSaida.FormattedText) Then
                        oErr.CR_Msg(22, vbOKOnly + vbCritical, "Crítica")
                        txeSaida.SetFocus()
                        Exit Sub
                    End If
                End If
                ' The state is optional. When given, it is upper-cased and must have a description
                ' in the ESTADO table; an empty description means the code is unknown.
                If Trim(txEstado.Text) <> "" Then 'estado
                    txEstado.Text = UCase(txEstado.Text)
                    If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                        oErr.CR_Msg(24, vbOKOnly + vbCritical, "Crítica")
                        txEstado.SetFocus()
                        Exit Sub
                    End If
                End If
                MousePointer = VBRUN.MousePointerConstants.vbHourglass
                With oExper
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    ' CShort on a non-numeric sequence raises an error, which goes to TrataErro.
                    .NroSequencial = CShort(txNroSeq.Text)
                    .NomeEmpresa = txEmpresa.Text
                    .CodArea = txArea.Text
                    .NomeCargo = txCargo.Text
                    .Cidade = txCidade.Text
                    .Estado = txEstado.Text
                    .Pais = txPais.Text
                    .DataAdmissao = txeAdmissao.FormattedText
                    If oModObj.GetTextBoxValue(txeSaida) <> "" Then
                        .DataSaida = txeSaida.FormattedText
                    Else
                        .DataSaida = ""
                    End If
                    .CodMotivoSaida = txMotivo.Text
                    ' The note is split into six 250-character pieces starting at positions 1,
                    ' 251, 501, 751, 1001 and 1251, so at most 1500 characters are kept. A
                    ' 600-character note gives pieces of 250, 250 and 100 characters, and the
                    ' later pieces are empty because Mid past the end returns an empty string.
                    ' sMostraTela joins the pieces back in the same order.
                    .Observacao = Mid(txObservacao.Text, 1, 250)
                    .Observacao1 = Mid(txObservacao.Text, 251, 250)
                    .Observacao2 = Mid(txObservacao.Text, 501, 250)
                    .Observacao3 = Mid(txObservacao.Text, 751, 250)
                    .Observacao4 = Mid(txObservacao.Text, 1001, 250)
                    .Observacao5 = Mid(txObservacao.Text, 1251, 250)
                    .Status = 1
                    Dim fAchou As Short = .BuscaChave() 'posiciona no registro...
                    .Salva(liModoEdicao)
                    ' A Retorno above 2 is shown as an error message code, and the form stays in
                    ' its current mode. A Retorno of 0 to 2 counts as saved: the change is
                    ' audited, the caller is told through CV_colRetorno, and the mode drops to 0
                    ' before the toolbar's next button is clicked.
                    If .Retorno > 2 Then
                        oErr.CR_Msg(.Retorno, vbOKOnly + vbCritical, "Salva")
                    Else
                        oAudit.CR_Registra("Currículo/Experiências/Edita/Matr.:" & CStr(A_CCrl.CV_colNroMatric) & "/Seq.:" & txNroSeq.Text)
                        A_CCrl.CV_colRetorno = True
                        liModoEdicao = 0
                        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crPROXIMO)
                    End If
                End With
        End Select
' The normal end of a save and any trapped error both come here to restore the pointer.
TrataFim:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Operação", 0)
        Resume TrataFim
    End Sub


    Private Sub sMostraTela(ByRef pOper As Short)      'pOper = 1 -> Proxima
        'Tela
        Dim lMax As Short

        On Error GoTo TrataErro
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        Select Case pOper
            Case 1 'PROXIMO
                ' BuscaProxRegistro returns the sequence number to use for a new entry, or -1. On
                ' -1 the toolbar's exit button is clicked instead of opening an empty entry.
                lMax = oExper.BuscaProxRegistro(A_CCrl.CV_colCodPessoa)
                If lMax = -1 Then
                    CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.crSAI)
                    Exit Sub
                End If
                liModoEdicao = 1
                CRTBAR1.CR_SetBarra("00021")
                lfLoading = True '1. Sinaliza Busca
                txNroSeq.Text = CStr(lMax)
                ' The new number is also kept in CV_colNroSeq, so a Cancel after this entry is
                ' saved reloads it.
                A_CCrl.CV_colNroSeq = lMax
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
            Case Else
                lfLoading = True
                With oExper
                    'Conteudo dos campos==================================
                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    ' The key is read from txNroSeq, which callers set before calling with 0. If
                    ' MontaSet's Retorno is not 0, the controls keep their previous content.
                    .NroSequencial = CShort(txNroSeq.Text)
                    .TotalSet = False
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
                        ' The description of the exit reason is looked up again in MOTVOSAI, while
                        ' the description of the area comes from the record itself.
                        lblMotivo.Caption = oModObj.CR_fGetDescrCarac("MOTVOSAI", VB6SpecialMethods.ByVal6(.CodMotivoSaida))
                        txObservacao.Text = .Observacao & .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4 & .Observacao5
                        liModoEdicao = 0
                        CRTBAR1.CR_SetBarra("00022")
                    Else
                        GoTo TrataFim

                    End If
                End With
        End Select
TrataFim:
        ' Clearing lfLoading here, after loading and after errors, lets user edits switch the
        ' toolbar again.
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
TrataErro:
        lMax = oErr.CR_ExibeErros(Err.Number, Err.Description, vbOKOnly + vbCritical, "Exibição da Tela", 0)
        Resume TrataFim
    End Sub


    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)
        CR_s76CenterForm(Me)
        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("00021")
        ' Reset here so the caller sees False unless a save succeeds.
        A_CCrl.CV_colRetorno = False
        lblArea.Caption = ""
        lblMotivo.Caption = ""
        ' The connections for PL1 and oExper are set up before sMostraTela runs, because it reads
        ' through oExper.
        With PL1
            .DBClasse = HSIS.BDClasse
            SetaConexao(.DBConexao)
        End With
        With oExper
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse
        End With
        ' Operation 1 opens a new entry. Any other value loads the entry whose number is in
        ' CV_colNroSeq.
        If A_CCrl.CV_colOperacao = 1 Then
            sMostraTela(1)
        Else
            txNroSeq.Text = CStr(A_CCrl.CV_colNroSeq)
            sMostraTela(0)
        End If

    End Sub


    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        ' Releases the record object when the form closes; errors here are ignored.
        oExper = Nothing

    End Sub


    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change
        'muda conteudo dos objetos de saida ao retornar picklist

        If Status = False Then
            ' Status False means the list closed with no choice, so only the pointer is reset.
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If
        Select Case Indice
            'Passa o item selecionado na Picklist para o Objeto de Saída
            Case 0 ''areas de estudo
                ' Retorno1 holds the code and Retorno2 its description. For states only the code
                ' is kept.
                txArea.Text = PL1.Retorno1
                lblArea.Caption = PL1.Retorno2
            Case 1 'estados
                txEstado.Text = PL1.Retorno1
            Case 2 ''saída da empresa
                txMotivo.Text = PL1.Retorno1
                lblMotivo.Caption = PL1.Retorno2
        End Select
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub


    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Pick-list failures are shown with the list's own error code and type, and the pointer
        ' that cmdPList_Click left as an hourglass is reset.
        oErr.CR_ExibeErros(CodErro, Descricao, vbOKOnly + vbCritical, "Picklist", Tipo)
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub


    Private Sub txeAdmissao_Change() Handles txeAdmissao.Change

        ' Every Change handler below follows this pattern: it ignores changes made while loading,
        ' and otherwise puts the toolbar into the edited state.
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txeSaida_Change() Handles txeSaida.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txEstado_Change() Handles txEstado.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txEstado_KeyDown(ByRef KeyCode As Short, ByRef Shift As Short) Handles txEstado.KeyDown

        ' Pressing Enter runs the same state check as saving, but it only warns and refocuses; it
        ' does not block anything.
        If KeyCode <> Keys.Return Then Exit Sub
        If Trim(txEstado.Text) <> "" Then 'estado
            txEstado.Text = UCase(txEstado.Text)
            If oModObj.CR_fGetDescrCarac("ESTADO", txEstado.Text) = "" Then
                oErr.CR_Msg(24, vbOKOnly + vbInformation, "Crítica")
                txEstado.SetFocus()
            End If
        End If

    End Sub


    Private Sub txArea_Change() Handles txArea.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txCargo_Change() Handles txCargo.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txCidade_Change() Handles txCidade.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txEmpresa_Change() Handles txEmpresa.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txMotivo_Change() Handles txMotivo.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub txObservacao_Change() Handles txObservacao.Change

        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub


    Private Sub TxPais_Change() Handles txPais.Change

        ' Same pattern as the other Change handlers, here for the country field.
        If lfLoading Then Exit Sub
        CRTBAR1.CR_SetBarra("00011")

    End Sub
End Class
