''' <summary>
''' The customer résumé segments, each through its edit form or data class as f77CurriculoNovo
''' joins them, with the customer each needs (HSIS.CustomID): school education (CST0003 situação),
''' council registration (CST0003), trainings, profile factors, profile history and scheduling
''' (CST0049); then the rules: an invalid education date and an appointment past the daily limit
''' are refused. Each test keeps to its own person code (9101...).
''' </summary>
Public Class CustomizacoesTests

    ''' <summary>
    ''' Sets pt-BR as the thread culture in the constructor. xUnit builds a new instance for each
    ''' fact, so this runs before every test. Typed values such as "50,00" with a decimal comma, and
    ''' dates without separators, are then read the way the forms expect.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
    End Sub

    ''' <summary>
    ''' Counts one person's rows in a table. The table name and person code are joined into the SQL
    ''' text, so the table must have a CodPessoa column. After the edit in the first test, a count
    ''' of 1 shows that the change overwrote the entry instead of adding a second one.
    ''' </summary>
    Private Shared Function Conta(tabela As String, pessoa As Integer) As Integer
        Return CInt(Sessao.Valor("SELECT COUNT(*) FROM " & tabela & " WHERE CodPessoa = " & pessoa))
    End Function

    ''' <summary>Runs a private event handler of a form, as the control's event would.</summary>
    Private Shared Sub Dispara(f As Form, handler As String)
        ' UiDriver.Clique calls the handler by its name, because the handler is private to the
        ' form. DoEvents then runs whatever the handler queued, before the test reads the form's
        ' fields.
        UiDriver.Clique(f, handler)
        Application.DoEvents()
    End Sub

    Private Shared Sub Salva(barra As CRToolBar80.CRTBAR)
        ' Saves through the toolbar's own button, so the form's validation, message boxes and
        ' self-closing run as they do for a user. DoEvents lets the work queued by the click
        ' finish before the assertions.
        barra.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)
        Application.DoEvents()
    End Sub

    ''' <summary>Logs in, chooses company 01 and sets the customer; the person is pessoa.</summary>
    Private Shared Function Inicia(ui As UiDriver, cliente As String, pessoa As Integer) As Curric.MDICurriculo
        ' The session is opened first, and only then are the customer code and person globals set.
        ' Every test creates its forms after Inicia returns, so the forms see these values.
        ' CV_colNroMatric gets the same number as CV_colCodPessoa, so one code serves as both
        ' person and registration.
        Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
        CR77LibLogin.HSIS.CustomID = cliente
        Curric.A_CCrl.CV_colCodPessoa = pessoa
        Curric.A_CCrl.CV_colNroMatric = pessoa
        Return mdi
    End Function

    Private Shared Sub Encerra(ui As UiDriver, mdi As Curric.MDICurriculo)
        ' Clears the customer code before closing the session. Otherwise the customization set by
        ' one test would stay in the shared HSIS state and apply to the next test.
        CR77LibLogin.HSIS.CustomID = ""
        Sessao.Encerra(ui, mdi)
    End Sub

    <Fact>
    Public Sub FormacaoEscolar_NewEntrySavedByTheToolbar_ThenEdited_WithSituacaoOfCST0003()
        ' Removes leftovers of person 9101 first, so the new entry gets sequence number 1, which
        ' txNroSeq is asserted to show.
        Sessao.Executa("DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9101")
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0003", 9101)
            Try
                ' In this test, 1 is set before opening the form for a new entry, while 0 together
                ' with CV_colNroSeq is set later to reopen the saved entry.
                Curric.A_CCrl.CV_colOperacao = 1
                Dim ed As New Curric.f77FormacaoEditaNew
                ed.Show()
                Application.DoEvents()
                ' The validity-situation frame is the CST0003 part of this form, so it must be
                ' visible under that customer.
                Assert.True(ed.frSitValidade.Visible)
                Assert.Equal("1", ed.txNroSeq.Text)
                ed.txDenominacao.Text = "Engenharia Civil"
                ed.txEntidade.Text = "Universidade X"
                ' The start date is typed without a slash ("032015") and the end date with one
                ' ("12/2019"). The expected row stores both as "03/2015" and "12/2019", so both
                ' forms of input are accepted.
                ed.txDataInicio.Text = "032015"
                ed.txDataTermino.Text = "12/2019"
                ed.opAndamento(1).Value = True
                ed.opBolsa(0).Value = True
                ed.txPercBolsa.Text = "50,00"
                ed.optSitValidade(0).Value = True
                ed.txObservacao.Text = "teste"
                ' A good save raises no message box, hides the form and sets CV_colRetorno to
                ' True. That flag is how a caller learns that a row was written.
                Salva(ed.CRTBAR1)
                Assert.Empty(ui.Mensagens)
                Assert.False(ed.Visible)
                Assert.True(Curric.A_CCrl.CV_colRetorno)
                ' The expected string follows the chosen options. opAndamento(1) is stored as
                ' Situacao 2, opBolsa(0) as IdBolsa 1, and optSitValidade(0) as SitValidade 1.
                ' "50,00" typed under pt-BR comes back from the database as "50.00".
                Assert.Equal("Engenharia Civil|03/2015|12/2019|2|1|50.00|1|1", Sessao.Valor("SELECT CONCAT_WS('|', NomeCurso, DataInicio, DataTermino, Situacao, IdBolsa, PercBolsa, SitValidade, Status) FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9101 AND NroSequencial = 1"))

                ' EDITA on the entry: the form shows it, and a change is saved over it.
                Curric.A_CCrl.CV_colOperacao = 0
                Curric.A_CCrl.CV_colNroSeq = 1
                ' A new form instance is created so that its load reads the saved row through
                ' CV_colNroSeq, instead of reusing fields left in the first instance.
                ed = New Curric.f77FormacaoEditaNew
                ed.Show()
                Application.DoEvents()
                Assert.Equal("Engenharia Civil", ed.txDenominacao.Text)
                Assert.True(ed.optSitValidade(0).Value)
                Assert.True(ed.opAndamento(1).Value)
                ed.txEnfase.Text = "Estruturas"
                ' optSitValidade(2) is expected to be stored as SitValidade 3. The count check
                ' that follows proves the save overwrote sequence 1.
                ed.optSitValidade(2).Value = True
                Salva(ed.CRTBAR1)
                Assert.False(ed.Visible)
                Assert.Equal("Estruturas|3", Sessao.Valor("SELECT CONCAT_WS('|', Enfase, SitValidade) FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9101 AND NroSequencial = 1"))
                Assert.Equal(1, Conta("CRL_FORMACAO_ESCOLAR", 9101))
                Assert.Empty(ui.Mensagens)
            Finally
                ' Encerra runs in Finally, so a failed assertion still resets the customer and
                ' closes the session before the next test.
                Encerra(ui, mdi)
            End Try
        End Using
        ' The rows are deleted after the session ends, which leaves person 9101 free for the next
        ' run.
        Sessao.Executa("DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9101")
    End Sub

    <Fact>
    Public Sub FormacaoEscolar_InvalidDate_IsRefused_AndNothingIsSaved()
        Sessao.Executa("DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9102")
        Using ui As New UiDriver()
            ' Runs under CST0139, the customer whose form has the chkDtValidada box used below.
            Dim mdi = Inicia(ui, "CST0139", 9102)
            Try
                ' "OK" answers the message box raised by the bad date, so the modal dialog does
                ' not block the test.
                ui.RespostaMensagem = "OK"
                Curric.A_CCrl.CV_colOperacao = 1
                Dim ed As New Curric.f77FormacaoEditaNew
                ed.Show()
                Application.DoEvents()
                ed.txDenominacao.Text = "Direito"
                ' Month 13 is out of range. The save must show one message, keep the form open and
                ' write no row.
                ed.txDataInicio.Text = "13/2015"
                Salva(ed.CRTBAR1)
                Assert.Single(ui.Mensagens)
                Assert.True(ed.Visible)
                Assert.Equal(0, Conta("CRL_FORMACAO_ESCOLAR", 9102))

                ' Corrected, it is saved with the CST0139 "datas validadas" mark.
                ed.txDataInicio.Text = "02/2016"
                ed.chkDtValidada.Value = CheckState.Checked
                Salva(ed.CRTBAR1)
                ' Mensagens still holds only the earlier message, so the corrected save added
                ' none. A checked chkDtValidada is stored as DtValidada 1.
                Assert.Single(ui.Mensagens)
                Assert.Equal("02/2016|1", Sessao.Valor("SELECT CONCAT_WS('|', DataInicio, DtValidada) FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9102"))
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa = 9102")
    End Sub

    <Fact>
    Public Sub OrgaoClasse_Saved_ThenCopiedToThePersonnelRecord()
        Sessao.Executa("DELETE FROM CRL_ORGAO_CLASSE WHERE CodPessoa = 9103")
        ' REPLACE makes sure a PESSOA_FISICA row exists for "Atualiza Cadastro Pessoal" to write
        ' into, even on a rerun.
        Sessao.Executa("REPLACE INTO PESSOA_FISICA (pfiCodPessoa) VALUES (9103)")
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0003", 9103)
            Try
                ui.RespostaMensagem = "OK"
                Curric.A_CCrl.CV_colOperacao = 1
                Dim ed As New Curric.f77OrgaoClEdita
                ed.Show()
                Application.DoEvents()
                ' The copy button starts disabled for a new entry and is checked again once the
                ' entry is saved.
                Assert.False(ed.cmdAtualizaCadastro.Enabled)
                ed.txSigla.Text = "CRM"
                ed.txConselho.Text = "Conselho Regional de Medicina"
                ed.txRegistro.Text = "123456"
                ' Dates typed as day, month and year without separators are expected back as
                ' 2020-01-01 and 2025-01-01. optPendente is expected as Aprovacao 2.
                ed.txEmissao.Text = "01012020"
                ed.txValidade.Text = "01012025"
                ed.txEstado.Text = "SP"
                ed.optPendente.Value = True
                Salva(ed.CRTBAR1)
                Assert.Empty(ui.Mensagens)
                Assert.True(Curric.A_CCrl.CV_colRetorno)
                Assert.Equal("CRM|123456|2020-01-01|2025-01-01|SP|2", Sessao.Valor("SELECT CONCAT_WS('|', CodOrgaoClasse, NroRegistro, DTEmissao, DTValidade, Estado, Aprovacao) FROM CRL_ORGAO_CLASSE WHERE CodPessoa = 9103 AND NroSequencial = 1"))

                ' Once saved, "Atualiza Cadastro Pessoal" copies it to the personnel record.
                Assert.True(ed.cmdAtualizaCadastro.Enabled)
                ' The single message recorded after the click is the one answered by
                ' RespostaMensagem "OK". Only the acronym, registration number and issue date are
                ' checked in PESSOA_FISICA.
                ed.cmdAtualizaCadastro.PerformClick()
                Application.DoEvents()
                Assert.Single(ui.Mensagens)
                Assert.Equal("CRM|123456|2020-01-01", Sessao.Valor("SELECT CONCAT_WS('|', pfiProfSiglaConselho, pfiNroRegProfissional, pfiProfDtEmissao) FROM PESSOA_FISICA WHERE pfiCodPessoa = 9103"))
                ' TBB_SAI closes the edit form before Encerra ends the session.
                ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM CRL_ORGAO_CLASSE WHERE CodPessoa = 9103")
        Sessao.Executa("DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa = 9103")
    End Sub

    <Fact>
    Public Sub Treinamentos_ListedViewedAndOneDeleted()
        ' The seed data holds two participations: E1 with situation 1 and concept A on scale ES9,
        ' and E2 with situation 4 and no concept. REPLACE lets reruns overwrite the shared rows.
        ' The participations themselves are deleted and inserted again.
        Sessao.Executa("DELETE FROM TRN_PARTICIPANTE WHERE ptcCodPessoa = 9104")
        Sessao.Executa("REPLACE INTO AREA (cadCodDetAssunto, cadDenominacao) VALUES ('T91', 'Segurança')")
        Sessao.Executa("REPLACE INTO TRN_CURSO (crsCodEmpresa, crsCodCurso, crsTituloCurso, crsCargaHoraria, crsCodArea) VALUES ('01', 'C91', 'NR-10', 40, 'T91'), ('01', 'C92', 'Primeiros Socorros', 8, 'T91')")
        Sessao.Executa("REPLACE INTO TRN_EVENTO (eveCodEmpresa, eveCodEvento, eveCodCurso, eveTituloEvento, eveDataInicio, eveDataTermino, eveCidade, eveEstado, evePais) VALUES ('01', 'E1', 'C91', 'Turma março', '2024-03-04', '2024-03-08', 'Campinas', 'SP', 'Brasil'), ('01', 'E2', 'C92', 'Turma abril', '2024-04-01', '2024-04-01', 'Campinas', 'SP', 'Brasil')")
        Sessao.Executa("REPLACE INTO TRN_ESCALA_CONCEITO (ecoCodEscala, ecoConceito, ecoDescricao, ecoNotaMinima, ecoNotaMaxima) VALUES ('ES9', 'A', 'Excelente', 9, 10)")
        Sessao.Executa("INSERT INTO TRN_PARTICIPANTE (ptcCodEmpresa, ptcCodPessoa, ptcCodEvento, ptcCodCurso, ptcSituacao, ptcConceito, ptcEscalaConceito) VALUES ('01', 9104, 'E1', 'C91', 1, 'A', 'ES9'), ('01', 9104, 'E2', 'C92', 4, NULL, NULL)")
        Using ui As New UiDriver()
            ' An empty customer code runs this segment without any customization.
            Dim mdi = Inicia(ui, "", 9104)
            Try
                ' The tree's list: course code and title of each participation.
                Dim o As New Curric.o76CVTreinamentos
                CR77LibLogin.SetaConexao(o.BDConexao)
                o.BDClasse = CR77LibLogin.HSIS.BDClasse
                ' lista rebuilds the list on every call: it sets the person, asks for the whole
                ' set, and reads until Retorno becomes non-zero, which ends the rows. Each item
                ' joins event, course and company with "@" and "%" before the title, for example
                ' "E1@C91%01 NR-10".
                Dim lista = Function()
                                Dim itens As New List(Of String)
                                o.CodPessoa = 9104
                                o.TotalSet = True
                                o.MontaSet()
                                Do While o.Retorno = 0
                                    itens.Add(o.CodEvento & "@" & o.CodCurso & "%" & o.CodEmpresa & " " & o.TituloCurso)
                                    o.LeProximo()
                                Loop
                                Return itens
                            End Function
                Assert.Equal({"E1@C91%01 NR-10", "E2@C92%01 Primeiros Socorros"}, lista())

                ' EDITA on the first node shows it.
                Curric.A_CCrl.CV_colCodEmpresa = "01"
                Curric.A_CCrl.CV_colCodEvento = "E1"
                Curric.A_CCrl.CV_colCodCurso = "C91"
                Dim ex As New Curric.f77TreinamentoExibe
                ex.Show()
                Application.DoEvents()
                Assert.Equal("NR-10", ex.lblCurso.Caption)
                ' Participation E1 is expected to show situation "Concluído", concept
                ' "A-Excelente" (the concept plus its scale description) and area "T91-Segurança"
                ' (code plus name).
                Assert.Equal("Concluído", ex.lblSituacao.Caption)
                Assert.Equal("A-Excelente", ex.lblConceito.Caption)
                Assert.Equal("T91-Segurança", ex.lblArea.Caption)
                Assert.Equal("Turma março", ex.lblTitEvento.Caption)
                Assert.Equal("Campinas", ex.lblCidade.Caption)
                ex.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)

                ' EXCLUI on it deletes that participation only (fExcluiTreinamento).
                o.CodPessoa = 9104
                o.CodEmpresa = "01"
                o.CodEvento = "E1"
                o.CodCurso = "C91"
                o.Exclui()
                Assert.Equal(0S, o.Retorno)
                Assert.Equal({"E2@C92%01 Primeiros Socorros"}, lista())
                Assert.Empty(ui.Mensagens)
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM TRN_PARTICIPANTE WHERE ptcCodPessoa = 9104")
    End Sub

    <Fact>
    Public Sub PerfilFator_AddedThroughTheFactorPicker_WithHistoryOfCST0049_ThenDeleted()
        ' Both the profile and its history are cleared, because the save below writes to both
        ' tables.
        Sessao.Executa("DELETE FROM CRL_PESSOA_PERFIL WHERE CodPessoa = 9105")
        Sessao.Executa("DELETE FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9105")
        Sessao.Executa("REPLACE INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('G91', 'Comportamentais')")
        Sessao.Executa("REPLACE INTO CAD_FATOR (CodGrupoFator, CodFator, Denominacao, Descricao, CodAvaliador) VALUES ('G91', 'F1', 'Liderança', '', 0)")
        Sessao.Executa("REPLACE INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, Descricao) VALUES ('G91', 'F1', 1, 'Básico'), ('G91', 'F1', 2, 'Avançado')")
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0049", 9105)
            Try
                ' The factor picker: the second row (degree 2) is chosen.
                ui.Responde("frmFatores", Sub(f)
                                              Dim lv = CType(UiDriver.Campo(f, "lvFatores"), ListView)
                                              lv.Items(1).Selected = True
                                              UiDriver.Clica(f, "cmdOK")
                                          End Sub)
                ' The factor group for the editor is set in the shared CR77Lib field before the
                ' form is created.
                CR77Lib.P_prfCodGrupoFator = "G91"
                Dim ed As New Curric.f77PerfilEdita
                ed.Show()
                Application.DoEvents()
                ' cmdPlst opens the picker. Its answer fills txCdFator with "F1" and txGrau with
                ' "2".
                ed.cmdPlst.PerformClick()
                Application.DoEvents()
                Assert.Equal("F1", ed.txCdFator.Text)
                Assert.Equal("2", ed.txGrau.Text)
                ed.txObservacao.Text = "Avaliado na entrevista"
                ' The form closes itself after the save, with no question.
                Salva(ed.CRTBAR1)
                Assert.Empty(ui.Mensagens)
                Assert.False(ed.Visible)
                ' Under CST0049, one save writes the profile row and also a history row stamped
                ' with the logged-in user, ADMIN.
                Assert.Equal("G91|F1|2", Sessao.Valor("SELECT CONCAT_WS('|', CodGrupoFator, CodFator, OrdemGrau) FROM CRL_PESSOA_PERFIL WHERE CodPessoa = 9105"))
                Assert.Equal("2|Avaliado na entrevista|ADMIN", Sessao.Valor("SELECT CONCAT_WS('|', OrdemGrau, Observacao1, CodUsuario) FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9105"))

                ' The grid's list, with the factor's name; then EXCLUI (fExcluiFator).
                Dim o As New Curric.o76CVPerfil
                CR77LibLogin.SetaConexao(o.BDConexao)
                o.BDClasse = CR77LibLogin.HSIS.BDClasse
                o.CodPessoa = 9105
                o.TotalSet = True
                o.MontaSet()
                Assert.Equal(0S, o.Retorno)
                Assert.Equal("F1 Liderança 2", o.CodFator & " " & o.DenominacaoFator & " " & o.OrdemGrau)
                o.LeProximo()
                Assert.NotEqual(0S, o.Retorno)
                ' The full key of the row to delete is group, factor and degree. A count of 0
                ' afterwards confirms that the person's only profile row is gone.
                o.CodGrupoFator = "G91"
                o.CodFator = "F1"
                o.OrdemGrau = 2
                o.Exclui()
                Assert.Equal(0S, o.Retorno)
                Assert.Equal(0, Conta("CRL_PESSOA_PERFIL", 9105))
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9105")
    End Sub

    <Fact>
    Public Sub PerfilHistorico_ObservationEditedAndSaved_CST0049()
        Sessao.Executa("DELETE FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9106")
        Sessao.Executa("REPLACE INTO CAD_GRUPO_FATOR (CodGrupoFator, DenominacaoGrupo) VALUES ('G91', 'Comportamentais')")
        Sessao.Executa("REPLACE INTO CAD_GRAU_FATOR (CodGrupoFator, CodFator, OrdemGrau, Descricao) VALUES ('G91', 'F1', 1, 'Básico')")
        ' The seeded hour '09:30:00' is how the later query finds this row again.
        Sessao.Executa("INSERT INTO CRL_HISTORICO_PESSOA_PERFIL (CodPessoa, CodGrupoFator, CodFator, OrdemGrau, DataRegistro, HoraRegistro, Observacao1, CodUsuario) VALUES (9106, 'G91', 'F1', 1, '2024-03-15', '09:30:00', 'antes', 'ADMIN')")
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0049", 9106)
            Try
                ' TD_PerfilFator is used without New, so it is a value type whose fields are
                ' filled in place and then assigned to I_PERFIL before the history form is
                ' created.
                Dim p As TD_PerfilFator
                p.P_prfCodGrupoFator = "G91"
                p.P_prfCodFator = "F1"
                p.P_prfDenomFator = "Liderança"
                p.P_prfNroGrau = 1
                CR77Lib.I_PERFIL = p
                Dim h As New Curric.f77PerfilHistorico
                h.Show()
                Application.DoEvents()
                ' Row 1 is the first data row. The click handler loads that row's note into
                ' txObservacao.
                h.grHistPerfil.Row = 1
                Dispara(h, "grHistPerfil_Click")
                Assert.Equal("antes", h.txObservacao.Text)
                h.txObservacao.Text = "depois da reavaliação"
                Salva(h.CRTBAR1)
                Assert.Empty(ui.Mensagens)
                Assert.Equal("depois da reavaliação", Sessao.Valor("SELECT Observacao1 FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9106 AND HoraRegistro = '09:30:00'"))
                ' A count of 1 proves the save updated the note in place rather than adding a
                ' history row.
                Assert.Equal(1, Conta("CRL_HISTORICO_PESSOA_PERFIL", 9106))
                h.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM CRL_HISTORICO_PESSOA_PERFIL WHERE CodPessoa = 9106")
    End Sub

    ''' <summary>Branch 91 of company 01 with appointment kind ENT (limits per day and hour).</summary>
    Private Shared Sub PreparaAgenda(pessoa As Integer, maxDia As Integer, acaoDia As Integer)
        ' The kind code is "T9" plus the last digit of the person code, so 9107 gives T97 and 9108
        ' gives T98. The delete also removes appointments of that kind held by any other person,
        ' such as 9109's seeded row, so a rerun starts empty. The hour limit and its action are
        ' set to 0.
        Sessao.Executa("DELETE FROM CST_HIST_AGENDAMENTO WHERE CodPessoa = " & pessoa & " OR CodAgendamento = 'T9" & pessoa Mod 10 & "'")
        Sessao.Executa("REPLACE INTO FILIAL (filCodEmpresa, filNroFilial, filNome) VALUES ('01', 91, 'Filial Teste')")
        Sessao.Executa("REPLACE INTO CST_TIPO_AGENDAMENTO (CodEmpresa, NroFilial, Codigo, Denominacao, Status, NroMaxAgDia, AcaoAgMaxDia, NroMaxAgHora, AcaoAgMaxHora) VALUES ('01', 91, 'T9" & pessoa Mod 10 & "', 'Entrevista RH', 0, " & maxDia & ", " & acaoDia & ", 0, 0)")
    End Sub

    ''' <summary>Opens Agendamento (f77HistAgenda) on branch 91.</summary>
    Private Shared Function AbreAgenda() As Curric.f77HistAgenda
        Dim ag As New Curric.f77HistAgenda
        ag.Show()
        Application.DoEvents()
        ' Finds the branch whose ItemData is 91. If none matches, ListIndex stays as the form set
        ' it. DoEvents lets the selection's events run.
        For i = 0 To ag.cbFilial.ListCount - 1
            If ag.cbFilial.ItemData(i) = 91 Then ag.cbFilial.ListIndex = i
        Next
        Application.DoEvents()
        Return ag
    End Function

    ''' <summary>Fills the new-appointment form and saves it; closes the form once it is saved.</summary>
    Private Shared Function NovoAgendamento(tipo As String, data As String, hora As String, obs As String) As Action(Of Form)
        ' The handler may run for every showing of the edit form. It fills and saves only when the
        ' date is enabled and the kind is empty, that is, for a new entry. Otherwise it leaves
        ' with TBB_SAI. BeginInvoke posts the toolbar click, so it runs after the handler returns,
        ' inside the modal form's message loop.
        Return Sub(f)
                   Dim ed = CType(f, Curric.f77HistAgendaEdita)
                   If ed.txeData.Enabled AndAlso ed.txTipoAgendamento.Text = "" Then
                       ed.txTipoAgendamento.Text = tipo
                       ed.txeData.Text = data
                       ed.txeHora.Text = hora
                       ed.txObservacao.Text = obs
                       ed.BeginInvoke(New MethodInvoker(Sub() ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)))
                   Else
                       ed.BeginInvoke(New MethodInvoker(Sub() ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)))
                   End If
               End Sub
    End Function

    <Fact>
    Public Sub Agendamento_AddedThroughInclui_ThenEdited_CST0049()
        PreparaAgenda(9107, 10, 1)
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0049", 9107)
            Try
                Dim ag = AbreAgenda()
                ui.Responde("f77HistAgendaEdita", NovoAgendamento("T97", "15032024", "0930", "primeira entrevista"))
                ' Incluir opens the edit form modally, and the handler registered above fills and
                ' saves it. "15032024" and "0930" are expected to be stored as 2024-03-15 and
                ' 0930.
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluir)
                Application.DoEvents()
                Assert.Empty(ui.Mensagens)
                Assert.Equal("T97|2024-03-15|0930|primeira entrevista|ADMIN", Sessao.Valor("SELECT CONCAT_WS('|', CodAgendamento, DataRegistro, HoraRegistro, Observacao1, CodUsuario) FROM CST_HIST_AGENDAMENTO WHERE CodPessoa = 9107"))
                ' The list shows it.
                ag.grHistPerfil.Row = 1
                ag.grHistPerfil.Col = 0
                Assert.Equal("T97", ag.grHistPerfil.Text)

                ' EDITA on the row: the same appointment, date and hour locked, the note changed.
                Dispara(ag, "grHistPerfil_Click")
                Dim dataAberta As Boolean = True
                ui.Responde("f77HistAgendaEdita", Sub(f)
                                                      Dim ed = CType(f, Curric.f77HistAgendaEdita)
                                                      If ed.txObservacao.Text = "primeira entrevista" Then
                                                          dataAberta = ed.txeData.Enabled
                                                          ed.txObservacao.Text = "remarcada"
                                                          ed.BeginInvoke(New MethodInvoker(Sub() ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)))
                                                      Else
                                                          ed.BeginInvoke(New MethodInvoker(Sub() ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)))
                                                      End If
                                                  End Sub)
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBEDITA)
                Application.DoEvents()
                Assert.Empty(ui.Mensagens)
                Assert.False(dataAberta)
                ' One row with the new note shows the edit replaced the appointment rather than
                ' adding one.
                Assert.Equal(1, Conta("CST_HIST_AGENDAMENTO", 9107))
                Assert.Equal("remarcada", Sessao.Valor("SELECT Observacao1 FROM CST_HIST_AGENDAMENTO WHERE CodPessoa = 9107"))
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        Sessao.Executa("DELETE FROM CST_HIST_AGENDAMENTO WHERE CodPessoa = 9107")
    End Sub

    <Fact>
    Public Sub Agendamento_PastTheDailyLimit_IsRefused()
        ' The daily limit is 1 with action 1. Only the kind T98 and the date matter for the limit,
        ' since the row that fills it belongs to another person.
        PreparaAgenda(9108, 1, 1)
        ' Another person already holds the one appointment of that kind on that day.
        Sessao.Executa("INSERT INTO CST_HIST_AGENDAMENTO (CodPessoa, CodEmpresa, NroFilial, CodAgendamento, DataRegistro, HoraRegistro) VALUES (9109, '01', 91, 'T98', '2024-03-15', '1400')")
        Using ui As New UiDriver()
            Dim mdi = Inicia(ui, "CST0049", 9108)
            Try
                ' "Salva os dados?" when the refused appointment is closed: No.
                ui.RespostaMensagem = "No"
                Dim ag = AbreAgenda()
                ui.Responde("f77HistAgendaEdita", NovoAgendamento("T98", "15032024", "0930", "x"))
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluir)
                Application.DoEvents()
                ' The first message recorded is "Crítica", and no row exists for 9108.
                Assert.Equal("Crítica", ui.Mensagens(0))
                Assert.Equal(0, Conta("CST_HIST_AGENDAMENTO", 9108))

                ' Another day is free.
                ui.Mensagens.Clear()
                ' 16 March holds no T98 appointment, so the limit of 1 is not reached and the row
                ' is saved.
                ui.Responde("f77HistAgendaEdita", NovoAgendamento("T98", "16032024", "0930", "x"))
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.CRTBIncluir)
                Application.DoEvents()
                Assert.Equal(1, Conta("CST_HIST_AGENDAMENTO", 9108))
                ag.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SAI)
            Finally
                Encerra(ui, mdi)
            End Try
        End Using
        ' Both the tested person and the one seeded to fill the day are cleaned.
        Sessao.Executa("DELETE FROM CST_HIST_AGENDAMENTO WHERE CodPessoa IN (9108, 9109)")
    End Sub

End Class
