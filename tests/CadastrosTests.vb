''' <summary>
''' The Cadastros menu: school-course groups (f77GrpFE), the courses of a group (f77GrpCursosFE,
''' from the group's button), the group print (f77GruposFEImprime) and the scheduling types of
''' CST0049 (f77TipoAgendamento), each driven through its toolbar as a user does. Rows of these
''' tests: groups 906x, level and courses "T6...", branch 961 of company 01.
''' </summary>
Public Class CadastrosTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this setup runs before every test. It clears
    ''' rows left by earlier runs and makes sure the level, the state and the branch the tests rely
    ''' on exist.
    ''' </summary>
    Public Sub New()
        ' Every test runs under pt-BR culture, so the forms format and parse numbers and text the
        ' same way on any machine.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' The courses of groups 906x are removed before the groups themselves, so no course row is
        ' left pointing at a deleted group.
        Sessao.Executa("DELETE FROM CRL_GRUPO_CURSO_FE WHERE cfeCodGrupoFE LIKE '906%'")
        Sessao.Executa("DELETE FROM CRL_GRUPO_FE WHERE gcfCodGrupo LIKE '906%'")
        Sessao.Executa("DELETE FROM CST_TIPO_AGENDAMENTO WHERE NroFilial = 961")
        ' REPLACE INTO inserts the row, or overwrites it if it already exists. Level T61 is what
        ' IncluiGrupo picks from the pick list, and state SP is the known state used by the course
        ' test.
        Sessao.Executa("REPLACE INTO NIVELCUR (cadCodDetAssunto, cadDenominacao) VALUES ('T61', 'Nível T6')")
        Sessao.Executa("REPLACE INTO ESTADO (cadCodDetAssunto, cadDenominacao) VALUES ('SP', 'São Paulo')")
        ' This branch appears in the f77TipoAgendamento combo as "961 - Filial T6", the exact text
        ' AbreTipos selects.
        Sessao.Executa("REPLACE INTO FILIAL (filCodEmpresa, filNroFilial, filNome) VALUES ('01', 961, 'Filial T6')")
    End Sub

    ' Toolbar buttons (CRToolBar80): 3 Incluir, 4 Alterar, 5 Excluir, 6 Salvar, 7 Cancelar, 9 Imprimir.
    Private Shared Sub Botao(barra As CRToolBar80.CRTBAR, n As Integer)
        ' DoEvents lets the handlers and redraws queued by the click run before the test reads the
        ' form.
        barra.CR_ClicaBotao(n)
        Application.DoEvents()
    End Sub

    ''' <summary>Runs a private event handler of a form, as the control's event would.</summary>
    Private Shared Sub Dispara(f As Object, handler As String)
        ' The handler is named by string, so a renamed handler fails only here, at run time.
        UiDriver.Clique(f, handler)
        Application.DoEvents()
    End Sub

    ''' <summary>Column 0 and 1 of every filled row of a grid, "code - name".</summary>
    Private Shared Function Linhas(g As VBLibrary.VB6MSFlexGrid) As List(Of String)
        ' Row 0 is the header and is skipped, and rows with an empty first column are left out.
        ' For example, a row with "9061" and "Engenharias T6" gives "9061 - Engenharias T6". The
        ' grid's Row and Col are left on the last cell read.
        Dim itens As New List(Of String)
        For r = 1 To g.Rows - 1
            g.Row = r
            g.Col = 0
            Dim cod = g.Text
            If cod = "" Then Continue For
            g.Col = 1
            itens.Add(cod & " - " & g.Text)
        Next
        Return itens
    End Function

    ''' <summary>Clicks the grid row whose first column is cod (Row moved there, then the Click handler).</summary>
    Private Shared Sub ClicaLinha(f As Object, g As VBLibrary.VB6MSFlexGrid, handler As String, cod As String)
        ' Col is set to 0 first so that g.Text reads the code column. The lambda moves Row as it
        ' searches, and First throws if no row matches, which fails the test.
        g.Col = 0
        g.Row = Enumerable.Range(1, g.Rows - 1).First(Function(r)
                                                          g.Row = r
                                                          Return g.Text = cod
                                                      End Function)
        Dispara(f, handler)
    End Sub

    ''' <summary>
    ''' The argument is the table name plus its WHERE clause, appended after "SELECT COUNT(*) FROM".
    ''' </summary>
    Private Shared Function Conta(sql As String) As Integer
        Return CInt(Sessao.Valor("SELECT COUNT(*) FROM " & sql))
    End Function

    ''' <summary>
    ''' The description must match exactly, and only existence is checked. An older matching audit
    ''' row would therefore also count.
    ''' </summary>
    Private Shared Function Auditado(texto As String) As Boolean
        Return Conta("SIS_AUDITORIA WHERE CodUsuario = 'ADMIN' AND Descricao = '" & texto & "'") > 0
    End Function

    ''' <summary>Cadastros > Cursos Formação Escolar.</summary>
    Private Shared Function AbreGrupos(mdi As Curric.MDICurriculo) As Curric.f77GrpFE
        ' Menu item 0 of Cadastros opens the groups form, and the default instance from My.Forms
        ' is returned for the test to drive.
        mdi.mnuCadOpc(0).PerformClick()
        Application.DoEvents()
        Return Curric.My.MyProject.Forms.f77GrpFE
    End Function

    ''' <summary>Incluir, code and name typed, level picked from the NIVELCUR pick list, Salvar.</summary>
    Private Shared Sub IncluiGrupo(ui As UiDriver, f As Curric.f77GrpFE, cod As String, nome As String)
        ' The flow is Incluir (3), then code and name typed, then level chosen, then Salvar (6),
        ' then Cancelar (7).
        Botao(f.CRTBAR1, 3)
        f.txCodigo.Text = cod
        f.txDenominacao.Text = nome
        ' The pick list is modal, so its answer is registered before the button that opens it is
        ' clicked. Otherwise PerformClick would block until the list closed.
        ui.Responde("frmPickList", Sub(p)
                                       UiDriver.Campo(p, "txtProcura").Text = "T61"
                                       UiDriver.Clica(p, "cmdOK")
                                   End Sub)
        f.cmdPList_000.PerformClick()
        Application.DoEvents()
        Botao(f.CRTBAR1, 6)
        ' After a save the form is ready for the next group; Cancelar ends and lists the groups.
        Assert.Equal("Inclusão", f.frEdicao.Caption)
        Botao(f.CRTBAR1, 7)
    End Sub

    ''' <summary>
    ''' A single group is added, edited and deleted, and each step is checked in the grid, in
    ''' CRL_GRUPO_FE and in the audit table.
    ''' </summary>
    <Fact>
    Public Sub Group_AddedEditedAndDeleted_ShowsInTheGrid()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Try
                Dim f = AbreGrupos(mdi)

                IncluiGrupo(ui, f, "9061", "Engenharias T6")
                Assert.Contains("9061 - Engenharias T6", Linhas(f.Grid1))
                Assert.Equal(1, Conta("CRL_GRUPO_FE WHERE gcfCodGrupo = '9061' AND gcfCodNivel = 'T61'"))
                Assert.True(Auditado("GruposCurso/Inclui/Código: 9061"))
                ' After Cancelar the grid is usable again for selecting rows.
                Assert.True(f.Grid1.Enabled)

                ' Selecting the row first makes Alterar load this group into the edit fields.
                ClicaLinha(f, f.Grid1, "Grid1_Click", "9061")
                Botao(f.CRTBAR1, 4)
                Assert.Equal("Engenharias T6", f.txDenominacao.Text)
                f.txDenominacao.Text = "Engenharias e Afins T6"
                Botao(f.CRTBAR1, 6)
                Botao(f.CRTBAR1, 7)
                Assert.Contains("9061 - Engenharias e Afins T6", Linhas(f.Grid1))
                Assert.Equal("Engenharias e Afins T6", Sessao.Valor("SELECT gcfDenominacao FROM CRL_GRUPO_FE WHERE gcfCodGrupo = '9061'"))
                Assert.True(Auditado("GruposCurso/Edita/Código: 9061"))

                ClicaLinha(f, f.Grid1, "Grid1_Click", "9061")
                ' "Yes" answers the delete confirmation. Mensagens records the caption of each
                ' message shown, so exactly one box must appear.
                ui.RespostaMensagem = "Yes"
                Botao(f.CRTBAR1, 5)
                Assert.Equal({"Exclusão de Grupo de Cursos"}, ui.Mensagens)
                ' The trailing space keeps a longer code such as 90610 from matching.
                Assert.DoesNotContain(Linhas(f.Grid1), Function(l) l.StartsWith("9061 "))
                Assert.Equal(0, Conta("CRL_GRUPO_FE WHERE gcfCodGrupo = '9061'"))
                Assert.True(Auditado("GruposCurso/Exclui/Código: 9061"))
            Finally
                ' Fecha runs in Finally, so windows are closed and the session ends even when an
                ' assert fails.
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A name of only blanks and a non-numeric code are each refused with a "Crítica" box, and
    ''' nothing is saved until the code is corrected.
    ''' </summary>
    <Fact>
    Public Sub Group_RequiredName_AndANonNumericCode_AreRefused_ThenTheCorrectedGroupSaves()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Try
                Dim f = AbreGrupos(mdi)
                ' "OK" answers the refusal messages.
                ui.RespostaMensagem = "OK"
                Botao(f.CRTBAR1, 3)
                f.txCodigo.Text = "9062"
                f.txDenominacao.Text = "  "
                Botao(f.CRTBAR1, 6)
                Assert.Equal({"Crítica"}, ui.Mensagens)
                f.txCodigo.Text = "T6X"
                f.txDenominacao.Text = "Grupo T6"
                Botao(f.CRTBAR1, 6)
                Assert.Equal({"Crítica", "Crítica"}, ui.Mensagens)
                Assert.Equal(0, Conta("CRL_GRUPO_FE WHERE gcfCodGrupo IN ('9062', 'T6X')"))
                ' A refused save leaves Salvar usable: the corrected code is saved.
                Assert.True(f.CRTBAR1.CR_BotaoAtivo(6))
                f.txCodigo.Text = "9062"
                Botao(f.CRTBAR1, 6)
                ' The corrected save keeps the name "Grupo T6" typed before the second refusal.
                Assert.Equal(1, Conta("CRL_GRUPO_FE WHERE gcfCodGrupo = '9062'"))
                Botao(f.CRTBAR1, 7)
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The course is added through the modal courses form, and a group that has a course then
    ''' cannot be deleted.
    ''' </summary>
    <Fact>
    Public Sub Course_AddedToAGroup_ThenDeletingTheGroupIsRefused()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Try
                Dim f = AbreGrupos(mdi)
                IncluiGrupo(ui, f, "9063", "Saúde T6")
                ClicaLinha(f, f.Grid1, "Grid1_Click", "9063")

                ' "Cursos Formação Escolar Vinculados" opens the group's courses modally.
                Dim cursos As List(Of String) = Nothing
                Dim grupo = ""
                ' The responder may run again while the courses form is still open. The flag makes
                ' it act only once, and cursos and grupo carry its findings back to the asserts.
                Dim feito = False
                ui.Responde("f77GrpCursosFE", Sub(c)
                                                  If feito Then Exit Sub
                                                  feito = True
                                                  Dim g = CType(c, Curric.f77GrpCursosFE)
                                                  grupo = g.stBar.Panels(1).Text
                                                  Botao(g.CRTBAR1, 3)
                                                  g.txCodSubGrupo.Text = "T6C"
                                                  g.txDenominacao.Text = "Enfermagem"
                                                  g.txInstituicao.Text = "Universidade T6"
                                                  g.opTpInstit(0).Value = True
                                                  g.txMunic.Text = "Campinas"
                                                  g.txUF.Text = "SP"
                                                  Botao(g.CRTBAR1, 6)
                                                  cursos = Linhas(g.Grid1)
                                                  ' BeginInvoke closes the form after this callback
                                                  ' returns rather than inside it.
                                                  g.BeginInvoke(New MethodInvoker(AddressOf g.Close))
                                              End Sub)
                ' PerformClick returns only when the modal courses form has closed, so the
                ' captured values are set by then.
                f.cmdSubGrupo.PerformClick()
                Application.DoEvents()
                Assert.Equal("9063", grupo)
                Assert.Equal({"T6C - Enfermagem"}, cursos)
                Assert.Equal(1, Conta("CRL_GRUPO_CURSO_FE WHERE cfeCodGrupoFE = '9063' AND cfeCodCursoFE = 'T6C' AND cfeEndEstado = 'SP' AND cfeInstitPublicaPrivada = 1"))
                Assert.True(Auditado("CursosFormEscolar/Inclui/Grupo: 9063 Curso: T6C"))

                ' The group has a course: deleting it is refused before any confirmation.
                ClicaLinha(f, f.Grid1, "Grid1_Click", "9063")
                ui.RespostaMensagem = "Yes"
                Botao(f.CRTBAR1, 5)
                ' The only message is the refusal: no confirmation is asked before it.
                Assert.Equal({"Exclusão de Grupo de Cursos"}, ui.Mensagens)
                Assert.Equal(1, Conta("CRL_GRUPO_FE WHERE gcfCodGrupo = '9063'"))
                Assert.Contains("9063 - Saúde T6", Linhas(f.Grid1))
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Course_RequiredName_AndAnUnknownState_AreRefused()
        ' The group is inserted directly, so no audit row for its inclusion exists.
        Sessao.Executa("INSERT INTO CRL_GRUPO_FE (gcfCodGrupo, gcfDenominacao, gcfCodNivel) VALUES ('9064', 'Grupo T6', 'T61')")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Try
                Dim f = AbreGrupos(mdi)
                ClicaLinha(f, f.Grid1, "Grid1_Click", "9064")
                ui.RespostaMensagem = "OK"
                Dim feito = False
                ui.Responde("f77GrpCursosFE", Sub(c)
                                                  If feito Then Exit Sub
                                                  feito = True
                                                  ' Run outside the timer's tick: the refusals show message boxes.
                                                  c.BeginInvoke(New MethodInvoker(
                                                      Sub()
                                                          Dim g = CType(c, Curric.f77GrpCursosFE)
                                                          Botao(g.CRTBAR1, 3)
                                                          g.txCodSubGrupo.Text = "T6D"
                                                          ' No name is typed, so the first Salvar is refused.
                                                          ' The name is then given but with the unknown state
                                                          ' XX, so the second Salvar is refused too.
                                                          g.opTpInstit(1).Value = True
                                                          Botao(g.CRTBAR1, 6)
                                                          g.txDenominacao.Text = "Nutrição"
                                                          g.txUF.Text = "XX"
                                                          Botao(g.CRTBAR1, 6)
                                                          Botao(g.CRTBAR1, 7)
                                                          g.Close()
                                                      End Sub))
                                              End Sub)
                f.cmdSubGrupo.PerformClick()
                Application.DoEvents()
                ' Two refusals give two "Crítica" boxes, and no course row exists for the group.
                Assert.Equal({"Crítica", "Crítica"}, ui.Mensagens)
                Assert.Equal(0, Conta("CRL_GRUPO_CURSO_FE WHERE cfeCodGrupoFE = '9064'"))
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Printing writes a report request file to the temp folder, and its contents and audit entry
    ''' are checked.
    ''' </summary>
    <Fact>
    Public Sub GroupPrint_WritesTheReportRequest_ForTheSelectedGroup()
        Sessao.Executa("INSERT INTO CRL_GRUPO_FE (gcfCodGrupo, gcfDenominacao, gcfCodNivel) VALUES ('9065', 'Grupo T6', 'T61')")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Try
                Dim f = AbreGrupos(mdi)
                ClicaLinha(f, f.Grid1, "Grid1_Click", "9065")
                ' Imprimir (9) on the groups form opens the print form for the selected group.
                Botao(f.CRTBAR1, 9)
                Dim imp = Curric.My.MyProject.Forms.f77GruposFEImprime
                Assert.True(imp.Visible)
                imp.chkGrupo.Checked = True
                imp.optNome.Checked = True
                ' Going back one second allows for coarse file timestamps. The newest matching
                ' file written since then is taken, and Last throws if there is none.
                Dim antes = Now.AddSeconds(-1)
                Botao(imp.CRTBAR1, 9)

                Dim arquivo = New IO.DirectoryInfo(IO.Path.GetTempPath()).GetFiles("curric-relatorio-*.txt").Where(Function(a) a.LastWriteTime >= antes).OrderBy(Function(a) a.LastWriteTime).Last()
                Dim texto = IO.File.ReadAllText(arquivo.FullName)
                Assert.Contains("rscrgf", texto)
                Assert.Contains("{CRL_GRUPO_FE.gcfCodGrupo} = '9065'", texto)
                Assert.Contains("NomEmpr= 'Empresa Teste'", texto)
                ' optNome gives Ordem= 1, which is audited as "Ordem: Denominação".
                Assert.Contains("Ordem= 1", texto)
                Assert.True(Auditado("Grupos Cursos Formação Escolar/Imprime/Ordem: Denominação/Grupo: 9065"))
                ' A successful print shows no message box.
                Assert.Empty(ui.Mensagens)
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    ''' <summary>Starts the program for customer CST0049 and opens Cadastros > Tipos de Agendamento on branch 961.</summary>
    Private Shared Function AbreTipos(ui As UiDriver, ByRef mdi As Curric.MDICurriculo) As Curric.f77TipoAgendamento
        ' The customer id is set before Sessao.Inicia, and only then is menu item 1 expected to be
        ' visible.
        Environment.SetEnvironmentVariable("CURRIC_CUSTOMID", "CST0049")
        ' mdi is ByRef and assigned before any assert, so Fecha can still end the session if a
        ' later step here fails.
        mdi = Sessao.Inicia(ui, "ADMIN", "admin")
        Assert.True(mdi.mnuCadOpc(1).Visible)
        mdi.mnuCadOpc(1).PerformClick()
        Application.DoEvents()
        Dim f = Curric.My.MyProject.Forms.f77TipoAgendamento
        ' FindStringExact returns -1 when the text is missing, which leaves no branch selected.
        f.cbFilial.ListIndex = f.cbFilial.FindStringExact("961 - Filial T6")
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Closes the windows the test opened (answering No to "save?") and ends the session.</summary>
    Private Shared Sub Fecha(ui As UiDriver, mdi As Curric.MDICurriculo)
        ' "No" answers any "save?" prompt raised by closing a form.
        ui.RespostaMensagem = "No"
        ' The forms are copied with ToList because closing them changes OpenForms during the loop.
        ' Message boxes and the MDI form are left out.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x IsNot mdi AndAlso x.Name <> "MessageBoxForm").ToList()
            f.Close()
        Next
        Application.DoEvents()
        ' The customer id is cleared in both places, so the next test does not start in CST0049
        ' mode.
        Environment.SetEnvironmentVariable("CURRIC_CUSTOMID", Nothing)
        CR77LibLogin.HSIS.CustomID = ""
        ' mdi is Nothing when AbreTipos failed before the session started.
        If mdi IsNot Nothing Then Sessao.Encerra(ui, mdi)
    End Sub

    ''' <summary>
    ''' A type is added, edited and deleted on branch 961, and each step is checked in the grid, in
    ''' CST_TIPO_AGENDAMENTO and in the audit table.
    ''' </summary>
    <Fact>
    Public Sub SchedulingType_AddedEditedAndDeleted_ThroughTheToolbar()
        Using ui As New UiDriver()
            Dim mdi As Curric.MDICurriculo = Nothing
            Try
                Dim f = AbreTipos(ui, mdi)
                Assert.Empty(Linhas(f.grTipo))

                Botao(f.CRTBAR1, 3)
                Assert.True(f.frEdicao.Visible)
                f.txTipo.Text = "T6A"
                f.txDenom.Text = "Exame admissional"
                f.txEndereco.Text = "Rua T6, 100"
                f.txNroAgDia.Text = "20"
                f.txNroAgHora.Text = "4"
                ' Option 1 is stored as AcaoAgMaxHora = 1, while the untouched day action stays 0.
                f.opAgHora(1).Value = True
                Botao(f.CRTBAR1, 6)
                ' Unlike the groups form, a save here hides the edit frame.
                Assert.False(f.frEdicao.Visible)
                Assert.Equal({"T6A - Exame admissional"}, Linhas(f.grTipo))
                Assert.Equal(1, Conta("CST_TIPO_AGENDAMENTO WHERE CodEmpresa = '01' AND NroFilial = 961 AND Codigo = 'T6A' AND Endereco1 = 'Rua T6, 100' AND NroMaxAgDia = 20 AND AcaoAgMaxDia = 0 AND NroMaxAgHora = 4 AND AcaoAgMaxHora = 1 AND Status = 0"))
                Assert.True(Auditado("TiposAgendamento/Inclui/Filial: 961/Código: T6A"))

                ClicaLinha(f, f.grTipo, "grTipo_Click", "T6A")
                ' Clicking the row fills the address box below the grid.
                Assert.Equal("Rua T6, 100", f.TxEnderecoGrid.Text)
                Botao(f.CRTBAR1, 4)
                Assert.Equal("Exame admissional", f.txDenom.Text)
                Assert.Equal("20", f.txNroAgDia.Text)
                Assert.True(f.opAgHora(1).Value)
                f.txDenom.Text = "Exame periódico"
                ' Checking suspension stores Status = 1.
                f.chkSuspensao.Value = 1
                Botao(f.CRTBAR1, 6)
                Assert.Equal({"T6A - Exame periódico"}, Linhas(f.grTipo))
                Assert.Equal(1, Conta("CST_TIPO_AGENDAMENTO WHERE NroFilial = 961 AND Codigo = 'T6A' AND Denominacao = 'Exame periódico' AND Status = 1 AND NroMaxAgDia = 20"))
                Assert.True(Auditado("TiposAgendamento/Edita/Filial: 961/Código: T6A"))

                ClicaLinha(f, f.grTipo, "grTipo_Click", "T6A")
                ui.RespostaMensagem = "Yes"
                Botao(f.CRTBAR1, 5)
                Assert.Equal({"Exclusão de Tipo de Agendamento"}, ui.Mensagens)
                Assert.Empty(Linhas(f.grTipo))
                Assert.Equal(0, Conta("CST_TIPO_AGENDAMENTO WHERE NroFilial = 961"))
                Assert.True(Auditado("TiposAgendamento/Exclui/Filial: 961/Código: T6A"))
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' A type without a name is refused, the edit frame stays open, and nothing is saved.
    ''' </summary>
    <Fact>
    Public Sub SchedulingType_RequiredName_IsRefused()
        Using ui As New UiDriver()
            Dim mdi As Curric.MDICurriculo = Nothing
            Try
                Dim f = AbreTipos(ui, mdi)
                ui.RespostaMensagem = "OK"
                Botao(f.CRTBAR1, 3)
                f.txTipo.Text = "T6B"
                f.txNroAgDia.Text = "5"
                Botao(f.CRTBAR1, 6)
                Assert.Equal({"Crítica"}, ui.Mensagens)
                Assert.True(f.frEdicao.Visible)
                Assert.Equal(0, Conta("CST_TIPO_AGENDAMENTO WHERE NroFilial = 961"))
                Botao(f.CRTBAR1, 7)
            Finally
                Fecha(ui, mdi)
            End Try
        End Using
    End Sub

End Class
