''' <summary>
''' The résumé segments: each data class used as its edit form uses it (next sequence, BuscaChave
''' + Salva(1), the list MontaSet/LeProximo, BuscaChave + Salva(0), Exclui as f77CurriculoNovo
''' deletes); then the rules they rest on. Each test keeps to its own person code (9001...).
''' </summary>
Public Class SegmentosTests

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pt-BR")
        ' Opens the session connection without the main window, since most tests drive the data
        ' classes directly.
        Sessao.AbreConexao()
        ' Lookup rows the inner joins of the lists need.
        Sessao.Executa("REPLACE INTO AREA (cadCodDetAssunto, cadDenominacao) VALUES ('T90', 'Área de Teste')")
        Sessao.Executa("REPLACE INTO NVLIDIOM (cadCodDetAssunto, cadDenominacao) VALUES ('T90', 'Avançado')")
    End Sub

    Private Shared Sub Limpa(tabela As String, pessoa As Integer)
        ' Removes every row of the person in the given table, so each test begins with no entries
        ' for its own code.
        Sessao.Executa("DELETE FROM " & tabela & " WHERE CodPessoa = " & pessoa)
    End Sub

    Private Shared Function Conta(tabela As String, pessoa As Integer) As Integer
        Return CInt(Sessao.Valor("SELECT COUNT(*) FROM " & tabela & " WHERE CodPessoa = " & pessoa))
    End Function

    ''' <summary>The tree's way of listing a segment: TotalSet, MontaSet, then LeProximo to the end.</summary>
    Private Shared Function Lista(o As Object, pessoa As Integer, campo As String) As List(Of String)
        ' Members are called late-bound on Object, so one helper serves every segment class. The
        ' value column is read by property name through CallByName.
        Dim itens As New List(Of String)
        o.CodPessoa = pessoa
        ' TotalSet True makes MontaSet select all of the person's entries. Retorno stays 0 while a
        ' row is current, and LeProximo moves on until it turns non-zero; an empty segment gives
        ' an empty list.
        o.TotalSet = True
        o.MontaSet()
        Do While o.Retorno = 0
            itens.Add(o.NroSequencial & " - " & CStr(CallByName(o, campo, CallType.Get)))
            o.LeProximo()
        Loop
        ' The object keeps the last row read, and several tests check its properties right after
        ' listing.
        Return itens
    End Function

    ''' <summary>The edit form's way of loading one entry: TotalSet False, MontaSet.</summary>
    Private Shared Sub Carrega(o As Object, pessoa As Integer, seq As Short)
        o.CodPessoa = pessoa
        o.NroSequencial = seq
        ' TotalSet False makes MontaSet load the single entry named by CodPessoa and
        ' NroSequencial. The assertion fails here when that entry is missing.
        o.TotalSet = False
        o.MontaSet()
        Assert.Equal(0S, CShort(o.Retorno))
    End Sub

    <Fact>
    Public Sub FormacaoEscolar_ListsAndDeletes_AsTheResumeWindowDoes()
        Using ui As New UiDriver()
            Limpa("CRL_FORMACAO_ESCOLAR", 9001)
            ' Rows are inserted directly with dates as text ('03/2015', '2020'), the forms the
            ' segment stores.
            Sessao.Executa("INSERT INTO CRL_FORMACAO_ESCOLAR (CodPessoa, NroSequencial, NomeCurso, DataInicio, Situacao, Status, DtValidada, SitValidade) VALUES (9001, 1, 'Engenharia', '03/2015', 1, 1, 0, 0), (9001, 2, 'Mestrado', '2020', 2, 1, 0, 0)")
            Dim o As New Curric.o76CVFormacao
            ' Each data object gets the session's connection and database class before any call.
            ' Every test repeats these two steps.
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse

            Assert.Equal({"1 - Engenharia", "2 - Mestrado"}, Lista(o, 9001, "NomeCurso"))
            ' The key is set again before Exclui because listing leaves the object on the last
            ' row, sequence 2.
            o.CodPessoa = 9001
            o.NroSequencial = 1
            o.Exclui()
            Assert.Equal(0S, o.Retorno)
            Assert.Equal({"2 - Mestrado"}, Lista(o, 9001, "NomeCurso"))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Curso_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_CURSO", 9002)
            Dim o As New Curric.o76CVCurso
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            ' A person with no rows starts at sequence 1.
            Dim seq = o.BuscaProxRegistro(9002)
            Assert.Equal(1S, seq)

            o.CodPessoa = 9002
            o.NroSequencial = seq
            o.CodCurso = ""
            o.Denominacao = "Excel Avançado"
            o.CodArea = "T90"
            o.Entidade = "SENAC"
            o.Cidade = "Campinas"
            o.Estado = "SP"
            o.Pais = "Brasil"
            ' The start is a full date and the end a month/year. The end is read back unchanged as
            ' "03/2020".
            o.DataInicio = "01/03/2020"
            o.DataTermino = "03/2020"
            ' Under pt-BR, "40,5" is read as 40.5, which is what Carrega reads back.
            o.CargaHoraria = "40,5"
            o.modTreiCap = 1
            o.tpTreiCap = 2
            o.Observacao = "obs"
            o.Situacao = 1
            o.Status = 1
            ' BuscaChave precedes every Salva in the edit-form order. Salva(1) inserts and
            ' Salva(0) updates the loaded key.
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - Excel Avançado"}, Lista(o, 9002, "Denominacao"))
            Carrega(o, 9002, seq)
            Assert.Equal(40.5, o.CargaHoraria)
            Assert.Equal("03/2020", o.DataTermino)

            o.Denominacao = "Excel Básico"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Assert.Equal("Excel Básico", Sessao.Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = 9002 AND NroSequencial = 1"))

            ' Exclui deletes the key still loaded by Carrega, person 9002 sequence 1, leaving no
            ' rows.
            o.Exclui()
            Assert.Equal(0, Conta("CRL_CURSO", 9002))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Experiencia_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_EXPERIENCIA", 9003)
            Dim o As New Curric.o76CVExperiencia
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9003)

            o.CodPessoa = 9003
            o.NroSequencial = seq
            o.NomeEmpresa = "ACME Ltda"
            o.CodArea = "T90"
            o.NomeCargo = "Analista"
            o.Cidade = "Rio"
            o.Estado = "RJ"
            o.Pais = "Brasil"
            o.DataAdmissao = "01/02/2018"
            ' An empty date is written as NULL, which the DBNull check below confirms.
            o.DataSaida = ""
            o.CodMotivoSaida = "01"
            o.Observacao = "obs"
            o.Status = 1
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - ACME Ltda"}, Lista(o, 9003, "NomeEmpresa"))
            ' Denominacao comes from the AREA join on 'T90' and is read from the last listed row.
            Assert.Equal("Área de Teste", o.Denominacao)
            Assert.Equal("01/02/2018", o.DataAdmissao)
            Assert.IsType(Of DBNull)(Sessao.Valor("SELECT DataSaida FROM CRL_EXPERIENCIA WHERE CodPessoa = 9003"))

            o.DataSaida = "31/12/2020"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Carrega(o, 9003, seq)
            Assert.Equal("31/12/2020", o.DataSaida)

            o.Exclui()
            Assert.Equal(0, Conta("CRL_EXPERIENCIA", 9003))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Referencia_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_REFERENCIA", 9004)
            Dim o As New Curric.o76CVReferencia
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9004)

            o.CodPessoa = 9004
            o.NroSequencial = seq
            o.NomeReferencia = "João Silva"
            o.NomeCargo = "Gerente"
            o.Empresa = "ACME"
            o.Telefone = "11 5555-1234"
            o.Ramal = "201"
            ' The apostrophe must come back intact, so the value has to reach the database quoted
            ' correctly.
            o.Observacao = "D'Ávila indicou"
            ' BuscaChave is False while the key does not yet exist and True once it does.
            Assert.False(o.BuscaChave())
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - João Silva"}, Lista(o, 9004, "NomeReferencia"))
            Assert.Equal("D'Ávila indicou", o.Observacao)

            o.Ramal = "202"
            Assert.True(o.BuscaChave())
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Assert.Equal("202", Sessao.Valor("SELECT Ramal FROM CRL_REFERENCIA WHERE CodPessoa = 9004"))

            o.Exclui()
            Assert.Equal(0, Conta("CRL_REFERENCIA", 9004))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Interesse_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_INTERESSE", 9005)
            Dim o As New Curric.o76CVInteresse
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9005)

            o.CodPessoa = 9005
            o.NroSequencial = seq
            o.CodArea = "T90"
            o.CargoInteresse = "Coordenador"
            ' The company and job codes start empty and are filled on the update. Carrega then
            ' confirms the job code was written.
            o.CodEmpresaCargo = ""
            o.CodCargo = ""
            o.Observacao = "obs"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - Coordenador"}, Lista(o, 9005, "CargoInteresse"))
            Assert.Equal("Área de Teste", o.Denominacao)

            o.CodEmpresaCargo = "01"
            o.CodCargo = "10"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Carrega(o, 9005, seq)
            Assert.Equal("10", o.CodCargo)

            o.Exclui()
            Assert.Equal(0, Conta("CRL_INTERESSE", 9005))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub OutraExperiencia_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_OUTRA_EXPERIENCIA", 9006)
            Dim o As New Curric.o76CVOutrExp
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9006)

            o.CodPessoa = 9006
            o.NroSequencial = seq
            o.CodArea = "T90"
            o.Descricao1 = "Voluntário"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            ' The list's LEFT JOIN (with the "NULL)" marker) keeps an entry whose area is unknown.
            Sessao.Executa("INSERT INTO CRL_OUTRA_EXPERIENCIA (CodPessoa, NroSequencial, CodArea, Descricao1) VALUES (9006, 2, 'XX', 'Sem área')")
            Assert.Equal({"1 - Voluntário", "2 - Sem área"}, Lista(o, 9006, "Descricao1"))
            Assert.Equal("", o.Denominacao)

            ' Reloading sequence 1 brings back the joined area name.
            Carrega(o, 9006, seq)
            Assert.Equal("Área de Teste", o.Denominacao)
            o.Descricao1 = "Voluntário (ONG)"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Assert.Equal("Voluntário (ONG)", Sessao.Valor("SELECT Descricao1 FROM CRL_OUTRA_EXPERIENCIA WHERE CodPessoa = 9006 AND NroSequencial = 1"))

            o.Exclui()
            ' Exclui removes only sequence 1, the loaded key. Sequence 2 stays until Limpa.
            Assert.Equal(1, Conta("CRL_OUTRA_EXPERIENCIA", 9006))
            Limpa("CRL_OUTRA_EXPERIENCIA", 9006)
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub ConhecimentoEspecifico_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_CONHEC_ESPECIF", 9007)
            ' Lookup row for the second join, which fills DenConhenEsp.
            Sessao.Executa("REPLACE INTO TPCONHEN (cadCodDetAssunto, cadDenominacao) VALUES ('T90', 'Informática')")
            Dim o As New Curric.o76CVConhecEsp
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9007)

            o.CodPessoa = 9007
            o.NroSequencial = seq
            o.CodArea = "T90"
            o.CodTPConhen = "T90"
            o.Descricao1 = "SQL"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - SQL"}, Lista(o, 9007, "Descricao1"))
            Assert.Equal("Área de Teste", o.Denominacao)
            Assert.Equal("Informática", o.DenConhenEsp)

            o.Descricao2 = "e VB"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Carrega(o, 9007, seq)
            Assert.Equal("e VB", o.Descricao2)

            o.Exclui()
            Assert.Equal(0, Conta("CRL_CONHEC_ESPECIF", 9007))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub HistoricoProfissional_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CST_CRL_HIST_PROFISSIONAL", 9008)
            Dim o As New Curric.o76CVHistProfissional
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9008)

            o.CodPessoa = 9008
            o.NroSequencial = seq
            o.NomeEmpresa = "Beta SA"
            o.CodArea = "T90"
            o.NomeCargo = "Gerente"
            o.DataAdmissao = "15/06/2010"
            o.DataSaida = ""
            o.CodMotivoSaida = "02"
            o.Status = 1
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - Beta SA"}, Lista(o, 9008, "NomeEmpresa"))
            Assert.Equal("15/06/2010", o.DataAdmissao)

            o.NomeCargo = "Diretor"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Carrega(o, 9008, seq)
            Assert.Equal("Diretor", o.NomeCargo)

            o.Exclui()
            Assert.Equal(0, Conta("CST_CRL_HIST_PROFISSIONAL", 9008))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Divulgacoes_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CST_DIVULGACOES_TEC", 9009)
            Dim o As New Curric.o76CVDivulgacoes
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9009)

            o.CodPessoa = 9009
            o.NroSequencial = seq
            o.Titulo = "Palestra LGPD"
            o.Descricao = "Congresso"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - Palestra LGPD"}, Lista(o, 9009, "Titulo"))

            o.Titulo = "Palestra LGPD 2"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Assert.Equal("Palestra LGPD 2", Sessao.Valor("SELECT Titulo FROM CST_DIVULGACOES_TEC WHERE CodPessoa = 9009"))

            o.Exclui()
            Assert.Equal(0, Conta("CST_DIVULGACOES_TEC", 9009))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub Idiomas_AddListEditDelete_UpdateWritesStatus1()
        Using ui As New UiDriver()
            Limpa("CST_IDIOMAS", 9010)
            Dim o As New Curric.o76CVIdiomas
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9010)

            o.CodPessoa = 9010
            o.NroSequencial = seq
            o.Nivel = "T90"
            o.Idioma = "Inglês"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - Inglês"}, Lista(o, 9010, "Idioma"))
            ' The insert leaves Status 0 though it was never set. After Salva(0), the reload shows
            ' 1.
            Assert.Equal(0S, o.Status)

            o.Idioma = "Inglês técnico"
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Carrega(o, 9010, seq)
            Assert.Equal("Inglês técnico", o.Idioma)
            Assert.Equal(1S, o.Status)

            o.Exclui()
            Assert.Equal(0, Conta("CST_IDIOMAS", 9010))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub IdiomasExt_AddListEditDelete()
        Using ui As New UiDriver()
            Limpa("CRL_IDIOMA", 9011)
            Dim o As New Curric.o77CVIdiomasExt
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            Dim seq = o.BuscaProxRegistro(9011)

            o.CodPessoa = 9011
            o.CodIdioma = "T90"
            o.NroSequencial = seq
            o.Nivel = 2
            o.Certificacao = "TOEFL"
            ' Pontuacao 95 round-trips as a number, and an emptied DTExpiracao is written as NULL
            ' by the update.
            o.Pontuacao = 95
            o.Classificacao = "T90"
            o.DTExpiracao = "10/05/2022"
            o.Obs1 = "obs"
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            Assert.Equal({"1 - TOEFL"}, Lista(o, 9011, "Certificacao"))
            Assert.Equal(95, o.Pontuacao)
            Assert.Equal("10/05/2022", o.DTExpiracao)

            o.DTExpiracao = ""
            o.BuscaChave()
            o.Salva(0)
            Assert.Equal(0S, o.Retorno)
            Assert.IsType(Of DBNull)(Sessao.Valor("SELECT DTExpiracao FROM CRL_IDIOMA WHERE CodPessoa = 9011"))

            o.Exclui()
            Assert.Equal(0, Conta("CRL_IDIOMA", 9011))
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub CursoEdita_Salva_RefusesEmptyRequiredFields_ThenSaves()
        ' Cleaned before the window opens so the editor's next sequence is 1, which the final
        ' query expects.
        Limpa("CRL_CURSO", 9012)
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            ui.RespostaMensagem = "OK"
            ' The editor reads the person and the operation from these shared globals when it
            ' loads. They must be set before the editor is created.
            Curric.A_CCrl.CV_colCodPessoa = 9012
            Curric.A_CCrl.CV_colOperacao = 1
            Dim ed As New Curric.f77CursoEdita
            ' Show rather than ShowDialog keeps the test running while the form is open.
            ed.Show()
            Application.DoEvents()

            ' Denominação empty.
            ed.txCidade.Text = "Campinas"
            ' With the denominação empty, the save is refused with one message. With the area also
            ' checked, the second refusal makes two, both "Crítica", and nothing is written.
            ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)
            Assert.Equal(1, ui.Mensagens.Count)
            ' Área empty.
            ed.txDenomCurso.Text = "Excel"
            ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)
            Assert.Equal({"Crítica", "Crítica"}, ui.Mensagens.Take(2))
            Assert.Equal(0, Conta("CRL_CURSO", 9012))

            ' Both given: saved (Salvar stayed usable after the refusals), and the form closes itself
            ' with no question.
            Assert.True(ed.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TBB_SALVA))
            ed.txArea.Text = "T90"
            ed.txCargaHoraria.Text = "10"
            ' With both fields given, the save inserts sequence 1 and hides the editor without
            ' asking anything. The message count stays at two.
            ed.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TBB_SALVA)
            Application.DoEvents()
            Assert.Equal({"Crítica", "Crítica"}, ui.Mensagens)
            Assert.Equal("Excel", Sessao.Valor("SELECT Denominacao FROM CRL_CURSO WHERE CodPessoa = 9012 AND NroSequencial = 1"))
            Assert.False(ed.Visible)

            Sessao.Encerra(ui, mdi)
        End Using
        Limpa("CRL_CURSO", 9012)
    End Sub

    <Fact>
    Public Sub VerificaData_AcceptsItsFormsAndRefusesBadDates()
        Using ui As New UiDriver()
            ui.RespostaMensagem = "OK"
            ' Each pair is the input and the text expected after the call: year alone, MMYYYY,
            ' MM/YYYY, DDMMYYYY and DD/MM/YYYY. The argument is passed ByRef and rewritten to its
            ' slashed form.
            For Each caso In {({"2020", "2020"}), ({"032024", "03/2024"}), ({"03/2024", "03/2024"}), ({"05032024", "05/03/2024"}), ({"05/03/2024", "05/03/2024"})}
                Dim d = caso(0)
                Assert.True(Curric.A_CCrl.fVerificaData(d), caso(0))
                Assert.Equal(caso(1), d)
            Next
            Assert.Empty(ui.Mensagens)

            ' Refused in turn: day 31 in month 4, month 13 with a slash, month 13 in digits, and
            ' the year 0099 in two forms. The variable is left as typed.
            For Each ruim In {"31042024", "13/2024", "01132024", "05030099", "03/0099"}
                Dim d = ruim
                Assert.False(Curric.A_CCrl.fVerificaData(d), ruim)
                Assert.Equal(ruim, d)
            Next
            ' Each refusal is told to the user.
            Assert.Equal(5, ui.Mensagens.Count)
        End Using
    End Sub

    <Fact>
    Public Sub LongObservation_IsSavedIn250CharacterSlices_AndReadBackJoined()
        Using ui As New UiDriver()
            Limpa("CRL_CURSO", 9013)
            ' 600 characters: 250 'a', 250 'b', 100 'c'. Mid from 751 starts past the end and
            ' returns "", so the fourth slice is empty.
            Dim texto = New String("a"c, 250) & New String("b"c, 250) & New String("c"c, 100)
            Dim o As New Curric.o76CVCurso
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse
            o.CodPessoa = 9013
            o.NroSequencial = o.BuscaProxRegistro(9013)
            o.Denominacao = "Curso"
            o.CodArea = "T90"
            ' As f77CursoEdita's SALVA slices the note.
            o.Observacao = Mid(texto, 1, 250)
            o.Observacao1 = Mid(texto, 251, 250)
            o.Observacao2 = Mid(texto, 501, 250)
            o.Observacao3 = Mid(texto, 751, 250)
            o.BuscaChave()
            o.Salva(1)
            Assert.Equal(0S, o.Retorno)

            ' The stored lengths must be 250/250/100/0, one slice per column.
            Assert.Equal("250/250/100/0", Sessao.Valor("SELECT CONCAT(CHAR_LENGTH(Observacao), '/', CHAR_LENGTH(Observacao1), '/', CHAR_LENGTH(Observacao2), '/', CHAR_LENGTH(Observacao3)) FROM CRL_CURSO WHERE CodPessoa = 9013"))
            ' A new object proves the text comes back from the table, not from properties left on
            ' the object that saved it.
            Dim lido As New Curric.o76CVCurso
            CR77LibLogin.SetaConexao(lido.BDConexao)
            lido.BDClasse = CR77LibLogin.HSIS.BDClasse
            Carrega(lido, 9013, 1)
            Assert.Equal(texto, lido.Observacao & lido.Observacao1 & lido.Observacao2 & lido.Observacao3)

            Limpa("CRL_CURSO", 9013)
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    <Fact>
    Public Sub NextSequence_IsMaxPlusOne_OfThatPersonOnly()
        Using ui As New UiDriver()
            Limpa("CRL_REFERENCIA", 9014)
            Limpa("CRL_REFERENCIA", 9015)
            Dim o As New Curric.o76CVReferencia
            CR77LibLogin.SetaConexao(o.BDConexao)
            o.BDClasse = CR77LibLogin.HSIS.BDClasse

            Assert.Equal(1S, o.BuscaProxRegistro(9014))
            Sessao.Executa("INSERT INTO CRL_REFERENCIA (CodPessoa, NroSequencial, NomeReferencia) VALUES (9014, 1, 'A'), (9014, 2, 'B'), (9014, 5, 'C'), (9015, 30, 'D')")
            ' Gaps are not reused.
            Assert.Equal(6S, o.BuscaProxRegistro(9014))
            Assert.Equal(31S, o.BuscaProxRegistro(9015))

            Limpa("CRL_REFERENCIA", 9014)
            Limpa("CRL_REFERENCIA", 9015)
            Assert.Empty(ui.Mensagens)
        End Using
    End Sub

    ''' <summary>A staff member of company 01 whose matrícula is the person code, with none of the
    ''' rows of the tables given (each "TABLE WHERE person column").</summary>
    Private Shared Sub Colaborador(pessoa As Integer, nome As String, ParamArray tabelas As String())
        ' Each extra table is given as "TABLE WHERE column", so appending " = pessoa" completes
        ' the DELETE. For example, "CRL_REFERENCIA WHERE CodPessoa" clears that person's
        ' references.
        For Each t In {"MATRICULA_EXTERNA WHERE mteCodPessoa", "PESSOA_PESS WHERE pesCodPessoa", "PESSOA_FUNC WHERE pfuCodPessoa"}.Concat(tabelas)
            Sessao.Executa("DELETE FROM " & t & " = " & pessoa)
        Next
        Sessao.Executa("INSERT INTO PESSOA_PESS (pesCodPessoa, pesNomeExtenso) VALUES (" & pessoa & ", '" & nome & "')")
        ' A positional insert: company 01, mteCandidato 0, branch 1, empty agrupamento, matrícula
        ' number equal to the person code, then the person and the name.
        Sessao.Executa("INSERT INTO MATRICULA_EXTERNA VALUES ('01', 0, 1, '', " & pessoa & ", " & pessoa & ", '" & nome & "', '1')")
        Sessao.Executa("INSERT INTO PESSOA_FUNC VALUES (" & pessoa & ", NULL, '2026-03-10')")
    End Sub

    <Fact>
    Public Sub ResumeWindow_EditorClosedWithYes_IsSavedAndUnloaded_AndTheNextEditorOpens()
        Colaborador(9016, "Ana Souza", "CRL_REFERENCIA WHERE CodPessoa")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim cv = Sessao.AbreCurriculo(mdi, 0, "9016")
            ' Selecting node RE makes Referências the segment that Incluir (button 3) adds to.
            UiDriver.Clique(cv, "tvCV_NodeClick", cv.tvCV.Nodes("RE"))

            ' Referências > Incluir opens the editor modally; a reference is typed, then Sair, and
            ' Yes to "save?" saves it and unloads the editor.
            Dim editores As New List(Of Curric.f77ReferenciaEdita)
            ' The flag picks the editor's path: while True it fills one reference and presses Sair
            ' (1), otherwise Salvar (6).
            Dim sair = True
            ui.Responde("f77ReferenciaEdita", Sub(x)
                                                  Dim ed = CType(x, Curric.f77ReferenciaEdita)
                                                  ' The driver may call the handler more than once for
                                                  ' the same open editor, so an editor already handled
                                                  ' is skipped.
                                                  If editores.Contains(ed) Then Exit Sub
                                                  editores.Add(ed)
                                                  ed.txEmpresa.Text = If(sair, "Beta SA", "Gama Ltda")
                                                  ed.txPessoa.Text = If(sair, "Maria Costa", "Joao Lima")
                                                  ' BeginInvoke lets the click run inside the editor's
                                                  ' modal loop after this handler returns. Incluir
                                                  ' therefore returns only once the editor is gone.
                                                  ed.BeginInvoke(New MethodInvoker(Sub() ed.CRTBAR1.CR_ClicaBotao(If(sair, 1, 6))))
                                              End Sub)
            cv.CRTBAR1.CR_ClicaBotao(3)
            ' The only message is the save question asked on Sair. The disposed editor shows that
            ' answering it both saved and unloaded the form.
            Assert.Equal({"Aviso"}, ui.Mensagens)
            Assert.True(editores.Single().IsDisposed)
            Assert.Equal("Beta SA|Maria Costa", Sessao.Valor("SELECT CONCAT_WS('|', Empresa, NomeReferencia) FROM CRL_REFERENCIA WHERE CodPessoa = 9016 AND NroSequencial = 1"))

            ' The résumé window opens the next editor, whose Salvar saves and closes it with no question.
            sair = False
            cv.CRTBAR1.CR_ClicaBotao(3)
            Assert.Equal(2, editores.Count)
            Assert.Equal({"Aviso"}, ui.Mensagens)
            ' The second editor is a new instance. Its Salvar gives no further message, and the
            ' tree gains node RE2 with its sequence and the typed name.
            Assert.Equal("2-Joao Lima", cv.tvCV.Nodes("RE2").Text)
            cv.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

    <Fact>
    Public Sub ResumeWindow_OneTrainingInTwoCompanies_IsListedTwice_AndItsHeaderClicksWithoutError()
        Colaborador(9017, "Rui Lopes", "TRN_PARTICIPANTE WHERE ptcCodPessoa", "CRL_OUTRA_EXPERIENCIA WHERE CodPessoa")
        ' The same event and course in companies 01 and 02 make two participations for one person.
        Sessao.Executa("INSERT INTO TRN_PARTICIPANTE (ptcCodEmpresa, ptcCodPessoa, ptcCodEvento, ptcCodCurso) VALUES ('01', 9017, 'E1', 'C91'), ('02', 9017, 'E1', 'C91')")
        Sessao.Executa("INSERT INTO CRL_OUTRA_EXPERIENCIA (CodPessoa, NroSequencial, CodArea, Descricao1) VALUES (9017, 1, 'T90', 'Voluntário')")
        Using ui As New UiDriver()
            Dim mdi = Sessao.Inicia(ui, "ADMIN", "admin")
            Dim cv = Sessao.AbreCurriculo(mdi, 0, "9017")

            ' Both participations get a node, and the segments after Treinamentos still load.
            Assert.Equal(2, cv.tvCV.Nodes("TR").Children)
            Assert.Equal("1 - Área de Teste", cv.tvCV.Nodes("OE1").Text)

            ' The segment's own node carries no codes to split.
            UiDriver.Clique(cv, "tvCV_NodeClick", cv.tvCV.Nodes("TR"))
            Assert.Empty(ui.Mensagens)
            cv.Close()
            Sessao.Encerra(ui, mdi)
        End Using
    End Sub

End Class
