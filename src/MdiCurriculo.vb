' Hosts the main MDI window: it sets up shared session objects at startup, lets the user pick the
' working company, and routes menu and toolbar commands to child forms. Each path that re-enables
' commands (company selection, manual unlock, re-login after an idle or schedule lock) calls
' sSetStatus(True) and then A_CCrl.CV_fVerificaAcesso, which can disable everything again. Lock
' and load state pass between Load, the menu handlers and QueryUnload through fModuloBloqueado,
' fErroCargaMDI, the Tag of mnuArqOpc(3) and the text of status panel 3. Toolbar buttons reuse the
' menu handlers by passing a menu index.
Partial Class MDICurriculo
    ''' <summary>
    ''' Set to True only by the manual lock in mnuArqOpc_Click. While it is True, QueryUnload
    ''' refuses to close the window.
    ''' </summary>
    Private fModuloBloqueado As Boolean
    ''' <summary>
    ''' True when MDIForm_Load fails and unloads the form, so QueryUnload skips the exit
    ''' confirmation.
    ''' </summary>
    Private fErroCargaMDI As Boolean


    ''' <summary>
    ''' Turns on or off the commands that need a selected company and an unlocked module. mnuArqOpc
    ''' items 0, 4 and 6 are not touched, so callers that lock the module disable those themselves.
    ''' </summary>
    Private Sub sSetStatus(ByVal pModo As Boolean)
        Dim nBotao As Short

        ' Errors are ignored, so a missing menu index or button does not stop the remaining items
        ' from being set.
        On Error Resume Next
        mnuArqOpc(2).Enabled = pModo
        mnuArqOpc(3).Enabled = pModo
        mnuArqOpc(5).Enabled = pModo
        mnuCadastros.Enabled = pModo
        mnuCurric.Enabled = pModo
        mnuImpressao.Enabled = pModo
        mnuImporta.Enabled = pModo

        ' Toolbar buttons are indexed from 1 here, so the loop runs from 1 through Count.
        For nBotao = 1 To Toolbar.Buttons.Count
            Toolbar.Buttons(nBotao).Enabled = pModo
        Next nBotao
    End Sub


    ''' <summary>
    ''' Splits the selected entry at its first hyphen into code and name: "12 - Norte" gives code
    ''' "12" and name "Norte". Session, registry, security and audit state change only if
    ''' CR_f77IniciaEmpresa accepts the company.
    ''' </summary>
    Private Sub cbEmpresa_Click() Handles cbEmpresa.Click
        ' The panel is cleared first, so it stays empty if the company fails to start.
        stBar.Panels(2).Text = ""
        cbEmpresa.ListIndex = cbEmpresa.SelectedIndex
        CR77LibLogin.HSIS.CodEmpresa = Trim(Microsoft.VisualBasic.Left(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") - 1))
        CR77LibLogin.HSIS.NomeEmpresa = Trim(Mid(cbEmpresa.Text, InStr(cbEmpresa.Text, "-") + 1))

        If CR77Lib.CR_f77IniciaEmpresa() Then
            stBar.Panels(2).Text = CR77LibLogin.HSIS.CodEmpresa & "-" & CR77LibLogin.HSIS.NomeEmpresa

            With CR77Lib.oRegistry
                ' Stores the chosen code under the current user's registry key as the last
                ' selection.
                .CR_HKEY = CRRegMgr80.crEnumTipoHKEY.CR_HKEY_CURRENT_USER
                .CR_PermanentKey = "SOFTWARE"
                .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
                Call .CR_GravaValor("UltimaSelecao", "Empresa", CR77LibLogin.HSIS.CodEmpresa)
            End With

            With CR77Lib.oModObj
                .CR_NroWSAtual = CR77LibLogin.HSIS.NroEstacao
                .CR_CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                ' The restriction type depends on the company, so it is worked out again on every
                ' switch.
                .CR_TipoRestricao = CR77Lib.oSegMgr.CR_TipoRestricao(CR77LibLogin.HSIS.CodEmpresa)
            End With

            CR77Lib.oAudit.CR_aCodEmpresa = CR77LibLogin.HSIS.CodEmpresa

            ' Everything is enabled first. CV_fVerificaAcesso then disables it again if the user
            ' has no access under the new company.
            Call sSetStatus(True)
            If Not A_CCrl.CV_fVerificaAcesso() Then
                Call sSetStatus(False)
            End If

            Call CR77Lib.fVerificaChaveCripto()
            ' The selector is hidden only after a successful start, so a rejected company leaves
            ' it open.
            picSelEmp.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Closes the selector without choosing a company. Only the EMPRESA button is re-enabled; other
    ''' commands keep whatever state sSetStatus last gave them.
    ''' </summary>
    Private Sub cmdFecha_Click() Handles cmdFecha.Click
        picSelEmp.Visible = False
        Toolbar.Buttons("EMPRESA").Enabled = True
    End Sub


    ''' <summary>
    ''' Startup runs as a chain: the factor manager, then the shared library, then the update check
    ''' and the user's company list. A failure at any step falls through to the end, where the form
    ''' unloads itself.
    ''' </summary>
    Private Sub MDIForm_Load() Handles MyBase.Load
        Dim nRet As Short
        Dim sOpcao As String

        CR77LibView.CR_s76SetMDI(Me)
        Me.WindowState = FormWindowState.Maximized
        fErroCargaMDI = False
        mnuArqOpc(4).Checked = CR77LibLogin.HSIS.MostraTituloTBar
        ' Commands stay disabled until a company is selected.
        Call sSetStatus(False)

        A_CCrl.oFator = New CRFatorMgr80.CRGerenciadorFatores
        With A_CCrl.oFator
            .CR_BDClasse = CR77LibLogin.HSIS.BDClasse
            .CR_BDConexao = CR77LibLogin.HSIS.BDConexao
            .CR_MostraTitulo = CR77LibLogin.HSIS.MostraTituloTBar
            If .CR_Inicializa() Then
                ' CShort turns True into -1 and False into 0.
                nRet = CShort(VisualBasic6_Support.App6.PrevInstance)
                If CR77Lib.CR_f77Inicializa(nRet, Command(), 0) Then
                    nRet = CR77Lib.CR_f77VerificaAtualizacao()
                    ' Only update results 0 and 1 let startup continue. For example, -1 or 2 leads
                    ' to the failure path below.
                    If Not (nRet < 0 Or nRet > 1) AndAlso CR77LibView.CR_f76CarregaEmpresasUsuario() Then
                        Call CR77Lib.fBuscaChaveClienteNaMitadex()
                        stBar.Panels(4).Text = "Versão: " & CR77Lib.gVersaoLicenca.Replace("777", "800")

                        sOpcao = ""
                        ' Button 99 is hidden when this module option returns "1". Surrounding
                        ' spaces in the option value are ignored.
                        Call CR77Lib.oFAD.CR_fGetOpcaoModulo(9, 26, sOpcao)
                        If sOpcao.Trim() = "1" Then
                            Toolbar_Button99.Visible = False
                        End If

                        VisualBasic6_Support.App6.HelpFile = CR77Lib.CR_f76SetCaminhoAjuda("CRCrl77.chm")
                        Call CR77Lib.setaHelpContextID(Me)

                        If CR77LibLogin.HSIS.CustomID = "CST0049" Then
                            mnuCadOpc(1).Visible = True
                        End If

                        fModuloBloqueado = False
                        stBar.Panels(3).Text = "ATIVO"
                        ' Tag "D" marks the module as unlocked, so the first click on mnuArqOpc(3)
                        ' locks it.
                        mnuArqOpc(3).Tag = "D"
                        A_CCrl.CV_colNroMatric = -1
                        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                        Me.Show(0, Nothing)
                        ' Returning here skips the failure handling below.
                        Exit Sub
                    End If
                End If
            End If
        End With

        ' Reached from any failed startup step. The flag lets QueryUnload close the window without
        ' asking for confirmation.
        fErroCargaMDI = True
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        VBLibrary.VB6Methods.Unload6(Me)
    End Sub


    Private Sub MDIForm_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
        ' A manually locked module cannot be closed until it is unlocked.
        If fModuloBloqueado Then
            VBLibrary.VB6Methods.MsgBox6("Desbloqueie o Módulo para encerrar!", MsgBoxStyle.Critical, "Aviso")
            Cancel = True
            Exit Sub
        End If

        If Not fErroCargaMDI Then
            ' A nonzero result from CR_f76ConfirmaEncerramento cancels the close.
            Cancel = CR77Lib.CR_f76ConfirmaEncerramento()
        End If
    End Sub


    Private Sub MDIForm_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        ' Errors are ignored, so each release step runs even if an earlier one fails.
        On Error Resume Next
        Call CR77Lib.CR_s77FechaCustomizacoes()
        A_CCrl.oFator = Nothing
        CR77LibLogin.HSIS.BDConexao = Nothing
    End Sub


    ''' <summary>
    ''' Index 0 opens the help file. Index 2 hides the company selector and shows session
    ''' information modally. Other indexes do nothing.
    ''' </summary>
    Private Sub mnuAjuOpc_Click(ByRef Index As Short)
        On Error Resume Next
        Select Case Index
            Case 0
                Call CR77LibHHelp.CR_s77ObtemAjuda(VisualBasic6_Support.App6.HelpFile)
            Case 2
                picSelEmp.Visible = False
                My.Forms.f77InfoSessao.Show(1, Nothing)
        End Select
    End Sub


    ''' <summary>
    ''' Index 0 opens company selection, 2 changes the password, 3 toggles the module lock, 4
    ''' toggles toolbar titles and 6 closes the window.
    ''' </summary>
    Private Sub mnuArqOpc_Click(ByRef Index As Short)
        Select Case Index
            Case 0
                ' Company selection is refused while any child form is open, so no child form
                ' stays open across a company change.
                If Not Me.ActiveForm Is Nothing Then
                    VBLibrary.VB6Methods.MsgBox6("Feche todas as telas para selecionar Empresa!", MsgBoxStyle.Critical, "Seleção")
                    Exit Sub
                End If
                picSelEmp.Visible = True
                Call sSetStatus(False)

            Case 2
                If CR77LibLogin.oLogin.CR_TrocaSenha(CR77LibLogin.HSIS.UsrNome) Then
                    ' Only a successful password change is audited.
                    Call CR77Lib.oAudit.CR_Registra("Troca de Senha")
                End If

            Case 3
                ' The Tag holds the lock state: "D" means unlocked and "B" means locked.
                If CR77LibView.FMDI.mnuArqOpc(3).Tag = "D" Then
                    If Not CR77LibView.FMDI.ActiveForm Is Nothing Then
                        VBLibrary.VB6Methods.MsgBox6("Feche todas as telas para bloquear o Módulo!", MsgBoxStyle.Critical, "Seleção")
                        Exit Sub
                    End If
                    Call sSetStatus(False)
                    ' After sSetStatus, the company, password and toolbar-title items are also
                    ' turned off. The lock item stays enabled as the way back.
                    CR77LibView.FMDI.mnuArqOpc(0).Enabled = False
                    CR77LibView.FMDI.mnuArqOpc(2).Enabled = False
                    CR77LibView.FMDI.mnuArqOpc(4).Enabled = False
                    CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
                    CR77LibView.FMDI.mnuArqOpc(3).Caption = "&Desbloqueia Módulo..."
                    CR77LibView.FMDI.mnuArqOpc(3).Tag = "B"
                    picSelEmp.Visible = False
                    Toolbar.Buttons("EMPRESA").Enabled = False
                    stBar.Panels(3).Text = "BLOQUEADO"
                    fModuloBloqueado = True
                Else
                    Dim oPerfil As CRLgnMgr80.CRPerfil
                    ' Unlocking requires a new login as the current user. A null profile or an
                    ' empty user ID leaves the module locked.
                    oPerfil = CR77LibLogin.oLogin.CR_LoginInterno(CR77LibLogin.HSIS.UsrNome)
                    If oPerfil Is Nothing OrElse oPerfil.CR_UserID = "" Then
                        Exit Sub
                    End If
                    ' Restores commands and then applies the access check again, in the same way
                    ' as company selection.
                    Call sSetStatus(True)
                    If Not A_CCrl.CV_fVerificaAcesso() Then
                        Call sSetStatus(False)
                    End If
                    CR77LibView.FMDI.mnuArqOpc(3).Caption = "&Bloqueia Módulo..."
                    CR77LibView.FMDI.mnuArqOpc(3).Tag = "D"
                    CR77LibView.FMDI.mnuArqOpc(0).Enabled = True
                    CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
                    CR77LibView.FMDI.mnuArqOpc(2).Enabled = True
                    CR77LibView.FMDI.mnuArqOpc(4).Enabled = True
                    fModuloBloqueado = False
                    stBar.Panels(3).Text = "ATIVO"
                End If

            Case 4
                ' The new check state is stored in the session value that MDIForm_Load reads.
                mnuArqOpc(4).Checked = Not mnuArqOpc(4).Checked
                CR77LibLogin.HSIS.MostraTituloTBar = mnuArqOpc(4).Checked

            Case 6
                VBLibrary.VB6Methods.Unload6(Me)
        End Select
    End Sub


    ''' <summary>
    ''' Errors here go to the shared error handler with a fixed context title, unlike the handlers
    ''' that ignore errors.
    ''' </summary>
    Private Sub mnuCadEntrAdmOpc_Click(ByRef Index As Short)
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case Index
            Case 0
                My.Forms.f77EntrAdmTpQuestao.Show(0, Nothing)
            Case 1
                My.Forms.f77EntrAdmGrpQuestao.Show(0, Nothing)
            Case 2
                My.Forms.f77EntrAdmQuestoes.Show(0, Nothing)
            Case 4
                My.Forms.f77EntrAdmFichaHeader.Show(0, Nothing)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

' The hourglass is reset here as well, because the jump skips the normal reset above.
TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Entrevista de Admissão")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub mnuCadOpc_Click(ByRef Index As Short)
        ' Errors are ignored, so a form that fails to open shows no message, and the cursor is
        ' still reset.
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        Select Case Index
            Case 0
                My.Forms.f77GrpFE.Show(0, Nothing)
            Case 1
                My.Forms.f77TipoAgendamento.Show(0, Nothing)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Index 0 sets candidate mode 0, and any other index sets mode 1; the check mark moves between
    ''' items 0 and 2 to match. The PESSOA button passes the current mode back in, so mode 1 arrives
    ''' as Index 1, lands in the Else branch and stays mode 1.
    ''' </summary>
    Private Sub mnuCurOpc_Click(ByRef Index As Short)
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        If Index = 0 Then
            A_CCrl.CV_colCandidato = 0
            mnuCurOpc(0).Checked = True
            mnuCurOpc(2).Checked = False
        Else
            A_CCrl.CV_colCandidato = 1
            mnuCurOpc(0).Checked = False
            mnuCurOpc(2).Checked = True
        End If
        ' Both mode items and the PESSOA button are disabled after the form is opened, so a second
        ' one cannot be started from here.
        mnuCurOpc(0).Enabled = False
        mnuCurOpc(2).Enabled = False
        Toolbar.Buttons("PESSOA").Enabled = False
        My.Forms.f77CurriculoNovo.Show(0, Nothing)
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub mnuImporOpc_Click(ByRef Index As Short)
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        If Index = 0 Then
            My.Forms.f76CargoParaSelecao.Show(0, Nothing)
        End If
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Index 0 opens the general import and index 1 the text import. The IMPORTA toolbar button
    ''' uses index 0.
    ''' </summary>
    Private Sub mnuImporOpcC_Click(ByRef Index As Short)
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case Index
            Case 0
                My.Forms.f76Importacao.Show(0, Nothing)
            Case 1
                My.Forms.f77ImportacaoTXT.Show(0, Nothing)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub mnuImprEntrAdmOpc_Click(ByRef Index As Short)
        On Error GoTo TrataErro

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Select Case Index
            Case 0
                My.Forms.f77EntrAdmFichaImp.Show(0, Nothing)
            Case 1
                My.Forms.f77EntrAdmFichaTabulacao.Show(0, Nothing)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Entrevista de Admissão")
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    Private Sub mnuImprOpc_Click(ByRef Index As Short)
        On Error Resume Next
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        ' Printing needs the print privilege. Without it, the handler returns with the cursor
        ' reset.
        If Not CR77Lib.CR_f76ChecaUsrPriv(A_CCrl.CV_sPrivilegioUsuario, CRSegMgr80.crEnumPrivilegios.CR_PrivImprimir, 0) Then
            Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Exit Sub
        End If

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        picSelEmp.Visible = False
        Select Case Index
            Case 0
                ' Print forms open modally, with style 1.
                My.Forms.f77CurriculoImprime.Show(1, Nothing)
            Case 1
                My.Forms.f77EstatisticasEscolaridade.Show(1, Nothing)
        End Select
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    End Sub


    ''' <summary>
    ''' Runs the idle and schedule lock. While the module is unlocked, it measures idle time and
    ''' locks the module when the limit is reached. For users of nonzero level under a schedule
    ''' restriction, it also locks when CR_f77VerificaRestrHorario reports a restricted time. It
    ''' then runs the re-login step that unlocks the module.
    ''' </summary>
    Private Sub Timer1_Timer() Handles Timer1.Timer
        Dim lii As LASTINPUTINFO
        Dim nSegInativo As Short
        Dim frm As VBLibrary.VB6Form

        ' cbSize must be filled in before GetLastInputInfo, as Win32 requires for this structure.
        lii.cbSize = VBLibrary.VB6Methods.Len6(lii)
        Call CR77LibWAPI.GetLastInputInfo(lii)
        ' Idle seconds are rounded milliseconds since the last input, for example 125400 ms gives
        ' 125. The value is capped at 32767 seconds so that it fits in a Short.
        nSegInativo = CShort(FormatNumber(Math.Min(32767.0, (CR77LibWAPI.GetTickCount() - lii.dwTime) / 1000), 0))

        If Not CR77Lib.I_ModBloqInatRestAcesso Then
            ' While unlocked, the current idle reading is saved. The re-login test below compares
            ' against it.
            CR77Lib.I_TempoAnterior = nSegInativo

            If CR77Lib.I_RestricaoHorario = 1 And CR77LibLogin.HSIS.UsrNivel <> 0 Then
                If Not CR77Lib.oModObj.CR_f77VerificaRestrHorario(CR77LibLogin.HSIS.UsrNome, CR77Lib.I_ProcGeracaoAtivo) Then
                    ' The limit is in minutes: a value of 5 locks at 300 idle seconds or more.
                    ' Zero or a negative value turns off the idle lock.
                    If CR77Lib.I_TempoMaxInatividade <= 0 OrElse nSegInativo < CR77Lib.I_TempoMaxInatividade * 60 Then
                        Exit Sub
                    End If
                    Call CR77Lib.oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
                Else
                    Call CR77Lib.oAudit.CR_Registra("Módulo bloqueado por entrada em horário restrito")
                End If
            Else
                If CR77Lib.I_TempoMaxInatividade <= 0 OrElse nSegInativo < CR77Lib.I_TempoMaxInatividade * 60 Then
                    Exit Sub
                End If
                Call CR77Lib.oAudit.CR_Registra("Módulo bloqueado por limite do tempo de inatividade")
            End If

            CR77LibView.FMDI.Timer1.Interval = 1000
            CR77Lib.I_ModBloqInatRestAcesso = True
            Call sSetStatus(False)
            CR77LibView.FMDI.mnuArqOpc(0).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(2).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(3).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(4).Enabled = False
            CR77LibView.FMDI.mnuArqOpc(6).Enabled = False
            picSelEmp.Visible = False
            Toolbar.Buttons("EMPRESA").Enabled = False
            stBar.Panels(3).Text = "BLOQUEADO"

            ' Every visible form other than this MDI window is disabled, so open child forms
            ' cannot be used while the module is locked.
            For Each frm In VisualBasic6_Support.Forms6
                If frm.Visible And frm.Name <> Me.Name Then
                    frm.Enabled = False
                End If
            Next frm
        End If

        ' This step is skipped only while I_ProcGeracaoAtivo is positive and idle time has not
        ' dropped below I_TempoAnterior. Otherwise CR_LoginInternoFlexivel is called.
        If Not (CR77Lib.I_ProcGeracaoAtivo > 0 And nSegInativo >= CR77Lib.I_TempoAnterior) Then
            Dim oPerfil As CRLgnMgr80.CRPerfil
            ' The returned profile replaces the session user, level and privileges, and sets the
            ' audit user ID in upper case.
            oPerfil = CR77LibLogin.oLogin.CR_LoginInternoFlexivel(CR77LibLogin.HSIS.UsrNome)
            If Not oPerfil Is Nothing AndAlso oPerfil.CR_UserID <> "" Then
                CR77LibLogin.HSIS.UsrNivel = oPerfil.CR_UserNivel
                CR77LibLogin.HSIS.UsrNome = oPerfil.CR_UserID
                CR77LibLogin.HSIS.UsrNomeNivel = oPerfil.CR_UserNomeNivel
                CR77LibLogin.HSIS.UsrPrivilegioNivel = oPerfil.CR_UserPrivilegioNivel
                CR77Lib.oAudit.CR_aUserID = UCase(CR77LibLogin.HSIS.UsrNome)

                Call sSetStatus(True)
                If Not A_CCrl.CV_fVerificaAcesso() Then
                    Call sSetStatus(False)
                End If

                CR77LibView.FMDI.mnuArqOpc(0).Enabled = True
                CR77LibView.FMDI.mnuArqOpc(3).Enabled = True
                CR77LibView.FMDI.mnuArqOpc(2).Enabled = True
                CR77LibView.FMDI.mnuArqOpc(4).Enabled = True
                CR77LibView.FMDI.mnuArqOpc(6).Enabled = True
                stBar.Panels(3).Text = "ATIVO"

                ' Every disabled form is re-enabled, including any that were disabled for reasons
                ' other than the lock.
                For Each frm In VisualBasic6_Support.Forms6
                    If Not frm.Enabled Then
                        frm.Enabled = True
                    End If
                Next frm

                CR77Lib.I_ModBloqInatRestAcesso = False
                CR77LibView.FMDI.Timer1.Interval = 1000
                CR77Lib.I_TempoAnterior = nSegInativo
                Call CR77Lib.oAudit.CR_Registra("Módulo desbloqueado")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Toolbar keys call the menu handlers, so each button follows the same rules as its menu item.
    ''' </summary>
    Private Sub Toolbar_ButtonClick(ByVal Button As VBLibrary.VB6Button) Handles Toolbar.ButtonClick
        Select Case Button.Key
            Case "SAI"
                Call mnuArqOpc_Click(6)
            Case "EMPRESA"
                Call mnuArqOpc_Click(0)
            Case "CALENDAR"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                CR77Lib.I_dArgRet = CR77Lib.oCalend.CR_GetData("")
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "CALC"
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
                ' The calculator starts only if CR_f76Executando does not find one already
                ' running.
                If Not CR77LibWAPI.CR_f76Executando("Calculadora") Then
                    Shell("calc.exe", AppWinStyle.NormalFocus)
                End If
                Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
            Case "AJUDA"
                Call mnuAjuOpc_Click(0)
            Case "PESSOA"
                Call mnuCurOpc_Click(A_CCrl.CV_colCandidato)
            Case "IMPRIME"
                Call mnuImprOpc_Click(0)
            Case "IMPORTA"
                Call mnuImporOpcC_Click(0)
            Case "GRAVATELA"
                Call CR77LibView.sAbreGravador()
        End Select
    End Sub


    ''' <summary>
    ''' Keeps CR77LibView.FMDINroTela up to date as the window moves or is resized.
    ''' </summary>
    Private Sub MDICurriculo_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        GetPosMonitor()
    End Sub


    Private Sub MDICurriculo_Resize() Handles MyBase.Resize
        GetPosMonitor()
        CR77LibView.CR_s76SetaImgFundo(CR77LibLogin.HSIS.CustomID)
    End Sub


    ''' <summary>
    ''' Sets FMDINroTela to 1 when there are at least two screens and the window's horizontal center
    ''' lies past the width of the first screen; otherwise it sets 0. For example, with a first
    ''' screen 1920 wide, X 1500 and width 1000 give 1500 + 500 = 2000, so the result is 1. Screens
    ''' placed left of the first one give 0.
    ''' </summary>
    Private Sub GetPosMonitor()
        If Screen.AllScreens.Count() >= 2 Then
            If Me.Location.X + Me.Size.Width \ 2 > Screen.AllScreens(0).Bounds.Width Then
                CR77LibView.FMDINroTela = 1
                Exit Sub
            End If
            CR77LibView.FMDINroTela = 0
            Exit Sub
        End If
        CR77LibView.FMDINroTela = 0
    End Sub
End Class
