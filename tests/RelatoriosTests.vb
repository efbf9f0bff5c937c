''' <summary>
''' The reports, through the forms as the program opens them: Relatórios > Currículo
''' (one segment for the company), IMPRIME of the résumé window (the full résumé of the open
''' candidate), Relatórios > Estatísticas Escolaridade (one company, one person type, a lotação);
''' then the statistics refused without a company or without a person type. The report requests
''' are read from the report stand-in's window. Rows are "T8..." and the person 9881.
''' </summary>
Public Class RelatoriosTests

    Public Sub New()
        ' xUnit creates an instance per test, so every report test starts with pt-BR culture and
        ' with candidate 9881 and the T8 lookup rows rewritten.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' The matrícula row is deleted before the person and inserted after it, the reverse order
        ' of creation.
        Sessao.Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = 9881")
        Sessao.Executa("DELETE FROM PESSOA_PESS WHERE pesCodPessoa = 9881")
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesTipoPessoa, pesNomeExtenso) VALUES (9881, 'T8E', 'Candidata T8')")
        ' The matrícula is a candidate (mteCandidato 1) of company 01, branch 1, agrupamento 'T8',
        ' external number 9881. These five values reappear in the full résumé's selection formula.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA (mteCodEmpresa, mteCandidato, mteNroFilial, mteCodAgrupMatr, mteNroMatrExterno, mteCodPessoa, mteNomeExtenso) VALUES ('01', 1, 1, 'T8', 9881, 9881, 'Candidata T8')")
        ' Two person types differ only in tppPesFisCadastro, 1 against 0. The statistics test
        ' expects only the type with 1 in its list.
        Sessao.Executa("REPLACE INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppPesFisCadastro) VALUES ('T8E', 'T8 Empregado', 1), ('T8J', 'T8 Jurídica', 0)")
        Sessao.Executa("REPLACE INTO LOTACAO (lotCodEmpresa, lotCodLotacao, lotDenominacao, lotHabilitado) VALUES ('01', 'T8L', 'T8 Administração', 0)")
        ' ToList takes a snapshot, since closing a form changes Application.OpenForms during the
        ' loop. Clearing leftovers lets Relatorio() read only this test's report window.
        For Each rel In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmRelatorio").ToList()
            rel.Close()
        Next
        ' INSERT IGNORE keeps an existing branch 1 row as it is and adds one only when missing.
        Sessao.Executa("INSERT IGNORE INTO FILIAL (filCodEmpresa, filNroFilial, filNome, filRegional) VALUES ('01', 1, 'T8 Matriz', NULL)")
    End Sub

    ''' <summary>Runs passos once on the form named nome when it opens (outside the driver's tick, so
    ''' the form's own dialogs can be answered); a failure is kept for the test to raise.</summary>
    Private Shared Sub Roteiro(ui As UiDriver, nome As String, passos As Action(Of Form), falha As List(Of Exception))
        ' The flag makes passos run once even if the driver calls the handler again for the same
        ' open form.
        Dim feito = False
        ui.Responde(nome, Sub(f)
                              If feito Then Exit Sub
                              feito = True
                              ' BeginInvoke posts passos to the message loop, so it runs after the
                              ' driver's callback returns. The form's own message boxes can then
                              ' be answered by the driver.
                              f.BeginInvoke(New MethodInvoker(Sub()
                                                                  Try
                                                                      passos(f)
                                                                  Catch ex As Exception
                                                                      ' The exception is kept for the test's Assert.Empty,
                                                                      ' and the form is closed so the menu click that
                                                                      ' opened it can return.
                                                                      falha.Add(ex)
                                                                      f.Close()
                                                                  End Try
                                                              End Sub))
                          End Sub)
    End Sub

    ''' <summary>The request shown by the report stand-in (its window is closed); "" when none.</summary>
    Private Shared Function Relatorio() As String
        ' DoEvents lets a just-requested report window open before the search. LastOrDefault takes
        ' the newest one, which is closed after its text is read so the next call cannot see it
        ' again.
        Application.DoEvents()
        Dim rel = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Name = "frmRelatorio")
        ' An empty string means no report was requested. The refusal test expects exactly that.
        If rel Is Nothing Then Return ""
        Dim texto = UiDriver.Campo(rel, "txtRelatorio").Text
        rel.Close()
        Return texto
    End Function

    ''' <summary>The report file the request names (line "Relatório: ...").</summary>
    Private Shared Function Arquivo(texto As String) As String
        ' Substring(11) skips "Relatório: ", which is eleven characters including the space. First
        ' throws when no line starts that way.
        Return Linhas(texto).First(Function(l) l.StartsWith("Relatório: ")).Substring(11)
    End Function

    ''' <summary>The selection formula of the request (the line under "Fórmula de seleção:").</summary>
    Private Shared Function Selecao(texto As String) As String
        Dim l = Linhas(texto)
        Return l(Array.IndexOf(l, "Fórmula de seleção:") + 1).Trim()
    End Function

    Private Shared Function Linhas(texto As String) As String()
        ' Removing CR before splitting on LF gives the same lines for CRLF and LF text.
        Return texto.Replace(vbCr, "").Split(CChar(vbLf))
    End Function

    ''' <summary>The person globals as the program has them before any résumé is opened.</summary>
    Private Shared Sub SemPessoa()
        ' These shared globals survive between tests. Resetting them keeps an earlier test's open
        ' résumé from widening the print form's scope.
        Curric.A_CCrl.CV_colCandidato = 0
        Curric.A_CCrl.CV_colNroMatric = -1
        Curric.A_CCrl.CV_colNroFilial = 0
        Curric.A_CCrl.CV_colOpcCurr = Curric.crEnumCVSegmento.cr0Formacao
    End Sub

    <Fact>
    Public Sub SegmentPrint_FromTheReportsMenu_AsksForTheSegmentsReportOfTheCompany()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            SemPessoa()
            Dim falha As New List(Of Exception)
            Dim texto = ""
            Dim escopos As Boolean() = Nothing
            Roteiro(ui, "f77CurriculoImprime", Sub(x)
                                                   Dim f = CType(x, Curric.f77CurriculoImprime)
                                                   ' Captures, in this order, whether option 0 is
                                                   ' selected and whether options 1 and 2 are enabled,
                                                   ' as the form sets them on opening.
                                                   escopos = {f.optOpc(0).Value, f.optOpc(1).Enabled, f.optOpc(2).Enabled}
                                                   f.chkCurrCompl.Value = 0
                                                   ' The segment is picked by its exact caption.
                                                   ' FindStringExact gives -1 if the caption is
                                                   ' missing, and the print would then run with no
                                                   ' segment chosen.
                                                   f.cbQuadro.ListIndex = f.cbQuadro.FindStringExact("Cursos Realizados")
                                                   ' Toolbar button 9 prints and button 1 leaves. The
                                                   ' request is read between them, while the report
                                                   ' window is still open.
                                                   f.CRTBAR1.CR_ClicaBotao(9)
                                                   texto = Relatorio()
                                                   f.CRTBAR1.CR_ClicaBotao(1)
                                               End Sub, falha)
            mdi.mnuImprOpc(0).PerformClick()
            Assert.Empty(falha)
            ' From the menu there is no branch nor person: only "Empresa" is offered, and chosen.
            Assert.Equal({True, False, False}, escopos)
            Assert.Equal("rscrcr.rpt", IO.Path.GetFileName(Arquivo(texto)))
            ' With mteCandidato = 0 and no branch or matrícula terms, the menu path reports the
            ' segment for every non-candidate of company 01.
            Assert.Equal("{MATRICULA_EXTERNA.mteCodEmpresa} = '01' and {MATRICULA_EXTERNA.mteCandidato} = 0", Selecao(texto))
            Assert.Contains("[0] NomEmpr= 'Empresa Teste'", texto)
            Assert.Contains("(principal): DSN=", texto)
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub FullResume_OfTheCandidateOpenInTheResumeWindow()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            SemPessoa()
            Dim cv = Sessao.AbreCurriculo(mdi, 2, "9881")
            ' Opening the résumé window sets the shared CV_colCodPessoa, which the print form uses
            ' for its current-candidate option.
            Assert.Equal(9881, Curric.A_CCrl.CV_colCodPessoa)

            ' IMPRIME of the résumé window opens the print form beside it.
            cv.CRTBAR1.CR_ClicaBotao(9)
            Dim f = Application.OpenForms.OfType(Of Curric.f77CurriculoImprime)().Single()
            Assert.Equal("Candidato Corrente", f.optOpc(2).Caption)
            Assert.Equal("Candidata T8", f.lblNomeColab.Caption)
            f.optOpc(2).Value = True
            ' A complete résumé (1) asks for rscrgr.rpt instead of a segment report. Option 2
            ' narrows the formula to the full matrícula key seen in the assertion below.
            f.chkCurrCompl.Value = 1
            f.CRTBAR1.CR_ClicaBotao(9)
            Dim texto = Relatorio()
            f.CRTBAR1.CR_ClicaBotao(1)

            Assert.Equal("rscrgr.rpt", IO.Path.GetFileName(Arquivo(texto)))
            Assert.Equal("{MATRICULA_EXTERNA.mteCodEmpresa} = '01' and {MATRICULA_EXTERNA.mteCandidato} = 1 AND {MATRICULA_EXTERNA.mteNroFilial} = 1 and {MATRICULA_EXTERNA.mteCodAgrupMatr} = 'T8' and {MATRICULA_EXTERNA.mteNroMatrExterno} = 9881", Selecao(texto))
            ' Parameter 1 is empty because the session's CustomID is empty in this test.
            Assert.Contains("[1] CodCustom= ''", texto)
            cv.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
            
        End Using
    End Sub

    <Fact>
    Public Sub SegmentPrint_FromTheIdiomasSegmentOfCST0003_AsksForItsOwnIdiomasReport()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            SemPessoa()
            ' The custom ID must be set before the résumé window opens so that its tree holds the
            ' custom's segments, such as node IK. The Finally clears it because it lives in the
            ' shared session.
            CR77LibLogin.HSIS.CustomID = "CST0003"
            Try
                Dim cv = Sessao.AbreCurriculo(mdi, 2, "9881")
                ' Selecting node IK makes the Idiomas segment current. The non-complete print then
                ' asks for that segment's own report, rscrie.rpt.
                UiDriver.Clique(cv, "tvCV_NodeClick", cv.tvCV.Nodes("IK"))
                cv.CRTBAR1.CR_ClicaBotao(9)
                Dim f = Application.OpenForms.OfType(Of Curric.f77CurriculoImprime)().Single()
                f.chkCurrCompl.Value = 0
                f.CRTBAR1.CR_ClicaBotao(9)
                Dim texto = Relatorio()
                f.CRTBAR1.CR_ClicaBotao(1)
                Assert.Equal("rscrie.rpt", IO.Path.GetFileName(Arquivo(texto)))
                cv.Close()
                Assert.Empty(ui.Mensagens)
            Finally
                CR77LibLogin.HSIS.CustomID = ""
                Sessao.Encerra(ui, mdi)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Statistics_ForOneCompany_OnePersonType_AndALotacao()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim falha As New List(Of Exception)
            Dim texto = ""
            Dim tipos As New List(Of String)
            Dim filial As Short = -1
            ' The picker opened by cmdPLst(1) is answered with the lotação code T8L. That puts the
            ' pfuCodLotacao term into the formula.
            ui.Responde("frmPickList", Sub(p)
                                           UiDriver.Campo(p, "txtProcura").Text = "T8L"
                                           UiDriver.Clica(p, "cmdOK")
                                       End Sub)
            Roteiro(ui, "f77EstatisticasEscolaridade", Sub(x)
                                                           Dim f = CType(x, Curric.f77EstatisticasEscolaridade)
                                                           ' Every listed type is recorded and only T8E is left
                                                           ' selected. The formula's tpTipoPessoa list
                                                           ' therefore has one entry.
                                                           For i = 0 To f.lstTpPes.ListCount - 1
                                                               tipos.Add(f.lstTpPes.List(i))
                                                               f.lstTpPes.Selected(i) = (f.lstTpPes.List(i) = "T8E-T8 Empregado")
                                                           Next
                                                           ' Option 0 of opAndamento becomes the SITUACAO = 1
                                                           ' term.
                                                           f.opAndamento(0).Value = True
                                                           f.subTitulo.Text = "Teste"
                                                           f.cmdPLst(1).PerformClick()
                                                           ' DoEvents lets the lotação picker finish before the
                                                           ' branch is read from the branch control. The
                                                           ' formula contains that same branch number.
                                                           Application.DoEvents()
                                                           filial = f.CRFILIAL1.CR_NroFilial
                                                           f.CRTBAR1.CR_ClicaBotao(9)
                                                           texto = Relatorio()
                                                           f.CRTBAR1.CR_ClicaBotao(1)
                                                       End Sub, falha)
            mdi.mnuImprOpc(1).PerformClick()
            Assert.Empty(falha)
            ' Only the person types of natural persons are listed.
            Assert.Contains("T8E-T8 Empregado", tipos)
            Assert.DoesNotContain("T8J-T8 Jurídica", tipos)
            Assert.True(filial > 0)
            Assert.Equal("raesfe.rpt", IO.Path.GetFileName(Arquivo(texto)))
            Assert.Equal("{MATRICULA_EXTERNA.mteCodEmpresa} in ['01'] AND {MATRICULA_EXTERNA.mteCandidato} = 0 AND {MATRICULA_EXTERNA.mteNroFilial} = " & filial & " AND {PESSOA_FUNC.pfuCodLotacao} = 'T8L' AND {CRL_FORMACAO_ESCOLAR.SITUACAO} = 1 AND {PESSOA_PESS.pesTipoPessoa} in ['T8E']", Selecao(texto))
            ' The lotação option breaks by lotação (TpRes 3), general layout (AnSint 2).
            Assert.Contains("[1] TpRes= 3", texto)
            Assert.Contains("[2] TitEspecifico= 'Teste'", texto)
            Assert.Contains("[3] AnSint= 2", texto)
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub Statistics_WithoutACompany_OrWithoutAPersonType_AreRefused()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Answers each refusal message. Both are recorded as "Crítica".
            ui.RespostaMensagem = "OK"
            Dim falha As New List(Of Exception)
            Dim abas As New List(Of Integer)
            Dim pedidos As New List(Of String)
            Roteiro(ui, "f77EstatisticasEscolaridade", Sub(x)
                                                           Dim f = CType(x, Curric.f77EstatisticasEscolaridade)
                                                           ' Every person type, no company: refused, the company tab is shown.
                                                           f.SSTab1.Tab = 2
                                                           f.cmdSelTodos.PerformClick()
                                                           f.SSTab1.Tab = 1
                                                           f.cmdDesmTodosEmp.PerformClick()
                                                           f.SSTab1.Tab = 0
                                                           f.CRTBAR1.CR_ClicaBotao(9)
                                                           abas.Add(f.SSTab1.Tab)
                                                           pedidos.Add(Relatorio())
                                                           ' Every company, no person type: refused, the person-type tab is shown.
                                                           f.CmdSelTodosEmp.PerformClick()
                                                           f.SSTab1.Tab = 2
                                                           f.cmdDesmTodos.PerformClick()
                                                           f.SSTab1.Tab = 0
                                                           f.CRTBAR1.CR_ClicaBotao(9)
                                                           abas.Add(f.SSTab1.Tab)
                                                           pedidos.Add(Relatorio())
                                                           f.CRTBAR1.CR_ClicaBotao(1)
                                                       End Sub, falha)
            mdi.mnuImprOpc(1).PerformClick()
            Assert.Empty(falha)
            Assert.Equal({"Crítica", "Crítica"}, ui.Mensagens)
            ' The company refusal shows tab 1 and the person-type refusal tab 2. Relatorio()
            ' returning "" both times shows no report was requested.
            Assert.Equal({1, 2}, abas)
            Assert.Equal({"", ""}, pedidos)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

End Class
