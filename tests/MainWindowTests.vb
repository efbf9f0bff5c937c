''' <summary>The main window's own jobs (Arquivo, toolbar, timer, Ajuda), run through MDICurriculo.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this constructor puts each test on the pt-BR
    ''' culture. The program's formatting and its CDate and decimal parsing read the current
    ''' thread's culture.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
    End Sub

    ''' <summary>Makes the program's last seen input (CR77LibWAPI) lie this many milliseconds back.</summary>
    Private Shared Sub UltimaEntradaHa(milissegundos As Integer)
        Dim lii As New LASTINPUTINFO
        CR77LibWAPI.GetLastInputInfo(lii)
        ' Reflection overwrites the private shared field mUltimaEntrada with the current tick
        ' count minus the given span. For example, 120000 leaves it holding a tick two minutes in
        ' the past, and the idle timer then measures inactivity from that tick.
        GetType(CR77LibWAPI).GetField("mUltimaEntrada", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, CR77LibWAPI.GetTickCount() - milissegundos)
    End Sub

    ''' <summary>
    ''' True when at least one audit row has this exact user and description. Nothing in this file
    ''' clears SIS_AUDITORIA, so a matching row left by an earlier run also counts.
    ''' </summary>
    Private Shared Function Auditado(usuario As String, texto As String) As Boolean
        Return CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_AUDITORIA WHERE CodUsuario = '" & usuario & "' AND Descricao = '" & texto & "'")) > 0
    End Function

    ''' <summary>
    ''' Deletes the user before inserting it, so repeated runs start from one known row. The
    ''' password is stored as SHA2(senha, 256), the same form the password-change test compares
    ''' against.
    ''' </summary>
    Private Shared Sub CriaUsuario(codigo As String, senha As String, nivel As Integer)
        Sessao.Executa("DELETE FROM SIS_USUARIO WHERE Codigo = '" & codigo & "'")
        Sessao.Executa("INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Nivel, NomeNivel, PrivilegioNivel, Situacao) VALUES ('" & codigo & "', 'Teste', SHA2('" & senha & "', 256), " & nivel & ", 'Teste', 'SSSS', 0)")
        Sessao.Executa("DELETE FROM SIS_USUARIO_EMPRESA WHERE CodUsuario = '" & codigo & "'")
        ' Ties the user to company 01 with TipoRestricao 0, so the company choice at login has
        ' that company to offer.
        Sessao.Executa("INSERT INTO SIS_USUARIO_EMPRESA (CodUsuario, CodEmpresa, TipoRestricao) VALUES ('" & codigo & "', '01', 0)")
    End Sub

    <Fact>
    Public Sub ChoosingTheCompany_StartsIt_EnablesMenus_AndIsReadBackAtTheNextStart()
        Using ui As New UiDriver()
            ' Inicia logs in through the window and returns the MDI form once the company is
            ' chosen. Panel 2 of the status bar shows code and name joined by a hyphen.
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Assert.Equal("01-Empresa Teste", mdi.stBar.Panels(2).Text)
            Assert.Equal("01", CR77LibLogin.HSIS.CodEmpresa)
            Assert.Equal("01", CR77Lib.P_EmpCargo)
            Assert.True(mdi.mnuCurric.Enabled)
            Assert.False(mdi.picSelEmp.Visible)
            Sessao.Encerra(ui, mdi)

            ' The next start chooses the same company again.
            CR77LibLogin.HSIS.BDConexao = New ADODB.Connection
            ' Encerra ran just before, so the default instance returned here is expected to be a
            ' fresh form whose start-up runs again on Show.
            mdi = Curric.My.MyProject.Forms.MDICurriculo
            mdi.Show()
            ' DoEvents lets the form's load-time handlers run, including the company read-back,
            ' before the status bar is checked.
            Application.DoEvents()
            Assert.Equal("01-Empresa Teste", mdi.stBar.Panels(2).Text)
            Assert.True(mdi.mnuCurric.Enabled)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub RestrictedUser_SeesTheMenusItsPrivilegesDenyDisabled()
        ' Level 1, unlike ADMIN's level 0, so the per-resource rows below decide the menus instead
        ' of an administrator default.
        CriaUsuario("RESTRITO", "r1", 1)
        ' Clears module 10's resources so that only the sixteen codes inserted next exist for the
        ' privilege lookup.
        Sessao.Executa("DELETE FROM SIS_RECURSO WHERE NroModulo = 10")
        For Each r In {"CADASTRO", "CURSFORESC", "ACSAGENDAM", "ENTRADMCAD", "ENTATIPQST", "ENTAGRPQST", "ENTACADQST", "ENTAMONTFI", "MANUT", "IMPRIME", "RELAT", "ESTATESC", "ENTRADM", "IMPORT", "MAPCARGO", "IMPORTA"}
            Sessao.Executa("INSERT INTO SIS_RECURSO (NroModulo, CodRecurso) VALUES (10, '" & r & "')")
        Next
        ' Résumé maintenance and the job-code mapping denied, statistics not executable; everything
        ' else from the level.
        Sessao.Executa("INSERT INTO SIS_USUARIO_RECURSO (CodUsuario, NroModulo, CodRecurso, Privilegio) VALUES ('RESTRITO', 10, 'MANUT', 'SNNN'), ('RESTRITO', 10, 'ESTATESC', 'NNNN'), ('RESTRITO', 10, 'MAPCARGO', 'SNNN')")
        ' The Finally removes the module-10 resources even when an assertion fails, so later tests
        ' see the module with none.
        Try
            Using ui As New UiDriver()
                Dim mdi = Sessao.Inicia(ui, "RESTRITO", "r1")
                Assert.False(mdi.mnuCurric.Enabled)
                Assert.False(mdi.mnuCadastros.Enabled)
                Assert.False(mdi.Toolbar.Buttons("PESSOA").Enabled)
                Assert.False(mdi.mnuImprOpc_001.Enabled)
                Assert.True(mdi.mnuImprOpc_000.Enabled)
                ' The import menu stays enabled while only its first option is off, so a denial is
                ' applied per option rather than to the whole menu.
                Assert.True(mdi.mnuImporta.Enabled)
                Assert.False(mdi.mnuImporOpc_000.Enabled)
                Assert.True(mdi.mnuImporOpc_002.Enabled)
                Sessao.Encerra(ui, mdi)
            End Using
        Finally
            Sessao.Executa("DELETE FROM SIS_RECURSO WHERE NroModulo = 10")
        End Try
    End Sub

    <Fact>
    Public Sub CompanyChoice_IsRefusedWhileAChildWindowIsOpen()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Opens the first Cadastros option as an MDI child. Espera then polls until a form is
            ' active, because the child opens asynchronously.
            mdi.mnuCadOpc(0).PerformClick()
            Assert.True(Sessao.Espera(Function() mdi.ActiveForm IsNot Nothing))
            ' Answers the refusal message the program raises when the company choice is attempted
            ' with a child open.
            ui.RespostaMensagem = "OK"
            mdi.mnuArqOpc(0).PerformClick()
            Application.DoEvents()
            ' Assert.Contains on a collection needs an element equal to "Seleção", so the refusal
            ' must be recorded under exactly that text.
            Assert.Contains("Seleção", ui.Mensagens)
            Assert.False(mdi.picSelEmp.Visible)
            Assert.True(mdi.mnuCurric.Enabled)
            ' The child is closed before Encerra so the shutdown does not meet an open window.
            mdi.ActiveForm.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub ChangePassword_UpdatesTheUsersTable_AndAudits()
        CriaUsuario("TROCA", "velha", 0)
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "TROCA", "velha")
            ' The handler runs when frmTrocaSenha opens and fills the old password, the new one
            ' and its confirmation before pressing OK. The password change therefore completes
            ' inside the PerformClick below.
            ui.Responde("frmTrocaSenha", Sub(f)
                                             UiDriver.Campo(f, "txtSenha").Text = "velha"
                                             UiDriver.Campo(f, "txtNovaSenha").Text = "nova"
                                             UiDriver.Campo(f, "txtConfirmacao").Text = "nova"
                                             UiDriver.Clica(f, "cmdOK")
                                         End Sub)
            mdi.mnuArqOpc(2).PerformClick()
            ' The stored hash must now equal SHA2 of the new password. The old one is gone because
            ' CriaUsuario created exactly one row for this code.
            Assert.Equal(1, CInt(Sessao.Valor("SELECT COUNT(*) FROM SIS_USUARIO WHERE Codigo = 'TROCA' AND Senha = SHA2('nova', 256)")))
            Assert.True(Auditado("TROCA", "Troca de Senha"))
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub LockModule_RefusesExit_AndAWrongPasswordOnUnlock()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Arquivo option 3 both locks and unlocks. This first click locks, panel 3 reads
            ' BLOQUEADO, and the main menus are disabled.
            mdi.mnuArqOpc(3).PerformClick()
            Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)
            Assert.False(mdi.mnuCurric.Enabled)
            Assert.False(mdi.mnuCadastros.Enabled)

            ui.RespostaMensagem = "OK"
            ' Option 6 is the exit, and while locked it is refused: the message is answered OK and
            ' the window stays visible.
            mdi.mnuArqOpc(6).PerformClick()
            Application.DoEvents()
            Assert.True(mdi.Visible)

            ' Unlocking goes through frmLogin. A wrong password leaves the module locked, and only
            ' the correct one at the next click restores ATIVO and the menus.
            ui.Responde("frmLogin", UiDriver.Login("ADMIN", "errada"))
            mdi.mnuArqOpc(3).PerformClick()
            Assert.Equal("BLOQUEADO", mdi.stBar.Panels(3).Text)

            ui.Responde("frmLogin", UiDriver.Login("ADMIN", "admin"))
            mdi.mnuArqOpc(3).PerformClick()
            Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
            Assert.True(mdi.mnuCurric.Enabled)
            Assert.True(mdi.mnuCadastros.Enabled)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarTitles_ToggleTheSessionPreference()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' The current value is read rather than assumed, so the test holds whichever state the
            ' session starts in. One click must invert both the session flag and the menu check.
            Dim antes = CR77LibLogin.HSIS.MostraTituloTBar
            mdi.mnuArqOpc(4).PerformClick()
            Assert.Equal(Not antes, CR77LibLogin.HSIS.MostraTituloTBar)
            Assert.Equal(Not antes, mdi.mnuArqOpc(4).Checked)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub IdleLock_FiresPastTheLimit_AndTheNextLoginUnlocks()
        Sessao.Executa("DELETE FROM SIS_OPCAO_MODULO WHERE NroModulo = 10")
        ' Option 1 of module 10 holds the inactivity limit. The value '1' becomes
        ' CR77Lib.I_TempoMaxInatividade once the session starts.
        Sessao.Executa("INSERT INTO SIS_OPCAO_MODULO (NroModulo, NroOpcao, Valor) VALUES (10, 1, '1')")
        Try
            Using ui As New UiDriver()
                Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
                Assert.Equal(1, CR77Lib.I_TempoMaxInatividade)
                ' The last input the program saw was two minutes ago.
                UltimaEntradaHa(120000)

                ' Waiting for the unlock audit covers the whole round trip from timer lock to
                ' re-login. The lock audit is checked afterwards because it was written first.
                Assert.True(Sessao.Espera(Function() Auditado("ADMIN", "Módulo desbloqueado")))
                Assert.True(Auditado("ADMIN", "Módulo bloqueado por limite do tempo de inatividade"))
                Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
                Sessao.Encerra(ui, mdi)
            End Using
        Finally
            ' The limit row is removed even on failure. The no-limit test relies on module 10
            ' having no option rows.
            Sessao.Executa("DELETE FROM SIS_OPCAO_MODULO WHERE NroModulo = 10")
        End Try
    End Sub

    <Fact>
    Public Sub IdleTimer_AfterANightWithoutInput_KeepsTheModuleRunning()
        Sessao.Executa("DELETE FROM SIS_OPCAO_MODULO WHERE NroModulo = 10")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Ten hours without input, with no inactivity limit set.
            UltimaEntradaHa(36000000)
            UiDriver.Clique(mdi, "Timer1_Timer")
            ' With no limit row, no amount of idle time locks the module.
            Assert.Equal("ATIVO", mdi.stBar.Panels(3).Text)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub Calendar_ReturnsThePickedDate()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ui.Responde("frmCalendario", Sub(f)
                                             ' The picker's value is set and OK pressed inside the
                                             ' handler. The calendar returns its pick through the
                                             ' shared CR77Lib.I_dArgRet, which is read right after
                                             ' toolbar button 4.
                                             CType(UiDriver.Campo(f, "mcData"), DateTimePicker).Value = #6/15/2025#
                                             UiDriver.Clica(f, "cmdOK")
                                         End Sub)
            mdi.Toolbar_Button4.PerformClick()
            Assert.Equal(#6/15/2025#, CDate(CR77Lib.I_dArgRet))
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    Private Shared Function ProgramaRodando(nome As String) As Integer
        ' Each process on a /proc file system has a directory named by its id, holding a cmdline
        ' file. The first directory whose command line contains the name gives the id.
        For Each d In IO.Directory.GetDirectories("/proc")
            Try
                ' Unreadable entries, and directories whose name is not a number (which make CInt
                ' throw), are skipped by the empty Catch. 0 means no match.
                If IO.File.ReadAllText(d & "/cmdline").Contains(nome) Then Return CInt(IO.Path.GetFileName(d))
            Catch
            End Try
        Next
        Return 0
    End Function

    <Fact>
    Public Sub CalculatorAndRecorder_StartTheirPrograms()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Toolbar buttons 5 and 99 each start an external program. Espera then polls until a
            ' process with that name appears.
            mdi.Toolbar_Button5.PerformClick()
            mdi.Toolbar_Button99.PerformClick()
            Try
                Assert.True(Sessao.Espera(Function() ProgramaRodando("calc.exe") <> 0))
                Assert.True(Sessao.Espera(Function() ProgramaRodando("GravadorTela.exe") <> 0))
            Finally
                ' The Finally kills both programs even when an assertion fails, so neither
                ' outlives the test.
                For Each p In {"calc.exe", "GravadorTela.exe"}
                    If ProgramaRodando(p) <> 0 Then Process.GetProcessById(ProgramaRodando(p)).Kill()
                Next
            End Try
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub Help_OpensTheHelpFileInTheViewer()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuAjuOpc(0).PerformClick()
            ' The help viewer is found by its form Name among the open forms. It is a plain form
            ' whose text box is expected to name the help file.
            Dim visor = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Name = "frmAjuda")
            Assert.NotNull(visor)
            Assert.Contains("CRCrl77.chm", UiDriver.Campo(visor, "txtAjuda").Text)
            visor.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheSession()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim textos As New List(Of String)
            ' The four labels are searched recursively and their texts copied inside the handler,
            ' before OK closes the dialog. Nothing can be read from it after mnuAjuOpc(2) returns.
            ui.Responde("f77InfoSessao", Sub(f)
                                             textos.AddRange(f.Controls.Find("lblUsuario", True).Concat(f.Controls.Find("lblEmpresa", True)).Concat(f.Controls.Find("lblDSN", True)).Concat(f.Controls.Find("lblVersao", True)).Select(Function(c) c.Text))
                                             UiDriver.Clica(f, "cmdOK")
                                         End Sub)
            mdi.mnuAjuOpc(2).PerformClick()
            Assert.Contains("Usuário: ADMIN (nível 0 - Administrador)", textos)
            Assert.Contains("Empresa: 01 - Empresa Teste", textos)
            Assert.Contains("Fonte de dados: CURRIC", textos)
            ' The expected lines show the session's user with level and level name, the company
            ' code and name, the data source, and the version.
            Assert.Contains("Versão: 800.01", textos)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

End Class
