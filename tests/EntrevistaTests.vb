''' <summary>
''' The admission interview, through its menus (Cadastros/Relatórios > Entrevista de Admissão) and
''' the EA node of the résumé window: question type, group and question added; a form built with
''' two questions; a candidate's answers saved and read back; the tabulation's counts; the print
''' request of a form with answers; deleting a form that has answers. Rows of these tests are
''' named "T7..." and the people are 9771..9774.
''' </summary>
Public Class EntrevistaTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' Limpa runs before each test, so every fact starts without "T7" rows from an earlier run.
        ' The exact counts asserted below depend on that.
        Limpa()
    End Sub

    Private Shared Sub Limpa()
        ' Answers are removed first and groups last. Codes and names starting with "T7" mark this
        ' class's rows.
        Sessao.Executa("DELETE FROM CRL_ENTRADM_INDIV WHERE einCodFicha LIKE 'T7%'")
        Sessao.Executa("DELETE FROM CRL_ENTRADM_FICHADET WHERE efdCodFicha LIKE 'T7%'")
        Sessao.Executa("DELETE FROM CRL_ENTRADM_FICHAHDR WHERE efhCodFicha LIKE 'T7%'")
        Sessao.Executa("DELETE FROM CRL_ENTRADM_QUESTAO WHERE eqsCodGrupo LIKE 'T7%'")
        Sessao.Executa("DELETE FROM CRL_ENTRADM_TPQUESTAO WHERE etqDenominacao LIKE 'T7%'")
        Sessao.Executa("DELETE FROM CRL_QUESTAOADM_GRUPO WHERE egrCodGrupo LIKE 'T7%'")
        ' Each string holds a table and its person column, and " BETWEEN 9771 AND 9774" completes
        ' the WHERE clause.
        For Each t In {"MATRICULA_EXTERNA WHERE mteCodPessoa", "PESSOA_PESS WHERE pesCodPessoa", "PESSOA_FUNC WHERE pfuCodPessoa", "PESSOA_CANDIDATO WHERE pcaCodPessoa"}
            Sessao.Executa("DELETE FROM " & t & " BETWEEN 9771 AND 9774")
        Next
    End Sub

    ''' <summary>Type 9701 (3 columns), textual type 9702, group T7G, questions 9701/9702, form T7F with both.</summary>
    Private Shared Sub FichaComDuasQuestoes()
        ' The values are positional, so they follow each table's column order. Question 9701 is
        ' placed first on form T7F and 9702 second.
        Sessao.Executa("INSERT INTO CRL_ENTRADM_TPQUESTAO VALUES (9701, 'T7 Escala', 0, 3), (9702, 'T7 Texto', 1, 1)")
        Sessao.Executa("INSERT INTO CRL_QUESTAOADM_GRUPO VALUES ('T7G', 'T7 Grupo')")
        Sessao.Executa("INSERT INTO CRL_ENTRADM_QUESTAO VALUES (9701, 9701, 'T7 Como avalia a empresa?', NULL, 'T7G'), (9702, 9702, 'T7 Comentários', NULL, 'T7G')")
        Sessao.Executa("INSERT INTO CRL_ENTRADM_FICHAHDR VALUES ('T7F', 'T7 Ficha')")
        Sessao.Executa("INSERT INTO CRL_ENTRADM_FICHADET VALUES ('T7F', 9701, 1), ('T7F', 9702, 2)")
    End Sub

    ''' <summary>A person of company 01 (candidate 1 or employee 0), registered or admitted in March 2026.</summary>
    Private Shared Sub Pessoa(cod As Integer, candidato As Integer)
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesNomeExtenso) VALUES (" & cod & ", 'Pessoa T7 " & cod & "')")
        ' The person code is written twice in MATRICULA_EXTERNA. Candidates also get a
        ' PESSOA_CANDIDATO row dated 2026-03-10, which falls inside the March periods the reports
        ' use.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA VALUES ('01', " & candidato & ", 1, '', " & cod & ", " & cod & ", 'Pessoa T7 " & cod & "', '1')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC VALUES (" & cod & ", NULL, '2026-03-10')")
        If candidato = 1 Then Sessao.Executa("INSERT INTO PESSOA_CANDIDATO (pcaCodPessoa, pcaDtRegistro) VALUES (" & cod & ", '2026-03-10')")
    End Sub

    Private Shared Sub Resposta(cod As Integer, questao As Integer, coluna As Integer, texto As String)
        ' Always answers form T7F number 1 of company 01. A Nothing text is written as SQL NULL
        ' and any other text is quoted, for example Resposta(9772, 9702, 0, "Sim").
        Sessao.Executa("INSERT INTO CRL_ENTRADM_INDIV (einCodEmpresa, einCodPessoa, einCodFicha, einNroFicha, einCodQuestao, einColunaResposta, einTextoResposta1) VALUES ('01', " & cod & ", 'T7F', 1, " & questao & ", " & coluna & ", " & If(texto Is Nothing, "NULL", "'" & texto & "'") & ")")
    End Sub

    ''' <summary>Answers the pick list: searches for the text and confirms the first row.</summary>
    Private Shared Function Escolhe(busca As String) As Action(Of Form)
        Return Sub(p)
                   UiDriver.Campo(p, "txtProcura").Text = busca
                   UiDriver.Clica(p, "cmdOK")
               End Sub
    End Function

    ''' <summary>
    ''' The argument is a table name followed by its WHERE clause.
    ''' </summary>
    Private Shared Function Conta(sql As String) As Integer
        Return CInt(Sessao.Valor("SELECT COUNT(*) FROM " & sql))
    End Function

    <Fact>
    Public Sub QuestionType_Group_AndQuestion_AreAddedThroughTheirForms()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuCadEntrAdmOpc(0).PerformClick()
            Dim ft = Curric.My.MyProject.Forms.f77EntrAdmTpQuestao
            ft.CRTBAR1.CR_ClicaBotao(3)
            ' The form fills txCodigo after the first toolbar click, and the test reads that code
            ' to find the saved row.
            Dim tipo = CInt(ft.txCodigo.Text)
            ft.txDenominacao.Text = "T7 Tipo colunas"
            ft.cbTipoResposta.ListIndex = 0
            ft.txNroColunas.Text = "4"
            ft.CRTBAR1.CR_ClicaBotao(6)
            Assert.Equal(4, CInt(Sessao.Valor("SELECT etqNroColunas FROM CRL_ENTRADM_TPQUESTAO WHERE etqTipoQuestao = " & tipo & " AND etqDenominacao = 'T7 Tipo colunas' AND etqTipoResposta = 0")))
            ft.Close()

            mdi.mnuCadEntrAdmOpc(1).PerformClick()
            Dim fg = Curric.My.MyProject.Forms.f77EntrAdmGrpQuestao
            fg.CRTBAR1.CR_ClicaBotao(3)
            fg.txCodigo.Text = "T7G"
            fg.txDenominacao.Text = "T7 Grupo"
            fg.CRTBAR1.CR_ClicaBotao(6)
            Assert.Equal("T7 Grupo", Sessao.Valor("SELECT egrDenominacao FROM CRL_QUESTAOADM_GRUPO WHERE egrCodGrupo = 'T7G'"))
            fg.Close()

            ' The question's type and group are picked from their lists.
            mdi.mnuCadEntrAdmOpc(2).PerformClick()
            Dim fq = Curric.My.MyProject.Forms.f77EntrAdmQuestoes
            fq.CRTBAR1.CR_ClicaBotao(3)
            Dim questao = CInt(fq.txCodigo.Text)
            ' Each picker opens modally from its button, so an answer is registered just before
            ' each button, with the text to search for.
            ui.Responde("frmPickList", Escolhe("T7 Tipo colunas"))
            fq.cmdPlTipo.PerformClick()
            ui.Responde("frmPickList", Escolhe("T7 Grupo"))
            fq.cmdPlGrupo.PerformClick()
            fq.txTexto.Text = "T7 Como avalia o processo?"
            fq.CRTBAR1.CR_ClicaBotao(6)
            Assert.Equal(1, Conta("CRL_ENTRADM_QUESTAO WHERE eqsCodQuestao = " & questao & " AND eqsTipoQuestao = " & tipo & " AND eqsCodGrupo = 'T7G' AND eqsTexto = 'T7 Como avalia o processo?'"))
            fq.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub Form_IsBuiltWithTwoQuestionsInOrder()
        FichaComDuasQuestoes()
        ' Removes only the header and lines that FichaComDuasQuestoes made, leaving the types,
        ' group and questions for the form to use.
        Sessao.Executa("DELETE FROM CRL_ENTRADM_FICHADET WHERE efdCodFicha = 'T7F'")
        Sessao.Executa("DELETE FROM CRL_ENTRADM_FICHAHDR WHERE efhCodFicha = 'T7F'")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuCadEntrAdmOpc(4).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f77EntrAdmFichaHeader
            f.CRTBAR1.CR_ClicaBotao(3)
            f.txCodigo.Text = "T7F"
            f.txDenominacao.Text = "T7 Ficha"
            f.CRTBAR1.CR_ClicaBotao(6)
            Assert.True(f.frQuestoes.Enabled)
            ' Adding 9702 first and then 9701 sets efdOrdemQuestao by the order of adding: 9702
            ' gets 1 and 9701 gets 2, the reverse of the code order.
            For Each q In {"9702", "9701"}
                f.txQuestao.Text = q
                f.cmdAdiciona.PerformClick()
            Next
            Assert.Equal("T7 Ficha", Sessao.Valor("SELECT efhDenominacao FROM CRL_ENTRADM_FICHAHDR WHERE efhCodFicha = 'T7F'"))
            Assert.Equal(1, Conta("CRL_ENTRADM_FICHADET WHERE efdCodFicha = 'T7F' AND efdCodQuestao = 9702 AND efdOrdemQuestao = 1"))
            Assert.Equal(1, Conta("CRL_ENTRADM_FICHADET WHERE efdCodFicha = 'T7F' AND efdCodQuestao = 9701 AND efdOrdemQuestao = 2"))
            f.Grid2.Row = 2
            f.Grid2.Col = 1
            Assert.Equal("9701", f.Grid2.Text)
            f.CRTBAR1.CR_ClicaBotao(7)
            f.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub CandidatesAnswers_AreSavedFromTheResume_ListedInItsTree_AndReadBack()
        FichaComDuasQuestoes()
        Pessoa(9771, 1)
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim cv = Sessao.AbreCurriculo(mdi, 2, "9771")
            Assert.Equal(9771, Curric.A_CCrl.CV_colCodPessoa)
            ' Clicking the EA node must enable toolbar button 4, and that button later opens the
            ' person's interview forms.
            UiDriver.Clique(cv, "tvCV_NodeClick", cv.tvCV.Nodes("EA"))
            Assert.True(cv.CRTBAR1.CR_BotaoAtivo(4))

            ' Alterar opens the person's interview forms; a new one is answered there and saved.
            Dim feito = False
            ' feito makes the handler act only once, so any later showing of the form is left
            ' alone.
            ui.Responde("f77EntrAdmFichaIndiv", Sub(x)
                                                    If feito Then Exit Sub
                                                    feito = True
                                                    Dim fi = CType(x, Curric.f77EntrAdmFichaIndiv)
                                                    fi.CRTBAR1.CR_ClicaBotao(3)
                                                    fi.cbFicha.ListIndex = fi.cbFicha.FindStringExact("T7F - T7 Ficha")
                                                    fi.Grid2.Row = 1
                                                    UiDriver.Clique(fi, "Grid2_Click")
                                                    ' Column index 2 for question 9701 is expected to be
                                                    ' stored as einColunaResposta 2.
                                                    fi.cbColuna.ListIndex = 2
                                                    fi.Grid2.Row = 2
                                                    UiDriver.Clique(fi, "Grid2_Click")
                                                    fi.txResposta.Text = "Boa comunicação"
                                                    fi.CRTBAR1.CR_ClicaBotao(6)
                                                    fi.CRTBAR1.CR_ClicaBotao(1)
                                                End Sub)
            cv.CRTBAR1.CR_ClicaBotao(4)
            Assert.True(feito)
            Assert.Equal(2, CInt(Sessao.Valor("SELECT einColunaResposta FROM CRL_ENTRADM_INDIV WHERE einCodEmpresa = '01' AND einCodPessoa = 9771 AND einCodFicha = 'T7F' AND einNroFicha = 1 AND einCodQuestao = 9701")))
            Assert.Equal("Boa comunicação", Sessao.Valor("SELECT einTextoResposta1 FROM CRL_ENTRADM_INDIV WHERE einCodPessoa = 9771 AND einCodQuestao = 9702"))
            ' The saved form appears in the tree under the key "EA" plus code, slash and number,
            ' for example "EAT7F/1".
            Dim no = cv.tvCV.Nodes("EAT7F/1")
            Assert.Equal("T7F/1 - T7 Ficha", no.Text)

            ' The listed form is opened again and its answers are read back.
            Dim lidas As New List(Of String)
            ' The guard on lidas.Count makes the handler read the answers only once. Column 3 of
            ' Grid2 shows each answer: "2" for the column answer and the text for the written one.
            ui.Responde("f77EntrAdmFichaIndiv", Sub(x)
                                                    If lidas.Count > 0 Then Exit Sub
                                                    Dim fi = CType(x, Curric.f77EntrAdmFichaIndiv)
                                                    fi.Grid1.Row = 1
                                                    UiDriver.Clique(fi, "Grid1_Click")
                                                    For r = 1 To 2
                                                        fi.Grid2.Row = r
                                                        fi.Grid2.Col = 3
                                                        lidas.Add(fi.Grid2.Text)
                                                    Next
                                                    fi.CRTBAR1.CR_ClicaBotao(1)
                                                End Sub)
            UiDriver.Clique(cv, "tvCV_NodeClick", no)
            cv.CRTBAR1.CR_ClicaBotao(4)
            Assert.Equal({"2", "Boa comunicação"}, lidas)
            cv.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub Tabulation_CountsTheAnswersOfThePeriod()
        FichaComDuasQuestoes()
        ' Three employees answer question 9701: 9772 and 9773 choose column 2 and 9774 chooses
        ' column 3. Only 9772 writes "Sim" for 9702.
        For Each p In {9772, 9773, 9774}
            Pessoa(p, 0)
        Next
        Resposta(9772, 9701, 2, Nothing)
        Resposta(9772, 9702, 0, "Sim")
        Resposta(9773, 9701, 2, Nothing)
        Resposta(9774, 9701, 3, Nothing)
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuImprEntrAdmOpc(1).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f77EntrAdmFichaTabulacao
            ui.Responde("frmPickList", Escolhe("T7 Ficha"))
            f.cmdPlFicha.PerformClick()
            Assert.Equal("T7F", f.txCodFicha.Text)
            f.txDataInicio.Text = "01/03/2026"
            f.txDataFinal.Text = "31/03/2026"
            f.CRTBAR1.CR_ClicaBotao(9)

            ' The tabulation rows are kept per workstation number, so each query filters on this
            ' session's station.
            Dim est = CR77LibLogin.HSIS.NroEstacao
            Dim linha = Function(col As Integer) Sessao.Valor("SELECT CONCAT(etiFreqResposta, '/', etiTotalRespostas, '/', etiPercentual) FROM CRL_ENTRADM_TABIMP WHERE etiNroEstacao = " & est & " AND etiCodQuestao = 9701 AND etiNroColunaResp = " & col)
            ' Worked example: 2 of the 3 answers chose column 2, giving 2/3/66.67, and 1 chose
            ' column 3, giving 1/3/33.33.
            Assert.Equal("2/3/66.67", linha(2))
            Assert.Equal("1/3/33.33", linha(3))
            Assert.Equal("Sim", Sessao.Valor("SELECT etiTextoResposta1 FROM CRL_ENTRADM_TABIMP WHERE etiNroEstacao = " & est & " AND etiCodQuestao = 9702 AND etiTipo = 1 AND etiCodPessoa = 9772"))
            ' Three rows in all: the two column counts for 9701 and one text row for 9702. No row
            ' is made for a column nobody chose.
            Assert.Equal(3, Conta("CRL_ENTRADM_TABIMP WHERE etiNroEstacao = " & est))
            ' The last report window opened is the tabulation's. It names three forms, one per
            ' person who answered.
            Dim rel = Application.OpenForms.Cast(Of Form).Last(Function(x) x.Name = "frmRelatorio")
            Assert.Contains("NroFichas= 3", UiDriver.Campo(rel, "txtRelatorio").Text)
            rel.Close()
            f.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub PrintRequest_ForAFormWithAnswers_NamesTheFormAndThePeriod()
        FichaComDuasQuestoes()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuImprEntrAdmOpc(0).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f77EntrAdmFichaImp
            f.opCand_001.Value = True
            ui.Responde("frmPickList", Escolhe("T7 Ficha"))
            f.cmdPlst_001.PerformClick()
            f.txeDataInicio.Text = "05/03/2026"
            f.txeDataFinal.Text = "31/03/2026"
            f.chkFichaPre.Value = 1
            ' The time is taken one second earlier, so a file written within the same second still
            ' passes the LastWriteTime filter. The newest file written since then is read.
            Dim antes = Now.AddSeconds(-1)
            f.CRTBAR1.CR_ClicaBotao(9)

            Dim arquivo = New IO.DirectoryInfo(IO.Path.GetTempPath()).GetFiles("curric-relatorio-*.txt").Where(Function(a) a.LastWriteTime >= antes).OrderBy(Function(a) a.LastWriteTime).Last()
            Dim texto = IO.File.ReadAllText(arquivo.FullName)
            Assert.Contains("rafadr", texto)
            Assert.Contains("CodFicha= 'T7F'", texto)
            ' The candidate option filters on PESSOA_CANDIDATO.pcaDtRegistro. The typed period
            ' from 05/03/2026 to 31/03/2026 becomes Date(2026,3,5) to Date(2026,3,31).
            Assert.Contains("{MATRICULA_EXTERNA.mteCodEmpresa} = '01' AND {PESSOA_CANDIDATO.pcaDtRegistro} in Date(2026,3,5) to  Date(2026,3,31)", texto)
            For Each rel In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Name = "frmRelatorio").ToList()
                rel.Close()
            Next
            f.Close()
            Assert.Empty(ui.Mensagens)
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub DeletingAFormWithAnswers_AsksFirst_ThenDeletesItsQuestionsAndAnswers()
        FichaComDuasQuestoes()
        ' One answer on T7F is enough for the delete to ask first. No person rows are needed for
        ' this.
        Resposta(9771, 9701, 1, Nothing)
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            mdi.mnuCadEntrAdmOpc(4).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f77EntrAdmFichaHeader
            ' The form is picked in the list.
            f.Grid1.Col = 0
            ' Searches the data rows from 1 for the row whose column 0 reads "T7F". The search
            ' moves Row as it looks, then the found index is assigned.
            f.Grid1.Row = Enumerable.Range(1, f.Grid1.Rows - 1).First(Function(r)
                                                                          f.Grid1.Row = r
                                                                          Return f.Grid1.Text = "T7F"
                                                                      End Function)
            UiDriver.Clique(f, "Grid1_Click")
            ' "No" to the confirmation leaves the header and the answer in place. Only the message
            ' "Exclusão de Ficha" is recorded.
            ui.RespostaMensagem = "No"
            f.CRTBAR1.CR_ClicaBotao(5)
            Assert.Equal({"Exclusão de Ficha"}, ui.Mensagens)
            Assert.Equal(1, Conta("CRL_ENTRADM_FICHAHDR WHERE efhCodFicha = 'T7F'"))
            Assert.Equal(1, Conta("CRL_ENTRADM_INDIV WHERE einCodFicha = 'T7F'"))

            ' With "Yes", the header, its question lines and its answers are all removed.
            ui.RespostaMensagem = "Yes"
            f.CRTBAR1.CR_ClicaBotao(5)
            Assert.Equal(0, Conta("CRL_ENTRADM_FICHAHDR WHERE efhCodFicha = 'T7F'"))
            Assert.Equal(0, Conta("CRL_ENTRADM_FICHADET WHERE efdCodFicha = 'T7F'"))
            Assert.Equal(0, Conta("CRL_ENTRADM_INDIV WHERE einCodFicha = 'T7F'"))
            f.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

End Class
