' Adds or edits one appointment-history record for a person through an o76CstHistAgend object.
' Form_Load connects that object, then either clears the fields for a new entry or loads the
' record whose key is held in A_CCrl. The PL1 picklist fills the appointment type. Saving
' validates the fields, asks AgendamentoValido whether limits allow the entry, then saves, audits
' and writes the key back to A_CCrl. lfLoading keeps programmatic fills from counting as user
' edits, and lfModoEdicao decides whether closing asks to save.
Imports VBLibrary

Friend Class f77HistAgendaEdita
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Shared by sMostraTela (load) and the SALVA branch (save), so connection settings made in
    ''' Form_Load serve both.
    ''' </summary>
    Private oHistAgend          As New o76CstHistAgend
    ''' <summary>
    ''' 1 while a new entry is open and 0 otherwise; passed to Salva, chooses "Inclui" or "Edita" in
    ''' the audit text, and any nonzero value makes closing prompt to save.
    ''' </summary>
    Private lfModoEdicao        As Short
    ''' <summary>
    ''' While True, the four Change handlers return early, so filling or clearing fields does not
    ''' switch the toolbar to its edited state.
    ''' </summary>
    Private lfLoading           As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlst_000})
        MyBase.ObjectIsInitializing = False
    End Sub

    ''' <summary>
    ''' Reads the record keyed by person, company, branch, appointment code, date and hour from
    ''' A_CCrl and shows it; when Retorno is not 0, the fields keep whatever they held before.
    ''' </summary>
    Private Sub sMostraTela()
        On Error GoTo L1
        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        lfLoading = True
        With oHistAgend
            .CodPessoa = A_CCrl.CV_colCodPessoa
            .CodEmpresa = HSIS.CodEmpresa
            .NroFilial = A_CCrl.CV_agdNroFilial
            .CodAgendamento = A_CCrl.CV_agdCodigo
            .DataRegistro = A_CCrl.CV_agdData
            .HoraRegistro = A_CCrl.CV_agdHora
            .TotalSet = False
            .MontaSet()
            If .Retorno = 0 Then
                Me.txTipoAgendamento.Text = .CodAgendamento
                Me.lblTipoAgendamento.Caption = .Denominacao
                Me.txeData.Text = .DataRegistro
                Me.txeHora.Text = .HoraRegistro
                ' Joins the four stored parts, the reverse of the 250-character split done on
                ' save.
                Me.txObservacao.Text = .Observacao1 & .Observacao2 & .Observacao3 & .Observacao4
            End If
        End With
        ' For an existing record the picker, date and hour are locked; sLimpaTela unlocks them for
        ' a new entry.
        Me.cmdPlst(0).Enabled = False
        Me.txeData.Enabled = False
        Me.txeHora.Enabled = False
L0:
        lfLoading = False
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
' Reports the error, then resumes at L0 so lfLoading and the pointer are still reset.
L1:
        oErr.CR_TrataErros(Err.Number, ErrorToString, 0, "Exibição da Tela")
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets up PL1 to list active types (STATUS = 0) for the current company and branch; the chosen
    ''' item comes back through PL1_Change.
    ''' </summary>
    Private Sub cmdPlst_Click(ByRef Index As Short)

        'ATENÇÃO: todas as atribuições abaixo somente para plsts diretas à tabela

        Dim sSql As String = ""

        MousePointer = VBRUN.MousePointerConstants.vbHourglass
        PL1.DBClasse = HSIS.BDClasse
        SetaConexao(PL1.DBConexao)

        PL1.Indice = Index
        Select Case PL1.Indice
            Case 0
                PL1.Tipo = 0
                PL1.Titulo = "Tipos de Agendamento"
                PL1.Campo1 = "Codigo"
                PL1.Campo2 = "Denominacao"
                ' Single quotes in CodEmpresa are doubled so the value stays inside its SQL string
                ' literal.
                sSql = "CST_TIPO_AGENDAMENTO" & " WHERE CodEmpresa = '" & Replace(HSIS.CodEmpresa, "'", "''") & "'"
                sSql = sSql & " AND NroFilial = " & A_CCrl.CV_agdNroFilial & " AND STATUS = 0"
                PL1.Sql = sSql
                PL1.SqlOrdCod = "ORDER BY Codigo ASC"
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
        End Select

        PL1.Ativa()

    End Sub

    ''' <summary>
    ''' Toolbar dispatcher for exit, save and cancel; errors in any branch land at L3.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo L3

        Select Case button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
                Exit Sub

            Case "SALVA"

                'TipoAgendamento
                If Trim(txTipoAgendamento.Text) = "" Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    cmdPlst(0).SetFocus()
                    Exit Sub
                End If

                'Data
                If VB6Methods.IsDate6(txeData.FormattedText) = False Then
                    oErr.CR_Msg(22, 16, "Crítica")
                    txeData.SetFocus()
                    Exit Sub
                End If

                'Hora
                If VB6Methods.IsNumeric6(Mid(txeHora.Text, 1, 2)) = False Or VB6Methods.IsNumeric6(Mid(txeHora.Text, 3, 2)) = False Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txeHora.SetFocus()
                    Exit Sub
                ElseIf Val(Mid(txeHora.Text, 1, 2)) = 0 And Val(Mid(txeHora.Text, 3, 2)) = 0 Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txeHora.SetFocus()
                    Exit Sub
                ElseIf Val(Mid(txeHora.Text, 1, 2)) < 0 Or Val(Mid(txeHora.Text, 1, 2)) > 23 Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txeHora.SetFocus()
                    Exit Sub
                ElseIf Val(Mid(txeHora.Text, 3, 2)) < 0 Or Val(Mid(txeHora.Text, 3, 2)) > 59 Then
                    oErr.CR_Msg(24, 64, "Crítica")
                    txeHora.SetFocus()
                    Exit Sub
                End If

                Dim Numero As Short
                MousePointer = VBRUN.MousePointerConstants.vbHourglass

                With oHistAgend

                    .CodPessoa = A_CCrl.CV_colCodPessoa
                    .CodEmpresa = HSIS.CodEmpresa
                    .NroFilial = A_CCrl.CV_agdNroFilial
                    .CodAgendamento = txTipoAgendamento.Text
                    ' A_CCrl gets the new key before saving, so the audit line and a later
                    ' sMostraTela use the values just entered.
                    A_CCrl.CV_agdCodigo = txTipoAgendamento.Text
                    .DataRegistro = txeData.FormattedText
                    A_CCrl.CV_agdData = txeData.FormattedText
                    .HoraRegistro = oModObj.GetTextBoxValue(txeHora)
                    A_CCrl.CV_agdHora = oModObj.GetTextBoxValue(txeHora)
                    ' The observation is stored in four 250-character parts; a 600-character text
                    ' fills parts 1 and 2, puts characters 501–600 in part 3 and leaves part 4
                    ' empty, and anything past 1000 characters is dropped.
                    .Observacao1 = Mid(txObservacao.Text, 1, 250)
                    .Observacao2 = Mid(txObservacao.Text, 251, 250)
                    .Observacao3 = Mid(txObservacao.Text, 501, 250)
                    .Observacao4 = Mid(txObservacao.Text, 751, 250)
                    .CodUsuario = HSIS.UsrNome

                    ' AgendamentoValido sets Numero: 1 and 3 warn but still save, 2 and 4 show a
                    ' message and block the save.
                    If .AgendamentoValido(Numero) = False Then
                        If Numero = 1 Then
                            VB6Methods.MsgBox6("O número máximo de agendamentos dia foi atingido! Registro liberado.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
                        ElseIf Numero = 2 Then
                            VB6Methods.MsgBox6("O número máximo de agendamentos dia foi atingido! Registro rejeitado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                        ElseIf Numero = 3 Then
                            VB6Methods.MsgBox6("O número máximo de agendamentos Hora foi atingido! Registro liberado.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Crítica")
                        ElseIf Numero = 4 Then
                            VB6Methods.MsgBox6("O número máximo de agendamentos Hora foi atingido! Registro rejeitado.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Crítica")
                        End If
                    End If

                    ' Numero starts at 0 each call; code 5 also blocks saving, with no message
                    ' shown.
                    If Numero <> 2 And Numero <> 4 And Numero <> 5 Then 'Se for rejeição das datas não salva nada.

                        .BuscaChave()

                        .Salva(lfModoEdicao)

                        ' Only Retorno values above 2 are shown as messages; 1 and 2 pass silently
                        ' and also skip the audit below.
                        If .Retorno > 2 Then
                            oErr.CR_Msg(.Retorno, 16, "Salva")
                        End If

                        ' Only a clean save (Retorno 0) is audited and followed by toolbar button
                        ' 7.
                        If .Retorno = 0 Then
                            oAudit.CR_Registra("Currículo/Agendamento/Histórico/" & _
                                               If(lfModoEdicao = 1, "Inclui", "Edita") & "/Matr.: " & A_CCrl.CV_colNroMatric & "/Codigo.:" & A_CCrl.CV_agdCodigo & " Data: " & A_CCrl.CV_agdData & " Hora: " & A_CCrl.CV_agdHora)
                            CRTBAR1.CR_ClicaBotao(7)
                        End If

                    End If
                End With

            Case "CANCELA"
                'Volta ao estado inicial

                If lfModoEdicao = 1 Then
                    ' A new entry saved or given up: close without asking to save it.
                    lfModoEdicao = 0
                    ' lfModoEdicao is already 0 here, so Form_QueryUnload will not prompt during
                    ' this close.
                    CRTBAR1.CR_ClicaBotao(1)
                Else
                    ' Discards edits on an existing record by reloading it from the key in A_CCrl
                    ' and restoring the initial toolbar state.
                    lfModoEdicao = 0
                    CRTBAR1.CR_SetBarra("00022")
                    sMostraTela()
                End If

        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

        Exit Sub

' Restores the pointer and shows the error; the handler then ends without retrying.
L3:
        MousePointer = VBRUN.MousePointerConstants.vbDefault
        oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        setaHelpContextID(Me)
        Me.Icon = FMDI.Icon
        On Error GoTo L0
        CR_s76CenterForm(Me)

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)


        CRTBAR1.CR_SetBarra("00022")

        '06/08/2024 - Criação do histórico de agendamento.
        With oHistAgend

            ' The connection and class must be set before sMostraTela or SALVA call MontaSet or
            ' Salva.
            SetaConexao(.BDConexao)
            .BDClasse = HSIS.BDClasse

        End With

        lblTipoAgendamento.Caption = ""
        ' Held True through the setup below, so loading or clearing does not mark the form as
        ' changed.
        lfLoading = True

        ' 1 opens for a new appointment (f77HistAgenda's INCLUI), 0 shows the chosen one.
        If A_CCrl.P_agdModoAbre = 1 Then
            lfModoEdicao = 1
            sLimpaTela()
            Me.cmdPlst(0).Enabled = True
        Else
            sMostraTela()
        End If

        lfLoading = False

        Exit Sub
' Any failure while opening reports the error and closes the form.
L0:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Abertura")
        VB6Methods.Unload6(Me)

    End Sub

    Private Sub sLimpaTela()

        'Limpa Mask Edts, TextBox, Combos e Modifica o Botao Selecionado

        lfLoading = True

        txTipoAgendamento.Text = ""
        lblTipoAgendamento.Caption = ""
        txeData.Text = ""
        txeHora.Text = ""
        txObservacao.Text = ""
        Me.cmdPlst(0).Enabled = True

        Me.txeData.Enabled = True
        Me.txeHora.Enabled = True

        ' lfLoading is left True here; Form_Load sets it back to False after this call returns.
        lfLoading = True

    End Sub

    Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

        ' A Yes answer clicks toolbar button 6 and cancels the close; a No answer lets the form
        ' close without saving.
        If lfModoEdicao <> 0 Then

            If VB6Methods.MsgBox6("Salva os dados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aviso") = MsgBoxResult.Yes Then

                CRTBAR1.CR_ClicaBotao(6)
                Cancel = True 'Retorna para entrada de dados

            End If

        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

        MousePointer = VBRUN.MousePointerConstants.vbHourglass

        MousePointer = VBRUN.MousePointerConstants.vbDefault
    End Sub

    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        ' A False status restores the pointer set by cmdPlst_Click and leaves the fields
        ' unchanged.
        If Status = False Then
            MousePointer = VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Select Case Indice

            Case 0
                ' Setting this text fires txTipoAgendamento_Change, which switches the toolbar to
                ' its edited state unless lfLoading is set.
                txTipoAgendamento.Text = PL1.Retorno1
                lblTipoAgendamento.Caption = PL1.Retorno2
                txeData.SetFocus()

        End Select

        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' Picklist errors are reported here, and the hourglass left by cmdPlst_Click is reset.
    ''' </summary>
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        MousePointer = VBRUN.MousePointerConstants.vbDefault

    End Sub

    ''' <summary>
    ''' A user edit switches the toolbar to "00011"; during loads and clears lfLoading suppresses
    ''' this.
    ''' </summary>
    Private Sub txeData_Change() Handles txeData.Change

        If lfLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' Same guard and toolbar change as txeData_Change.
    ''' </summary>
    Private Sub txeHora_Change() Handles txeHora.Change

        If lfLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' Same guard and toolbar change, for the observation text.
    ''' </summary>
    Private Sub txObservacao_Change() Handles txObservacao.Change

        If lfLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("00011")

    End Sub

    ''' <summary>
    ''' Same guard and toolbar change; also reached when PL1_Change fills the code.
    ''' </summary>
    Private Sub txTipoAgendamento_Change() Handles txTipoAgendamento.Change

        If lfLoading Then
            Exit Sub
        End If

        CRTBAR1.CR_SetBarra("00011")

    End Sub
End Class
