''' <summary>
''' The Importação menu: the job-code mapping (f76CargoParaSelecao), the import from a source
''' database reached through its DSN (f76Importacao + f76Login, DSN CURRIC_ORIGEM) and the import
''' from a folder of CRL_*.TXT files (f77ImportacaoTXT), each run through the main window as a
''' user would; then the import's refusals. Each test keeps to its own CPFs (900000...).
''' </summary>
Public Class ImportacaoTests

    ''' <summary>
    ''' ODBC connection string for the source database, used only by ExecutaOrigem to seed the
    ''' tables the database import reads, outside the application's own session.
    ''' </summary>
    Private Const ORIGEM As String = "DSN=CURRIC_ORIGEM;UID=curric;PWD=curric"

    ''' <summary>
    ''' The culture is set to pt-BR on the test thread so that the day-first dates in the fixtures,
    ''' such as "31/03/2020", read as day/month.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' Lookups the import checks codes against, the person type, the branch and an internal job.
        For Each l In {"AREA|T90|Área de Teste", "ESTADO|SP|São Paulo", "ESTCIVIL|1|Solteiro", "NACIONAL|10|Brasileiro",
                       "GRAUINST|07|Superior completo", "MOTVOSAI|01|Pedido de demissão", "NIVELCUR|3|Graduação"}
            ' Each entry is "table|code|denomination". For example, "ESTADO|SP|São Paulo" gives
            ' p(0) = "ESTADO", p(1) = "SP" and p(2) = "São Paulo".
            Dim p = l.Split("|"c)
            ' REPLACE INTO inserts the row or overwrites the one with the same key, so the
            ' constructor can run before every test without failing on rows an earlier test left.
            Sessao.Executa("REPLACE INTO " & p(0) & " (cadCodDetAssunto, cadDenominacao) VALUES ('" & p(1) & "', '" & p(2) & "')")
        Next
        ' The person type that both import screens pick by its "T9" prefix.
        Sessao.Executa("REPLACE INTO TIPO_PESSOA (tppCodTipoPessoa, tppDenominacao, tppTipoFisJur, tppPesFisCadastro, tppCodAgrupMatr, tppImpCurriculo) VALUES ('T9', 'Candidato Teste', 1, 1, '', 1)")
        ' Branch 1 of company 01, which the screens pick with the prefix "1 - ".
        Sessao.Executa("REPLACE INTO FILIAL (filCodEmpresa, filNroFilial, filNome) VALUES ('01', 1, 'Matriz')")
        ' Job 10 of company 01 is the target of the WEB001/WEB002 mappings and the item the pick
        ' list selects in the mapping test.
        Sessao.Executa("REPLACE INTO CES_CARGO (CodEmpresa, CodCargo, Denominacao, Habilitado) VALUES ('01', '10', 'Analista de Sistemas', 0)")
    End Sub

    ' ---- helpers ----------------------------------------------------------------------------

    ''' <summary>Removes the people with these CPFs (as an earlier run left them) from every table.</summary>
    Private Shared Sub EsquecePessoas(ParamArray cpfs As String())
        ' A CPF with no stored person is skipped, so the helper can be called on a fresh database
        ' or twice in a row.
        For Each cpf In cpfs
            ' The CPF is the only way to reach the person's internal code, which keys every table
            ' cleared below.
            Dim cod = Sessao.Valor("SELECT pfiCodPessoa FROM PESSOA_FISICA WHERE pfiCPFNumeroDigito = '" & cpf & "'")
            ' The lookup can come back as Nothing or as DBNull; both mean there is nothing to
            ' remove.
            If cod Is Nothing OrElse TypeOf cod Is DBNull Then Continue For
            ' The curriculum tables are cleared first, keyed by CodPessoa; the person rows
            ' themselves go last.
            For Each t In {"CRL_FORMACAO_ESCOLAR", "CRL_CURSO", "CRL_EXPERIENCIA", "CRL_REFERENCIA", "CRL_INTERESSE", "CRL_OUTRA_EXPERIENCIA", "CRL_CONHEC_ESPECIF"}
                Sessao.Executa("DELETE FROM " & t & " WHERE CodPessoa = " & cod)
            Next
            ' The candidate, process and external-registration rows are removed before the two
            ' person rows they refer to.
            Sessao.Executa("DELETE FROM PESSOA_CANDIDATO WHERE pcaCodPessoa = " & cod)
            Sessao.Executa("DELETE FROM RES_PROC_CANDIDATO WHERE cnpCodPessoa = " & cod)
            Sessao.Executa("DELETE FROM MATRICULA_EXTERNA WHERE mteCodPessoa = " & cod)
            ' PESSOA_FISICA is deleted before PESSOA_PESS; after this line the CPF lookup above
            ' can no longer find the code.
            Sessao.Executa("DELETE FROM PESSOA_FISICA WHERE pfiCodPessoa = " & cod)
            Sessao.Executa("DELETE FROM PESSOA_PESS WHERE pesCodPessoa = " & cod)
        Next
    End Sub

    ''' <summary>
    ''' Used only after an import, when the CPF is expected to have been stored, to turn it into the
    ''' code the assertions query by.
    ''' </summary>
    Private Shared Function CodPessoa(cpf As String) As Integer
        Return CInt(Sessao.Valor("SELECT pfiCodPessoa FROM PESSOA_FISICA WHERE pfiCPFNumeroDigito = '" & cpf & "'"))
    End Function

    ''' <summary>
    ''' Short alias so the assertions read as Valor(...) against the application database.
    ''' </summary>
    Private Shared Function Valor(sql As String) As Object
        Return Sessao.Valor(sql)
    End Function

    ''' <summary>
    ''' Each statement opens and disposes its own connection to the source DSN, so seeding the
    ''' source never touches the application's session.
    ''' </summary>
    Private Shared Sub ExecutaOrigem(sql As String)
        Using cnx As New Data.Odbc.OdbcConnection(ORIGEM)
            cnx.Open()
            Using cmd As New Data.Odbc.OdbcCommand(sql, cnx)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Picks the item of the selector's inner combo (CRTPES/CRFILIAL) that starts with texto.</summary>
    Private Shared Sub Escolhe(f As Form, combo As String, texto As String)
        ' UiDriver.Campo finds the control by name inside the selector.
        Dim cb = CType(UiDriver.Campo(f, combo), ComboBox)
        ' FindIndex returns -1 when no item matches, which leaves the combo with no selection. The
        ' match is by prefix, so "1 - " picks an item starting "1 - " but not one starting "10 -
        ' ".
        cb.SelectedIndex = cb.Items.Cast(Of Object).ToList().FindIndex(Function(i) CStr(i).StartsWith(texto))
    End Sub

    ''' <summary>Answers the summary window: keeps its text and closes it.</summary>
    Private Shared Sub GuardaResumo(ui As UiDriver, resumos As List(Of String))
        ' Registered before the import starts, so the handler is in place whenever frmResumo
        ' appears.
        ui.Responde("frmResumo", Sub(f)
                                     ' The text is read before closing, since the form's controls
                                     ' go away once it is closed.
                                     resumos.Add(UiDriver.Campo(f, "txtResumo").Text)
                                     ' The close is queued on the form's message loop rather than
                                     ' called inside the handler.
                                     f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                                 End Sub)
    End Sub

    ''' <summary>f76Login as a user fills it: database kind, DSN, user and password, Conecta, Continua.</summary>
    Private Shared Function Conecta(dsn As String) As Action(Of Form)
        ' Returned as a lambda so AbreImportacao can register it with ui.Responde before the click
        ' that shows f76Login.
        Return Sub(f)
                   Dim lg = CType(f, Curric.f76Login)
                   ' Selects the third entry of the database-kind list.
                   lg.cbBanco.SelectedIndex = 2
                   ' FindStringExact returns -1 for a DSN not in the list, leaving no selection.
                   lg.cbDSN.SelectedIndex = lg.cbDSN.FindStringExact(dsn)
                   lg.txUserID.Text = "curric"
                   lg.txUserPWD.Text = "curric"
                   ' The connection is opened with cmdAbreBD before cmdContinua is pressed, the
                   ' same order a user follows.
                   UiDriver.Clica(f, "cmdAbreBD")
                   UiDriver.Clica(f, "cmdContinua")
               End Sub
    End Function

    ''' <summary>Opens Importação > Importa Currículos > Banco Access (toolbar IMPORTA) and the source DSN.</summary>
    Private Shared Function AbreImportacao(ui As UiDriver, mdi As Curric.MDICurriculo, dsn As String) As Curric.f76Importacao
        ' The toolbar button opens the default f76Importacao instance that the next line takes.
        mdi.Toolbar_Button11.PerformClick()
        Dim f = Curric.My.MyProject.Forms.f76Importacao
        Assert.True(f.Visible)
        ' The login handler must be registered before cmdAbreBanco is clicked, since that click is
        ' what shows f76Login.
        ui.Responde("f76Login", Conecta(dsn))
        f.cmdAbreBanco.PerformClick()
        ' Pending messages are processed, including the login's queued clicks, so the caller sees
        ' the form's state after the connection attempt.
        Application.DoEvents()
        Return f
    End Function

    ' One line of each person file; fields as o77CVImportaTXT reads them.
    Private Shared Function LinhaDP(cpf As String, nome As String) As String
        ' 21 fields joined by ";". The third is the first word of the name, so "Carla Texto" gives
        ' "Carla".
        Return String.Join(";", {cpf, nome, nome.Split(" "c)(0), "Rua A", "10", "", "Centro", "Campinas", "SP", "13000-000",
                                 "19 3333-4444", "", "", "x@y.br", "", "19 99999-0000", "", "", "", "", ""})
    End Function

    Private Shared Function LinhaPF(cpf As String) As String
        ' VB bounds are inclusive, so c(64) holds 65 fields, indexes 0 to 64. Every field starts
        ' as "" and only those set below carry values.
        Dim c(64) As String
        For i = 0 To 64 : c(i) = "" : Next
        ' Dates are day-first, as the pt-BR culture set in the constructor reads them.
        c(0) = cpf : c(1) = "Maria" : c(3) = "10" : c(7) = "15/05/1990" : c(8) = "Campinas" : c(9) = "SP"
        c(10) = "1" : c(11) = "1" : c(12) = "10" : c(13) = "123456" : c(14) = "01/02/2008" : c(15) = "SSP" : c(16) = "SP"
        ' "07" is the same value as the GRAUINST code seeded in the constructor.
        c(30) = "07"
        Return String.Join(";", c)
    End Function

    Private Shared Function LinhaPC(cpf As String, cargo As String) As String
        ' 25 fields (0 to 24). Field 1 is the external job code that the import maps through
        ' RES_CARGO_SELECAO, so WEB001 becomes job 10 once that mapping exists.
        Dim c(24) As String
        For i = 0 To 24 : c(i) = "" : Next
        c(0) = cpf : c(1) = cargo : c(3) = "3000" : c(4) = "5000" : c(5) = "1" : c(6) = "1"
        ' Vehicle flags at the end of the line: numbers, never blank.
        For i = 15 To 24 : c(i) = "0" : Next
        ' Fields 15 to 24 hold "0", so only fields 2 and 7 to 14 stay blank.
        Return String.Join(";", c)
    End Function

    ''' <summary>A folder with the ten CRL_*.TXT files: the people and a course and an experience each.</summary>
    Private Shared Function PastaTxt(pessoas As String(,), Optional areaCurso As String = "T90") As String
        ' A GUID in "N" format makes a fresh folder for each call. The trailing separator lets
        ' file names be appended with & and is kept in what TxtDir is compared with.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "crltxt_" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(dir)
        Dim dp As New List(Of String), pf As New List(Of String), pc As New List(Of String)
        Dim cr As New List(Of String), ex As New List(Of String)
        ' GetUpperBound(0) is the last row of the (CPF, name) array. Two people give 1, so i runs
        ' 0 and 1.
        For i = 0 To pessoas.GetUpperBound(0)
            Dim cpf = pessoas(i, 0)
            dp.Add(LinhaDP(cpf, pessoas(i, 1)))
            pf.Add(LinhaPF(cpf))
            pc.Add(LinhaPC(cpf, "WEB001"))
            ' A 13-field course line. The row index goes into the denomination, so the second
            ' person's course is "Excel 1", and areaCurso lets a test pass an area code that was
            ' never seeded.
            cr.Add(cpf & ";01/03/2020;31/03/2020;Excel " & i & ";" & areaCurso & ";SENAC;Campinas;SP;Brasil;40;1;obs;1")
            ' The experience line always uses area T90, and its company name carries the row
            ' index, as in "ACME 1".
            ex.Add(cpf & ";T90;ACME " & i & ";Analista;Campinas;SP;Brasil;01/02/2018;31/12/2020;01;obs;1")
        Next
        IO.File.WriteAllLines(dir & "CRL_DADOS_PESSOAIS.TXT", dp)
        IO.File.WriteAllLines(dir & "CRL_PESSOA_FISICA.TXT", pf)
        IO.File.WriteAllLines(dir & "CRL_PESSOA_CANDIDATO.TXT", pc)
        IO.File.WriteAllLines(dir & "CRL_CURSO.TXT", cr)
        IO.File.WriteAllLines(dir & "CRL_EXPERIENCIA.TXT", ex)
        ' The remaining five files are written empty, so the folder has all ten files: five with
        ' lines and five without.
        For Each n In {"CRL_FORMACAO_ESCOLAR", "CRL_REFERENCIA", "CRL_INTERESSE", "CRL_OUTRA_EXPERIENCIA", "CRL_CONHEC_ESPECIF"}
            IO.File.WriteAllText(dir & n & ".TXT", "")
        Next
        Return dir
    End Function

    ''' <summary>
    ''' As ADMIN: Importação > Importa Currículos > Arquivo Texto with person type T9 and branch 1; the
    ''' folder picked with "..." (CRL_DADOS_PESSOAIS.TXT chosen in the file dialog); Importa. Once the
    ''' summary is shown, confere gets the driver and the summary text; the folder is then removed.
    ''' </summary>
    Private Shared Sub ImportaTxt(dir As String, confere As Action(Of UiDriver, String))
        ' Filled by the GuardaResumo handler once the summary window appears.
        Dim resumos As New List(Of String)
        Using ui As New UiDriver()
            GuardaResumo(ui, resumos)
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Every message box the import raises is answered "OK", so none of them blocks the
            ' run.
            ui.RespostaMensagem = "OK"
            mdi.mnuImporOpcC(1).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f77ImportacaoTXT
            ' This screen's list is matched by the prefix "T9-", while f76Importacao's combo is
            ' matched with "T9 - ".
            f.cbTipoPessoa.SelectedIndex = f.cbTipoPessoa.FindString("T9-")
            Escolhe(f, "cboFilial", "1 - ")
            ' The "..." button opens a file-open dialog. The test types a file inside the folder,
            ' and the form keeps that file's folder.
            ui.Responde("Selecione Diretório Origem", Sub(d)
                                                          ' The editable combo (DropDown style) is taken as
                                                          ' the dialog's file-name box.
                                                          Dim nome = d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                                          nome.Text = dir & "CRL_DADOS_PESSOAIS.TXT"
                                                          ' The button is found by its caption "Open", so this
                                                          ' depends on the dialog's English text.
                                                          Dim abre = d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open")
                                                          ' The click is queued on the dialog's message loop
                                                          ' rather than run inside the handler.
                                                          d.BeginInvoke(New MethodInvoker(AddressOf abre.PerformClick))
                                                      End Sub)
            f.CmdBusca.PerformClick()
            ' The folder must come back with its trailing separator to equal dir.
            Assert.Equal(dir, f.TxtDir.Text)
            f.cmdImporta.PerformClick()
            ' DoEvents lets the import's queued work run before the wait for the summary begins.
            Application.DoEvents()
            Assert.True(Sessao.Espera(Function() resumos.Count > 0))
            ' The check runs while the import window and main window are still open, right after
            ' the summary has been captured.
            confere(ui, resumos(0))
            f.Close()
            Sessao.Encerra(ui, mdi)
        End Using
        ' The folder is removed only after the Using block completes, so an assertion that throws
        ' inside confere leaves it in the temp path.
        IO.Directory.Delete(dir, True)
    End Sub

    ''' <summary>True once no progress window ("Processando") is left on screen.</summary>
    Private Shared Function SemProgresso() As Boolean
        ' The summary can appear while the progress window is still visible, so the tests wait on
        ' this before querying the database.
        Return Not Application.OpenForms.Cast(Of Form).Any(Function(x) x.Name = "frmProgresso" AndAlso x.Visible)
    End Function

    ' ---- jobs -------------------------------------------------------------------------------

    <Fact>
    Public Sub Mapping_IsAddedEditedAndDeleted()
        ' A WEB001 row left by the TXT test would make the new insert collide, so it is cleared
        ' first.
        Sessao.Executa("DELETE FROM RES_CARGO_SELECAO WHERE CodCargoSelecao = 'WEB001'")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' Menu item 0 of Importação opens the job-mapping screen.
            mdi.mnuImporOpc(0).PerformClick()
            Dim f = Curric.My.MyProject.Forms.f76CargoParaSelecao
            ' The pick list opened by cmdPlst is answered by selecting job "10", the one seeded in
            ' the constructor.
            ui.Responde("frmPickList", Sub(p)
                                           Dim lv = CType(UiDriver.Campo(p, "lvLista"), ListView)
                                           lv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "10").Selected = True
                                           UiDriver.Clica(p, "cmdOK")
                                       End Sub)

            ' Toolbar button 3 starts a new mapping. Button 6 below is the one after which the row
            ' is in RES_CARGO_SELECAO.
            f.CRTBAR1.CR_ClicaBotao(3)
            f.txCodPublico.Text = "WEB001"
            f.txDenominacao.Text = "Analista de Sistemas (site)"
            f.cmdPlst.PerformClick()
            Assert.Equal("10", f.txCodCargo.Text)
            ' The caption is filled from CES_CARGO's denomination of the picked job.
            Assert.Equal("Analista de Sistemas", f.lblCargo.Caption)
            f.CRTBAR1.CR_ClicaBotao(6)
            Assert.Equal("10", Valor("SELECT CodCargo FROM RES_CARGO_SELECAO WHERE CodCargoSelecao = 'WEB001'"))
            ' Tree nodes are keyed by "S" followed by the external code.
            Dim no = f.TVCargos.Nodes("SWEB001")
            Assert.Equal("WEB001 - Analista de Sistemas (site)", no.Text)

            ' A click on the node loads the mapping for editing.
            UiDriver.Clique(f, "TVCargos_NodeClick", no)
            Assert.Equal("Analista de Sistemas (site)", f.txDenominacao.Text)
            ' While a mapping is being edited its external code stays locked, because that code
            ' identifies the row being saved.
            Assert.False(f.txCodPublico.Enabled)
            f.txDenominacao.Text = "Analista de Sistemas Pleno"
            f.CRTBAR1.CR_ClicaBotao(6)
            Assert.Equal("Analista de Sistemas Pleno", Valor("SELECT Denominacao FROM RES_CARGO_SELECAO WHERE CodCargoSelecao = 'WEB001'"))
            Assert.Equal("WEB001 - Analista de Sistemas Pleno", f.TVCargos.Nodes("SWEB001").Text)

            ' The node is clicked again to load the mapping before toolbar button 5, whose
            ' confirmation is answered "Yes".
            UiDriver.Clique(f, "TVCargos_NodeClick", f.TVCargos.Nodes("SWEB001"))
            ui.RespostaMensagem = "Yes"
            f.CRTBAR1.CR_ClicaBotao(5)
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM RES_CARGO_SELECAO WHERE CodCargoSelecao = 'WEB001'")))
            ' The node must be gone from the tree as well as from the table.
            Assert.DoesNotContain("SWEB001", f.TVCargos.Nodes.Cast(Of VBLibrary.VB6Node).Select(Function(n) n.Key))
            f.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub SourceDatabase_TwoCandidatesAreImported_WithTheirCoursesAndExperience()
        ' The people from an earlier run are removed, so the import creates them rather than
        ' finding them.
        EsquecePessoas("90000000191", "90000000272")
        ' Only WEB002 is mapped (to job 10). The second candidate's "XYZ" has no mapping.
        Sessao.Executa("REPLACE INTO RES_CARGO_SELECAO (CodCargoSelecao, Denominacao, CodEmpresa, CodCargo) VALUES ('WEB002', 'Analista (site)', '01', '10')")
        ' The source tables are emptied so the import sees only the two people inserted below.
        For Each t In {"CRL_DADOS_PESSOAIS", "CRL_PESSOA_FISICA", "CRL_PESSOA_CANDIDATO", "CRL_FORMACAO_ESCOLAR", "CRL_CURSO", "CRL_EXPERIENCIA", "CRL_REFERENCIA", "CRL_INTERESSE"}
            ExecutaOrigem("DELETE FROM " & t)
        Next
        ExecutaOrigem("INSERT INTO CRL_DADOS_PESSOAIS (NroCPFPessoa, NomeExtenso, NomeReduzido, EndCidade, EndEstado, Email) VALUES ('90000000191', 'Ana Origem', 'Ana', 'Campinas', 'SP', 'ana@x.br'), ('90000000272', 'Bruno Origem', 'Bruno', 'Santos', 'SP', NULL)")
        ExecutaOrigem("INSERT INTO CRL_PESSOA_FISICA (NroCPFPessoa, NomeMae, DataNascimento, Sexo, EstadoCivil, Nacionalidade) VALUES ('90000000191', 'Maria', '1990-05-15', '1', '1', '10'), ('90000000272', 'Joana', '1985-01-20', '0', '1', '10')")
        ExecutaOrigem("INSERT INTO CRL_PESSOA_CANDIDATO (NroCPFPessoa, CodCargoPretendido, RemMinPretend, Empregado) VALUES ('90000000191', 'WEB002', 3000, 1), ('90000000272', 'XYZ', 4000, 0)")
        ExecutaOrigem("INSERT INTO CRL_CURSO (NroCPFPessoa, DataDeInicio, DataTermino, DenominCurso, CodArea, Entidade, Estado, CargaHoraria, Situacao) VALUES ('90000000191', '01/03/2020', '31/03/2020', 'Excel', 'T90', 'SENAC', 'SP', 40, 1), ('90000000272', '01/04/2021', '30/04/2021', 'Word', 'T90', 'SENAI', 'SP', 20, 1)")
        ' The second experience has a NULL exit date and reason, and it must stay null after the
        ' import.
        ExecutaOrigem("INSERT INTO CRL_EXPERIENCIA (NroCPFPessoa, CodArea, NomeEmpresa, DenominacaoCargo, Estado, DataAdmissao, DataSaida, MotivoSaida) VALUES ('90000000191', 'T90', 'ACME', 'Analista', 'SP', '2018-02-01', '2020-12-31', '01'), ('90000000272', 'T90', 'Beta SA', 'Gerente', 'SP', '2015-03-01', NULL, NULL)")
        Dim resumos As New List(Of String)
        Using ui As New UiDriver()
            GuardaResumo(ui, resumos)
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim f = AbreImportacao(ui, mdi, "CURRIC_ORIGEM")
            Assert.True(f.cmdImporta.Enabled)
            ' The status bar's panel 1 shows the DSN of the opened source.
            Assert.StartsWith("CURRIC_ORIGEM", f.stBar.Panels.Item(1).Text)
            Escolhe(f, "cboTipoPessoa", "T9 - ")
            Escolhe(f, "cboFilial", "1 - ")
            ui.RespostaMensagem = "OK"
            f.cmdImporta.PerformClick()
            Assert.True(Sessao.Espera(Function() resumos.Count > 0))
            Assert.Contains("*** Concluído com sucesso!", resumos(0))
            ' The database is queried only after the progress window has closed.
            Assert.True(Sessao.Espera(AddressOf SemProgresso))

            Dim ana = CodPessoa("90000000191"), bruno = CodPessoa("90000000272")
            Assert.Equal("Ana Origem", Valor("SELECT pesNomeExtenso FROM PESSOA_PESS WHERE pesCodPessoa = " & ana))
            Assert.Equal("T9", Valor("SELECT pesTipoPessoa FROM PESSOA_PESS WHERE pesCodPessoa = " & bruno))
            ' The external-registration row is flagged as a candidate.
            Assert.Equal(1, CInt(Valor("SELECT mteCandidato FROM MATRICULA_EXTERNA WHERE mteCodPessoa = " & ana)))
            ' The external job code goes through the mapping; an unmapped one is kept.
            Assert.Equal("10", Valor("SELECT pcaCodCargoPretend FROM PESSOA_CANDIDATO WHERE pcaCodPessoa = " & ana))
            Assert.Equal("XYZ", Valor("SELECT pcaCodCargoPretend FROM PESSOA_CANDIDATO WHERE pcaCodPessoa = " & bruno))
            Assert.Equal("Excel", Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = " & ana))
            Assert.Equal("Word", Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = " & bruno))
            Assert.Equal("ACME", Valor("SELECT NomeEmpresa FROM CRL_EXPERIENCIA WHERE CodPessoa = " & ana))
            ' A NULL exit date in the source arrives as DBNull rather than as a default date.
            Assert.IsType(Of DBNull)(Valor("SELECT DataSaida FROM CRL_EXPERIENCIA WHERE CodPessoa = " & bruno))
            f.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub TxtFiles_TwoCandidatesAreImported_WithTheirCoursesAndExperience()
        EsquecePessoas("90000000353", "90000000434")
        ' LinhaPC writes WEB001 for every person; this mapping turns it into job 10.
        Sessao.Executa("REPLACE INTO RES_CARGO_SELECAO (CodCargoSelecao, Denominacao, CodEmpresa, CodCargo) VALUES ('WEB001', 'Analista (site)', '01', '10')")
        ' Row indexes 0 and 1 give the courses "Excel 0" and "Excel 1" and the companies "ACME 0"
        ' and "ACME 1".
        Dim dir = PastaTxt({{"90000000353", "Carla Texto"}, {"90000000434", "Diego Texto"}})
        ImportaTxt(dir, Sub(ui, resumo)
            Assert.Contains("*** Concluído com sucesso!", resumo)
            Assert.True(Sessao.Espera(AddressOf SemProgresso))

            Dim carla = CodPessoa("90000000353"), diego = CodPessoa("90000000434")
            Assert.Equal("Carla Texto", Valor("SELECT pesNomeExtenso FROM PESSOA_PESS WHERE pesCodPessoa = " & carla))
            Assert.Equal("Diego Texto", Valor("SELECT mteNomeExtenso FROM MATRICULA_EXTERNA WHERE mteCodPessoa = " & diego))
            Assert.Equal("10", Valor("SELECT pcaCodCargoPretend FROM PESSOA_CANDIDATO WHERE pcaCodPessoa = " & diego))
            Assert.Equal("Excel 0", Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = " & carla))
            Assert.Equal("Excel 1", Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = " & diego))
            Assert.Equal("ACME 1", Valor("SELECT NomeEmpresa FROM CRL_EXPERIENCIA WHERE CodPessoa = " & diego))
            ' The import leaves files named ICRL_*.TXT in the temp path; the check only asks that
            ' at least one exists there.
            Assert.True(IO.Directory.GetFiles(IO.Path.GetTempPath(), "ICRL_*.TXT").Length > 0)
        End Sub)
    End Sub

    <Fact>
    Public Sub TxtFiles_ACourseLineThatFailsTheValidation_IsLogged_AndTheValidCourseAfterItIsImported()
        EsquecePessoas("90000001029")
        Dim dir = PastaTxt({{"90000001029", "Joana Texto"}})
        ' The first course line has an empty fourth field, the denomination. The second line is
        ' complete.
        IO.File.WriteAllLines(dir & "CRL_CURSO.TXT", {"90000001029;01/03/2020;31/03/2020;;T90;SENAC;Campinas;SP;Brasil;40;1;obs;1",
                                                      "90000001029;01/04/2020;30/04/2020;Word;T90;SENAC;Campinas;SP;Brasil;20;1;obs;1"})
        ImportaTxt(dir, Sub(ui, resumo)
            ' Positions count from 1, so "Posição: 04" is the empty fourth field, and "Linha: 1"
            ' is the file's first line.
            Assert.Contains("Campo: DenominCurso - Posição: 04 - Linha: 1", resumo)
            ' The bad line is only logged; the import goes on and stores the next course.
            Assert.Equal("Word", Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = " & CodPessoa("90000001029")))
        End Sub)
    End Sub

    ' ---- refusals ---------------------------------------------------------------------------

    <Fact>
    Public Sub TxtFiles_PersonFilesOfDifferentLengths_AreRefused()
        EsquecePessoas("90000000515", "90000000604")
        Dim dir = PastaTxt({{"90000000515", "Eva Texto"}, {"90000000604", "Fabio Texto"}})
        ' The candidate file gets one line while the other person files keep two, so the files
        ' differ in length.
        IO.File.WriteAllLines(dir & "CRL_PESSOA_CANDIDATO.TXT", {LinhaPC("90000000515", "WEB001")})
        ImportaTxt(dir, Sub(ui, resumo)
            Assert.Contains("AVISO", ui.Mensagens)
            Assert.Contains("*** Encerrado por erro!", resumo)
            ' Neither person is stored, including the one whose lines are complete.
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM PESSOA_FISICA WHERE pfiCPFNumeroDigito IN ('90000000515', '90000000604')")))
        End Sub)
    End Sub

    <Fact>
    Public Sub TxtFiles_ALineWithTooFewFields_FailsTheValidation_AndNothingIsImported()
        EsquecePessoas("90000000868", "90000000949")
        Dim dir = PastaTxt({{"90000000868", "Hugo Texto"}, {"90000000949", "Iris Texto"}})
        ' Take(5) keeps 5 of the 25 fields, so this line has 4 separators instead of 24.
        Dim curta = String.Join(";", LinhaPC("90000000949", "WEB001").Split(";"c).Take(5))
        ' Both files still have two lines, so the length check passes and the field-count
        ' validation is what catches the short line.
        IO.File.WriteAllLines(dir & "CRL_PESSOA_CANDIDATO.TXT", {LinhaPC("90000000868", "WEB001"), curta})
        ImportaTxt(dir, Sub(ui, resumo)
            Assert.Contains("Importação de Curriculos (fValidaCadPes)", ui.Mensagens)
            Assert.Contains("*** Houve Falha na Validação - Resumo dos Erros!", resumo)
            ' The validation failure stops the whole import, not just the short line.
            Assert.Equal(0, CInt(Valor("SELECT COUNT(*) FROM PESSOA_FISICA WHERE pfiCPFNumeroDigito IN ('90000000868', '90000000949')")))
        End Sub)
    End Sub

    <Fact>
    Public Sub TxtFiles_AnUnknownAreaCode_IsReported()
        EsquecePessoas("90000000787")
        ' "ZZ9" is not in AREA, where the constructor seeded only T90, so the course line's area
        ' is rejected.
        Dim dir = PastaTxt({{"90000000787", "Gil Texto"}}, areaCurso:="ZZ9")
        ImportaTxt(dir, Sub(ui, resumo)
            Assert.Contains("Código da Área inválido! ZZ9", resumo)
        End Sub)
    End Sub

    <Fact>
    Public Sub SourceDatabase_TheCurrentDatabase_IsRefused()
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ' The message the refusal raises is answered "OK", so opening the source does not
            ' block.
            ui.RespostaMensagem = "OK"
            ' Picking DSN CURRIC instead of the source DSN makes the screen raise "Crítica" and
            ' keep cmdImporta disabled.
            Dim f = AbreImportacao(ui, mdi, "CURRIC")
            Assert.Contains("Crítica", ui.Mensagens)
            Assert.False(f.cmdImporta.Enabled)
            f.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

End Class
