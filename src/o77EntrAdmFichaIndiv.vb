''' <summary>
''' Reads and writes rows of CRL_ENTRADM_INDIV, each addressed by company, person, form code, form
''' number and question, through an ADO connection the caller supplies via BD. Callers set the key
''' and filter properties first and then call a query method. MontaSet, BuscaRespTextuais and
''' BuscaDadosTabulacao each replace the shared cursor mvarDset and copy its first row, if any, into
''' the fields; the matching LeProximo, LeProximaResp or LeProximoTab then moves that cursor forward
''' one row at a time. Writes need BuscaChave, which records whether the key exists, before Salva,
''' which refuses to run without that check. Results are reported in Retorno: 0 for a row loaded or
''' a write done, 1 for no row, 2 for an error, plus 15 and 45 from Salva.
''' </summary>
Friend Class o77EntrAdmFichaIndiv
    Implements System.IDisposable

	''' <summary>
	''' Result of the last successful BuscaChave. Salva uses it to choose between INSERT and UPDATE.
	''' Nothing refreshes it when the key properties change, and Salva does not refresh it either.
	''' </summary>
	Private mvarChaveExiste As Boolean
	''' <summary>
	''' Set to True only by a BuscaChave that completes without error, and reset to False by one
	''' that fails. Salva stops with Retorno 2 while it is False, so BuscaChave must run before the
	''' first save.
	''' </summary>
	Private mvarBuscaChave As Boolean
	''' <summary>
	''' Connection owned by the caller and set through BD. Dispose closes only mvarDset, never this
	''' connection.
	''' </summary>
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' Cursor shared by the three query methods and the three LeProximo readers. Each query closes
	''' the previous one first, so only one result set is open at a time.
	''' </summary>
	Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Status code read through Retorno. Some paths leave it untouched; for example
    ''' BuscaFilialLotacao writes it only on error, so it can still hold the value from an earlier
    ''' call.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, BuscaRespTextuais limits results to the single question in meinCodQuestao. The
    ''' BD setter forces it back to True, so TotalSet = False has to be assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 in the constructor. MontaSet, BuscaDadosTabulacao and BuscaChave treat -1 as
    ''' "not set" and stop. The value is also passed to oLib.CR_FormatData when building date
    ''' bounds.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private meinCodEmpresa As String
    Private meinCodPessoa As Integer
    Private meinCodFicha As String
    Private meinNroFicha As Short
    Private meinCodQuestao As Short
    Private meinColunaResposta As Short
    Private meinTextoResposta1 As String
    Private meinTextoResposta2 As String
    Private meinTextoResposta3 As String
    Private meinTextoResposta4 As String
    Private meinTextoResposta5 As String
    Private meinTextoResposta6 As String
    ''' <summary>
    ''' Holds the count column C of the current BuscaDadosTabulacao row, that is, how many stored
    ''' rows share that question and answer column.
    ''' </summary>
    Private meinSomaRespostas As Short

    'Complementos
    Private meqsTipoQuestao As Short
    ''' <summary>
    ''' This field and metqTipoResposta, along with meqsTipoQuestao above, are filled only by
    ''' sMoveDadosTab from the joined question and question-type tables. They have no setters.
    ''' </summary>
    Private metqNroColunas As Short
    Private metqTipoResposta As Short

    Private mvarMatricula As Integer
    Private mvarNomeColaborador As String
    ''' <summary>
    ''' Only the value 9 has an effect: BuscaRespTextuais then also filters by meinCodPessoa.
    ''' </summary>
    Private mvarTipoBusca As Short

    ''' <summary>
    ''' SQL fragment appended verbatim after the join conditions in every report query. It must
    ''' therefore be empty or begin with a connective such as " AND ", and it is not escaped.
    ''' </summary>
    Private mvarSqlTpPess As String

    ''' <summary>
    ''' In BuscaFilialLotacao, 1 lists branches only and 2 lists branch/lotação pairs. In the other
    ''' report queries, 1 filters by mvarNroFilialEsp and 2 also by mvarCodLotacaoEsp. Any other
    ''' value adds no filter.
    ''' </summary>
    Private mvarCodQuebra As Short
    ''' <summary>
    ''' Used only by BuscaFilialLotacao, where 1 restricts to mvarNroFilialEsp and 2 also to
    ''' mvarCodLotacaoEsp.
    ''' </summary>
    Private mvarGerEsp As Short
    Private mvarCodLotacaoEsp As String
    Private mvarNroFilialEsp As Short

    ''' <summary>
    ''' Comma-terminated outputs of BuscaFilialLotacao. Under CodQuebra 2 the two lists are
    ''' parallel, entry by entry.
    ''' </summary>
    Private mvarListaFil As String
    Private mvarListaFilLot As String
    ''' <summary>
    ''' Zero selects employees, dated by PESSOA_FUNC.pfuDtInicioContrato. Any other value selects
    ''' candidates, dated by PESSOA_CANDIDATO.pcaDtRegistro, and also drops the mteUltSituacao
    ''' filter.
    ''' </summary>
    Private mvarCandidato As Short
    ''' <summary>
    ''' Only when this and mvarCandidato are both zero do the report queries exclude rows whose
    ''' mteUltSituacao is '3'.
    ''' </summary>
    Private mvarIncluiDesligados As Short

    ''' <summary>
    ''' Collects the distinct branches, or branch/lotação pairs, that have answers on form
    ''' meinCodFicha in the date range. It applies the same type, situation and date filters as the
    ''' other report methods.
    ''' </summary>
    Public Function BuscaFilialLotacao(ByVal pDtIni As String, _
                                                                    ByVal pDtFim As String) As Short
        ' Results go to ListaFil/ListaFilLot, and failure is signalled by Retorno = 2. The Short
        ' function value itself is never assigned.
        Dim mvarsql As String
        mvarsql = ""
        On Error GoTo TrataErro
        ' The selected columns follow CodQuebra. Any value other than 1 selects both columns, but
        ' the loop below appends only for 1 or 2, so another value leaves both lists empty.
        If mvarCodQuebra = 1 Then
            mvarsql = "SELECT DISTINCT mteNroFilial"
        Else
            mvarsql = "SELECT DISTINCT mteNroFilial, pfuCodLotacao"
        End If
        mvarsql = mvarsql & " FROM CRL_ENTRADM_INDIV, SELECAO_RESCISAO,"
        mvarsql = mvarsql & " MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_PESS"
        mvarsql = mvarsql & " WHERE einCodPessoa=rscCodPessoa"
        mvarsql = mvarsql & " AND rscCodPessoa=mteCodPessoa"
        mvarsql = mvarsql & " AND mteCodPessoa=pfuCodPessoa"
        mvarsql = mvarsql & " AND pfuCodPessoa=pesCodPessoa"
        ' Doubling single quotes keeps the value inside the SQL literal; a'b is sent as 'a''b'.
        mvarsql = mvarsql & " AND mteCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        mvarsql = mvarsql & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        ' Here the branch filter is driven by GerEsp, not CodQuebra, unlike the other report
        ' queries.
        If mvarGerEsp = 1 Then
            mvarsql = mvarsql & " AND mteNroFilial =" & mvarNroFilialEsp
        ElseIf mvarGerEsp = 2 Then
            mvarsql = mvarsql & " AND mteNroFilial =" & mvarNroFilialEsp
            mvarsql = mvarsql & " AND pfuCodLotacao ='" & Replace(mvarCodLotacaoEsp, "'", "''") & "'"
        End If
        mvarsql = mvarsql & mvarSqlTpPess


        ' Candidates are never subject to this situation filter, because the condition requires
        ' mvarCandidato = 0.
        If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
            mvarsql = mvarsql & " AND mteUltSituacao <>'3'"
        End If
        ' The date range picks people through a subquery; BETWEEN includes both pDtIni and pDtFim.
        mvarsql = mvarsql & " AND einCodPessoa IN"

        If mvarCandidato = 0 Then
            mvarsql = mvarsql & " (SELECT pfuCodPessoa "
            mvarsql = mvarsql & "  FROM PESSOA_FUNC"
            mvarsql = mvarsql & "  WHERE "
            mvarsql = mvarsql & "  pfuDtInicioContrato BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            mvarsql = mvarsql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        Else
            mvarsql = mvarsql & " (SELECT pcaCodPessoa "
            mvarsql = mvarsql & "  FROM PESSOA_CANDIDATO"
            mvarsql = mvarsql & "  WHERE "
            mvarsql = mvarsql & "  pcaDtRegistro BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            mvarsql = mvarsql & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        End If

        ' The ORDER BY keeps the same branch together, so under CodQuebra 2 its lotações come out
        ' consecutively in the paired lists.
        If mvarCodQuebra = 1 Then
            mvarsql = mvarsql & "  ORDER BY mteNroFilial ASC"
        Else
            mvarsql = mvarsql & "  ORDER BY mteNroFilial, pfuCodLotacao asc"
        End If

        ' Execute opens a read-only forward recordset that this method owns and closes itself. It
        ' is separate from mvarDset, so an open MontaSet cursor is not disturbed.
        Dim rds As ADODB.Recordset = mvarCn.Execute(mvarsql, , 0)
        ' Both lists are cleared before filling, so a call that returns no rows leaves them empty
        ' rather than stale.
        mvarListaFil = ""
        mvarListaFilLot = ""
        Do While Not rds.EOF
            If mvarCodQuebra = 1 Then
                ' Each value gets a trailing comma. Branches 3 and 7 give "3,7,", so callers
                ' splitting on commas get one empty last entry.
                mvarListaFil &= rds.Fields("mteNroFilial").Value & ","
            ElseIf mvarCodQuebra = 2 Then
                ' Under CodQuebra 2 a branch repeats once per lotação. Branch 3 with lotações A
                ' and B, then 7 with C, give ListaFil "3,3,7," and ListaFilLot "A,B,C,".
                mvarListaFil &= rds.Fields("mteNroFilial").Value & ","
                mvarListaFilLot &= rds.Fields("pfuCodLotacao").Value & ","
            End If
            rds.MoveNext()
        Loop
        rds.Close()

        Exit Function
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaFilialLotacao")
        ' The error branch closes the recordset only if Execute got as far as assigning it.
        If Not rds Is Nothing Then
            rds.Close()
        End If
        mvarRetorno = 2
        Exit Function

    End Function
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = meinCodEmpresa
        End Get
        Set(ByVal pvarCodEmpresa As String)
            meinCodEmpresa = pvarCodEmpresa
        End Set
    End Property
    Public ReadOnly Property NomeColaborador() As String
        Get
            NomeColaborador = mvarNomeColaborador
        End Get
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = meinCodPessoa
        End Get
        Set(ByVal pvarCodPessoa As Integer)
            meinCodPessoa = pvarCodPessoa
        End Set
    End Property
    ''' <summary>
    ''' Exposed as Integer over a Short field, so assigning a value outside the Short range raises
    ''' an overflow in the caller.
    ''' </summary>
    Public Property Candidato() As Integer
        Get
            Candidato = mvarCandidato
        End Get
        Set(ByVal pvarCandidato As Integer)
            mvarCandidato = pvarCandidato
        End Set
    End Property
    Public ReadOnly Property Matricula() As Integer
        Get
            Matricula = mvarMatricula
        End Get
    End Property

    Public WriteOnly Property CodLotacaoEsp() As String
        Set(ByVal Value As String)
            mvarCodLotacaoEsp = Value
        End Set
    End Property

    ''' <summary>
    ''' The fragment is stored as given and concatenated into SQL by the report methods; see
    ''' mvarSqlTpPess.
    ''' </summary>
    Public WriteOnly Property SqlTpPess() As String
        Set(ByVal Value As String)
            mvarSqlTpPess = Value
        End Set
    End Property

    Public Property CodFicha() As String
        Get
            CodFicha = meinCodFicha
        End Get
        Set(ByVal pvarCodFicha As String)
            meinCodFicha = pvarCodFicha
        End Set
    End Property

    Public ReadOnly Property ListaFil() As String
        Get
            ListaFil = mvarListaFil
        End Get
    End Property
    Public ReadOnly Property ListaFilLot() As String
        Get
            ListaFilLot = mvarListaFilLot
        End Get
    End Property
    Public WriteOnly Property CodQuebra() As Short
        Set(ByVal Value As Short)
            mvarCodQuebra = Value
        End Set
    End Property
    Public WriteOnly Property GerEsp() As Short
        Set(ByVal Value As Short)
            mvarGerEsp = Value
        End Set
    End Property
    Public WriteOnly Property NroFilialEsp() As Short
        Set(ByVal Value As Short)
            mvarNroFilialEsp = Value
        End Set
    End Property
    Public Property NroFicha() As Short
        Get
            NroFicha = meinNroFicha
        End Get
        Set(ByVal pvarNroFicha As Short)
            meinNroFicha = pvarNroFicha
        End Set
    End Property

    Public Property CodQuestao() As Short
        Get
            CodQuestao = meinCodQuestao
        End Get
        Set(ByVal pvarCodQuestao As Short)
            meinCodQuestao = pvarCodQuestao
        End Set
    End Property
    Public Property ColunaResposta() As Short
        Get
            ColunaResposta = meinColunaResposta
        End Get
        Set(ByVal pvarColunaResposta As Short)
            meinColunaResposta = pvarColunaResposta
        End Set
    End Property
    Public Property TextoResposta1() As String
        Get
            TextoResposta1 = meinTextoResposta1
        End Get
        Set(ByVal pvarTextoResposta1 As String)
            meinTextoResposta1 = pvarTextoResposta1
        End Set
    End Property
    Public Property TextoResposta2() As String
        Get
            TextoResposta2 = meinTextoResposta2
        End Get
        Set(ByVal pvarTextoResposta2 As String)
            meinTextoResposta2 = pvarTextoResposta2
        End Set
    End Property
    Public Property TextoResposta3() As String
        Get
            TextoResposta3 = meinTextoResposta3
        End Get
        Set(ByVal pvarTextoResposta3 As String)
            meinTextoResposta3 = pvarTextoResposta3
        End Set
    End Property
    Public Property TextoResposta4() As String
        Get
            TextoResposta4 = meinTextoResposta4
        End Get
        Set(ByVal pvarTextoResposta4 As String)
            meinTextoResposta4 = pvarTextoResposta4
        End Set
    End Property
    Public Property TextoResposta5() As String
        Get
            TextoResposta5 = meinTextoResposta5
        End Get
        Set(ByVal pvarTextoResposta5 As String)
            meinTextoResposta5 = pvarTextoResposta5
        End Set
    End Property
    Public Property TextoResposta6() As String
        Get
            TextoResposta6 = meinTextoResposta6
        End Get
        Set(ByVal pvarTextoResposta6 As String)
            meinTextoResposta6 = pvarTextoResposta6
        End Set
    End Property

    Public ReadOnly Property TipoQuestao() As Short
        Get
            TipoQuestao = meqsTipoQuestao
        End Get
    End Property
    Public ReadOnly Property NroColunas() As Short
        Get
            NroColunas = metqNroColunas
        End Get
    End Property
    Public ReadOnly Property TipoResposta() As Short
        Get
            TipoResposta = metqTipoResposta
        End Get
    End Property
    Public ReadOnly Property SomaRespostas() As Short
        Get
            SomaRespostas = meinSomaRespostas
        End Get
    End Property
    ''' <summary>
    ''' Setting the connection also resets TotalSet to True, so any TotalSet = False must come after
    ''' this.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal pvarBD As ADODB.Connection)
            mvarCn = pvarBD
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal varTotalSet As Boolean)
            mvarTotalSet = varTotalSet
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal pvarTipoBanco As Short)
            mvarTipoBanco = pvarTipoBanco
        End Set
    End Property

    Public WriteOnly Property IncluiDesligados() As Short
        Set(ByVal varIncluiDesligados As Short)
            mvarIncluiDesligados = varIncluiDesligados
        End Set
    End Property

    Public WriteOnly Property TipoBusca() As Short
        Set(ByVal pvarTipoBusca As Short)
            mvarTipoBusca = pvarTipoBusca
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal pvarOrdemSet As Short)
            mvarOrdemSet = pvarOrdemSet
        End Set
    End Property

    ''' <summary>
    ''' Loads the single row matching all five key fields into the properties. It sets Retorno 1
    ''' when no such row exists, or 0 via sMoveDados when the row is found.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String
        vSQL = ""

        ' Both the connection and the database type are checked before any SQL is built. A missing
        ' one shows a message box and sets Retorno 2 without touching mvarDset.
        If Not mvarCn Is Nothing Then
            If mvarTipoBanco = -1 Then
                VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
                mvarRetorno = 2
                Exit Sub
            End If
        Else
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro
        ' Any earlier cursor, from this or another query method, is closed here, so a pending
        ' LeProximo loop on it ends.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        vSQL = "SELECT * FROM CRL_ENTRADM_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodpessoa =" & meinCodPessoa
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einNroFicha = " & meinNroFicha
        vSQL = vSQL & " AND einCodQuestao = " & meinCodQuestao
        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' On an empty result the closed-over cursor stays open at EOF, so a following LeProximo
        ' also reports Retorno 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub

TrataErro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Lists the free-text answers of question type 1 for form meinCodFicha, one row per stored
    ''' answer, ordered by person name. It copies the first row into the text, name, matrícula and
    ''' CodPessoa fields, and LeProximaResp moves to the next row.
    ''' </summary>
    Public Sub BuscaRespTextuais(ByVal pDtIni As String, ByVal pDtFim As String)
        Dim vSQL As String
        vSQL = ""

        ' Unlike MontaSet, there is no connection check here; a missing connection surfaces as an
        ' Execute error and Retorno 2.
        On Error GoTo TrataErro
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If


        vSQL = "SELECT einTextoResposta1, einTextoResposta2,einTextoResposta3,einTextoResposta4,"
        vSQL = vSQL & " einTextoResposta5,einTextoResposta6, mteNroMatrExterno, mteNomeExtenso, einCodPessoa"
        vSQL = vSQL & " FROM CRL_ENTRADM_INDIV, CRL_ENTRADM_QUESTAO,"
        vSQL = vSQL & " CRL_ENTRADM_TPQUESTAO, MATRICULA_EXTERNA, PESSOA_PESS, PESSOA_FUNC"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " einCodQuestao=eqsCodQuestao"
        vSQL = vSQL & " AND eqsTipoQuestao=etqTipoQuestao"
        vSQL = vSQL & " AND einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einCodPessoa=mteCodPessoa"
        vSQL = vSQL & " AND einCodPessoa = pesCodPessoa"
        vSQL = vSQL & " AND mteCodPessoa=pfuCodPessoa"
        vSQL = vSQL & mvarSqlTpPess
        ' TotalSet True, which the BD setter forces, means all questions. Only an explicit False
        ' after BD narrows the result to meinCodQuestao.
        Select Case mvarTotalSet
            Case False
                vSQL = vSQL & " AND einCodQuestao =" & meinCodQuestao
        End Select

        Select Case mvarTipoBusca
            Case 9
                vSQL = vSQL & " AND einCodPessoa =" & meinCodPessoa
        End Select

        ' The branch/lotação filter reuses the values BuscaFilialLotacao reports, so a caller can
        ' walk ListaFil/ListaFilLot setting NroFilialEsp and CodLotacaoEsp before each call.
        If mvarCodQuebra = 1 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
            vSQL = vSQL & " AND pfuCodLotacao ='" & Replace(mvarCodLotacaoEsp, "'", "''") & "'"
        End If

        If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
            vSQL = vSQL & " AND mteUltSituacao <>'3'"
        End If

        ' Restricts to question types whose etqTipoResposta is 1; rows of other types never reach
        ' sMoveDadosResptxt.
        vSQL = vSQL & " AND etqTipoResposta=1"
        vSQL = vSQL & " AND einCodPessoa IN"

        If mvarCandidato = 0 Then
            vSQL = vSQL & " (SELECT pfuCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_FUNC"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pfuDtInicioContrato BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        Else
            vSQL = vSQL & " (SELECT pcaCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_CANDIDATO"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pcaDtRegistro BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        End If

        vSQL = vSQL & "  ORDER BY mteNomeExtenso"

        mvarDset = mvarCn.Execute(vSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' sMoveDadosResptxt overwrites meinCodPessoa with the row's person, so a later
            ' MontaSet, BuscaChave, Salva or Exclui works on that person unless CodPessoa is set
            ' again.
            Call sMoveDadosResptxt()
        End If
        Exit Sub

TrataErro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaRespTextuais")
        mvarRetorno = 2
        Exit Sub

    End Sub


    ''' <summary>
    ''' Counts the (form, person) groups that pass the same filters as the other reports. Because
    ''' einCodFicha is fixed, this is the number of distinct people with answers. It returns -1 on
    ''' error.
    ''' </summary>
    Public Function CalcNroFichas(ByVal pDtIni As String, ByVal pDtFim As String) As Short
        Dim vSQL As String = ""
        Dim rv As ADODB.Recordset = Nothing
        Dim NroFichas As Short
        Dim WTotNroFichas As Short

        On Error GoTo TrataErr

        vSQL = "SELECT einCodFicha,einCodPessoa"
        vSQL = vSQL & " FROM CRL_ENTRADM_INDIV, CRL_ENTRADM_QUESTAO,"
        vSQL = vSQL & " CRL_ENTRADM_TPQUESTAO, PESSOA_PESS, MATRICULA_EXTERNA, PESSOA_FUNC"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " einCodQuestao=eqsCodQuestao"
        vSQL = vSQL & " AND eqsTipoQuestao=etqTipoQuestao"
        vSQL = vSQL & " AND einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einCodpESSOA = pesCodPessoa"
        vSQL = vSQL & " AND einCodPessoa=mteCodPessoa"
        vSQL = vSQL & " AND mteCodPessoa=pfuCodPessoa"

        vSQL = vSQL & mvarSqlTpPess

        If mvarCodQuebra = 1 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
            vSQL = vSQL & " AND pfuCodLotacao ='" & Replace(mvarCodLotacaoEsp, "'", "''") & "'"
        End If

        If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
            vSQL = vSQL & " AND mteUltSituacao <>'3'"
        End If

        vSQL = vSQL & " AND einCodPessoa IN"

        If mvarCandidato = 0 Then
            vSQL = vSQL & " (SELECT pfuCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_FUNC"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pfuDtInicioContrato BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        Else
            vSQL = vSQL & " (SELECT pcaCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_CANDIDATO"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pcaDtRegistro BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        End If


        ' GROUP BY collapses each person's question rows into one. Person 10 with 3 answers and
        ' person 11 with 2 give 2 rows, so the count is 2.
        vSQL = vSQL & " GROUP BY einCodFicha,einCodPessoa"
        rv = mvarCn.Execute(vSQL, , 0)

        NroFichas = 0
        WTotNroFichas = 0

        ' The count comes from walking the rows, not from a COUNT query. Past 32767 groups the
        ' Short counter overflows, which goes to TrataErr and returns -1.
        Do While Not rv.EOF
            NroFichas = NroFichas + 1
            rv.MoveNext()
        Loop

        ' WTotNroFichas starts at zero, so the result equals NroFichas.
        WTotNroFichas = WTotNroFichas + NroFichas

        CalcNroFichas = WTotNroFichas
ExitFunction:
        If Not rv Is Nothing Then
            rv.Close()
        End If
        rv = Nothing

        Exit Function
TrataErr:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroFichas")
        CalcNroFichas = -1
        ' Resume ExitFunction clears the error and still runs the close of rv, so the recordset is
        ' released on both paths.
        Resume ExitFunction

    End Function

    ''' <summary>
    ''' Builds the tabulation cursor: one row per question and answer column, with C counting how
    ''' many stored answers chose that column. The first row is copied into the fields, and
    ''' LeProximoTab steps through the rest.
    ''' </summary>
    Public Sub BuscaDadosTabulacao(ByVal pDtIni As String, ByVal pDtFim As String)
        Dim vSQL As String
        vSQL = ""


        If Not mvarCn Is Nothing Then
            If mvarTipoBanco = -1 Then
                VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
                mvarRetorno = 2
                Exit Sub
            End If
        Else
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaDadosTabulacao")
            mvarRetorno = 2
            Exit Sub
        End If


        On Error GoTo TrataErro
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' einColunaResposta is grouped, so each distinct column of a question becomes its own row.
        ' Question 5 answered in column 1 by four people and column 2 by one yields two rows, with
        ' C = 4 and C = 1.
        vSQL = "SELECT etqTipoResposta, einCodQuestao,eqsTipoQuestao,etqNroColunas,"
        vSQL = vSQL & "einColunaResposta,count(einColunaResposta) as C"
        vSQL = vSQL & " FROM CRL_ENTRADM_INDIV, CRL_ENTRADM_QUESTAO,"
        vSQL = vSQL & " CRL_ENTRADM_TPQUESTAO, CRL_ENTRADM_FICHADET, PESSOA_PESS,"
        vSQL = vSQL & " MATRICULA_EXTERNA, PESSOA_FUNC"
        vSQL = vSQL & " WHERE einCodQuestao=eqsCodQuestao"
        vSQL = vSQL & " AND eqsTipoQuestao=etqTipoQuestao"
        ' The join to CRL_ENTRADM_FICHADET supplies efdOrdemQuestao, so questions come out in the
        ' form's own order.
        vSQL = vSQL & " AND einCodFicha=efdCodFicha"
        vSQL = vSQL & " AND einCodQuestao=efdCodQuestao"
        vSQL = vSQL & " AND einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einCodPessoa = pesCodPessoa"
        vSQL = vSQL & " AND einCodPessoa=mteCodPessoa"
        vSQL = vSQL & " AND mteCodPessoa=pfuCodPessoa"
        vSQL = vSQL & mvarSqlTpPess

        If mvarCodQuebra = 1 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
        ElseIf mvarCodQuebra = 2 Then
            vSQL = vSQL & " AND mteNroFilial =" & mvarNroFilialEsp
            vSQL = vSQL & " AND pfuCodLotacao ='" & Replace(mvarCodLotacaoEsp, "'", "''") & "'"
        End If

        If mvarIncluiDesligados = 0 And mvarCandidato = 0 Then
            vSQL = vSQL & " AND mteUltSituacao <>'3'"
        End If

        vSQL = vSQL & " AND einCodPessoa IN"
        If mvarCandidato = 0 Then
            vSQL = vSQL & " (SELECT pfuCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_FUNC"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pfuDtInicioContrato BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        Else
            vSQL = vSQL & " (SELECT pcaCodPessoa "
            vSQL = vSQL & "  FROM PESSOA_CANDIDATO"
            vSQL = vSQL & "  WHERE "
            vSQL = vSQL & "  pcaDtRegistro BETWEEN " & oLib.CR_FormatData(pDtIni, mvarTipoBanco)
            vSQL = vSQL & "  AND " & oLib.CR_FormatData(pDtFim, mvarTipoBanco) & ")"
        End If

        ' eqsCodGrupo and efdOrdemQuestao sit in the GROUP BY because they are also in the ORDER
        ' BY and are not aggregated.
        vSQL = vSQL & " GROUP BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
        vSQL = vSQL & " etqNroColunas,einColunaResposta"
        vSQL = vSQL & " ORDER BY etqTipoResposta, eqsCodGrupo, efdOrdemQuestao, einCodQuestao,eqsTipoQuestao,"
        ' Within a question, etqNroColunas DESC and einColunaResposta ASC list columns in
        ' increasing order, so a reader can fill cells left to right.
        vSQL = vSQL & " etqNroColunas DESC,  einColunaResposta ASC"


        mvarDset = mvarCn.Execute(vSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDadosTab()
        End If
        Exit Sub

TrataErro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaDadosTabulacao")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Checks whether a row with all five key fields already exists, and records the answer for
    ''' Salva. It must be called after the key properties are set and before Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim vREC As ADODB.Recordset
        vSQL = ""

        ' This early exit returns False without setting mvarBuscaChave, so a following Salva still
        ' refuses to run.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        vSQL = "SELECT * FROM CRL_ENTRADM_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodPessoa =" & meinCodPessoa
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einNroFicha = " & meinNroFicha
        vSQL = vSQL & " AND einCodQuestao = " & meinCodQuestao
        vREC = mvarCn.Execute(vSQL, , 0)

        If vREC.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        ' Once True, this flag stays set across later key changes; calling BuscaChave again is
        ' what refreshes mvarChaveExiste for a new key.
        mvarBuscaChave = True
ExitFunction:
        If Not vREC Is Nothing Then
            vREC.Close()
        End If
        vREC = Nothing

        Exit Function

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Clearing the flag on error makes the next Salva stop with Retorno 2 instead of acting on
        ' an unknown existence result.
        mvarBuscaChave = False
        BuscaChave = False
        Resume ExitFunction

    End Function

    ''' <summary>
    ''' pModo 1 only inserts, -1 inserts or updates depending on existence, and any other value only
    ''' updates. With the row present, mode 1 gives Retorno 15; with it absent, modes other than 1
    ''' and -1 give Retorno 45. Both return without SQL.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim Incluir As Short
        vSQL = ""

        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oEDFichaIndiv:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        ' The decision uses the cached result of the last BuscaChave, and Salva does not update
        ' it. Two mode-1 saves of one key after a single BuscaChave both take the INSERT path.
        If Not mvarChaveExiste Then
            If pModo = 1 Or pModo = -1 Then
                Incluir = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                Incluir = 0
            End If
        End If

        ' INSERT writes all five key fields plus the answer column and six texts, which pass
        ' through oLib.CR_fCheckTexto rather than Replace.
        If Incluir = 1 Then
            vSQL = "INSERT INTO CRL_ENTRADM_INDIV("
            vSQL = vSQL & "einCodEmpresa,"
            vSQL = vSQL & "einCodPessoa,"
            vSQL = vSQL & "einCodFicha,"
            vSQL = vSQL & "einNroFicha,"
            vSQL = vSQL & "einCodQuestao,"
            vSQL = vSQL & "einColunaResposta,"
            vSQL = vSQL & "einTextoResposta1,"
            vSQL = vSQL & "einTextoResposta2,"
            vSQL = vSQL & "einTextoResposta3,"
            vSQL = vSQL & "einTextoResposta4,"
            vSQL = vSQL & "einTextoResposta5,"
            vSQL = vSQL & "einTextoResposta6)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & Replace(meinCodEmpresa, "'", "''") & "',"
            vSQL = vSQL & meinCodPessoa & ","
            vSQL = vSQL & "'" & Replace(meinCodFicha, "'", "''") & "',"
            vSQL = vSQL & meinNroFicha & ","
            vSQL = vSQL & meinCodQuestao & ","
            vSQL = vSQL & meinColunaResposta & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(meinTextoResposta6) & "')"
        Else
            ' UPDATE changes only the answer column and texts. The key fields serve only in the
            ' WHERE clause, matching the row BuscaChave looked for.
            vSQL = "UPDATE CRL_ENTRADM_INDIV SET "
            vSQL = vSQL & "einColunaResposta = " & meinColunaResposta & ","
            vSQL = vSQL & "einTextoResposta1 ='" & oLib.CR_fCheckTexto(meinTextoResposta1) & "',"
            vSQL = vSQL & "einTextoResposta2 ='" & oLib.CR_fCheckTexto(meinTextoResposta2) & "',"
            vSQL = vSQL & "einTextoResposta3 ='" & oLib.CR_fCheckTexto(meinTextoResposta3) & "',"
            vSQL = vSQL & "einTextoResposta4 ='" & oLib.CR_fCheckTexto(meinTextoResposta4) & "',"
            vSQL = vSQL & "einTextoResposta5 ='" & oLib.CR_fCheckTexto(meinTextoResposta5) & "',"
            vSQL = vSQL & "einTextoResposta6 ='" & oLib.CR_fCheckTexto(meinTextoResposta6) & "'"

            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
            vSQL = vSQL & " AND einCodPessoa =" & meinCodPessoa
            vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
            vSQL = vSQL & " AND einNroFicha = " & meinNroFicha
            vSQL = vSQL & " AND einCodQuestao = " & meinCodQuestao

        End If

        ' Success sets Retorno 0 only after Execute returns. A database error goes to TrataErro
        ' with Retorno 2.
        mvarCn.Execute(vSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        mvarRetorno = 0

ExitFunction:

        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume ExitFunction

    End Sub
    ''' <summary>
    ''' Copies the current BuscaRespTextuais row into the fields, turning NULLs into 0 or "". It
    ''' must only run on that cursor, because it reads columns that only that SELECT returns.
    ''' </summary>
    Private Sub sMoveDadosResptxt()

        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("mteNroMatrExterno").Value) Then
            mvarMatricula = 0
        Else
            ' mteNroMatrExterno is assigned to an Integer, so a value that does not convert raises
            ' and ends in Retorno 2.
            mvarMatricula = mvarDset.Fields("mteNroMatrExterno").Value
        End If

        If IsDBNull(mvarDset.Fields("mteNomeExtenso").Value) Then
            mvarNomeColaborador = ""
        Else
            mvarNomeColaborador = mvarDset.Fields("mteNomeExtenso").Value
        End If

        If IsDBNull(mvarDset.Fields("einCodPessoa").Value) Then
            meinCodPessoa = 0
        Else
            meinCodPessoa = mvarDset.Fields("einCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
            meinTextoResposta1 = ""
        Else
            meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
            meinTextoResposta2 = ""
        Else
            meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
            meinTextoResposta3 = ""
        Else
            meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
            meinTextoResposta4 = ""
        Else
            meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
            meinTextoResposta5 = ""
        Else
            meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
            meinTextoResposta6 = ""
        Else
            meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
        End If
        ' Retorno 0 marks the row as loaded; the LeProximo readers rely on this to tell a good row
        ' from EOF.
        mvarRetorno = 0
        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Copies the current BuscaDadosTabulacao row. Only question code and answer column get NULL
    ''' defaults; a NULL in the type, column-count or count fields raises and sets Retorno 2.
    ''' </summary>
    Private Sub sMoveDadosTab()

        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
            meinCodQuestao = 0
        Else
            meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
            meinColunaResposta = 0
        Else
            meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
        End If
        meqsTipoQuestao = mvarDset.Fields("eqsTipoQuestao").Value
        metqNroColunas = mvarDset.Fields("etqNroColunas").Value
        metqTipoResposta = mvarDset.Fields("etqTipoResposta").Value

        ' ADO looks up field names without regard to case, so "c" finds the column aliased C. A
        ' count above 32767 overflows the Short field and gives Retorno 2.
        meinSomaRespostas = mvarDset.Fields("c").Value

        mvarRetorno = 0
        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' Copies a full CRL_ENTRADM_INDIV row from the SELECT * cursor of MontaSet into every key and
    ''' answer field, with NULLs becoming 0 or "".
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        ElseIf mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("einCodEmpresa").Value) Then
            meinCodEmpresa = ""
        Else
            meinCodEmpresa = mvarDset.Fields("einCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodPessoa").Value) Then
            meinCodPessoa = 0
        Else
            meinCodPessoa = mvarDset.Fields("einCodPessoa").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodFicha").Value) Then
            meinCodFicha = ""
        Else
            meinCodFicha = mvarDset.Fields("einCodFicha").Value
        End If

        If IsDBNull(mvarDset.Fields("einNroFicha").Value) Then
            meinNroFicha = 0
        Else
            meinNroFicha = mvarDset.Fields("einNroFicha").Value
        End If
        If IsDBNull(mvarDset.Fields("einCodQuestao").Value) Then
            meinCodQuestao = 0
        Else
            meinCodQuestao = mvarDset.Fields("einCodQuestao").Value
        End If
        If IsDBNull(mvarDset.Fields("einColunaResposta").Value) Then
            meinColunaResposta = 0
        Else
            meinColunaResposta = mvarDset.Fields("einColunaResposta").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta1").Value) Then
            meinTextoResposta1 = ""
        Else
            meinTextoResposta1 = mvarDset.Fields("einTextoResposta1").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta2").Value) Then
            meinTextoResposta2 = ""
        Else
            meinTextoResposta2 = mvarDset.Fields("einTextoResposta2").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta3").Value) Then
            meinTextoResposta3 = ""
        Else
            meinTextoResposta3 = mvarDset.Fields("einTextoResposta3").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta4").Value) Then
            meinTextoResposta4 = ""
        Else
            meinTextoResposta4 = mvarDset.Fields("einTextoResposta4").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta5").Value) Then
            meinTextoResposta5 = ""
        Else
            meinTextoResposta5 = mvarDset.Fields("einTextoResposta5").Value
        End If
        If IsDBNull(mvarDset.Fields("einTextoResposta6").Value) Then
            meinTextoResposta6 = ""
        Else
            meinTextoResposta6 = mvarDset.Fields("einTextoResposta6").Value
        End If
        mvarRetorno = 0
        Exit Sub

TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub
    ''' <summary>
    ''' pModo 1 deletes the one question meinCodQuestao. Any other value deletes every question of
    ''' that person's form number. For example, mode 0 with form number 2 removes all of that
    ''' person's rows for form code meinCodFicha and number 2.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)

        Dim vSQL As String
        vSQL = ""

        On Error GoTo TrataErro

        ' The mvarChaveExiste flag is not touched, so after a delete BuscaChave must run again
        ' before Salva picks INSERT.
        vSQL = "DELETE FROM CRL_ENTRADM_INDIV"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " einCodEmpresa ='" & Replace(meinCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND einCodPessoa =" & meinCodPessoa
        vSQL = vSQL & " AND einCodFicha ='" & Replace(meinCodFicha, "'", "''") & "'"
        vSQL = vSQL & " AND einNroFicha = " & meinNroFicha
        If pModo = 1 Then
            vSQL = vSQL & " AND einCodQuestao = " & meinCodQuestao
        End If

        mvarCn.Execute(vSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)
        mvarRetorno = 0

        Exit Sub
TrataErro:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Steps the BuscaDadosTabulacao cursor and loads the next row, setting Retorno 1 at the end.
    ''' It pairs only with that query, since sMoveDadosTab reads its columns.
    ''' </summary>
    Public Sub LeProximoTab()

        ' Resume Next swallows a MoveNext failure, for example when the cursor is already at EOF.
        ' EOF is then still true and Retorno becomes 1.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDadosTab()
        End If

    End Sub
    ''' <summary>
    ''' Reader for BuscaRespTextuais; each call also replaces CodPessoa, Matricula and
    ''' NomeColaborador with the new row's values.
    ''' </summary>
    Public Sub LeProximaResp()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDadosResptxt()
        End If

    End Sub
    ''' <summary>
    ''' Reader for MontaSet. Since that query matches the full key, a second row is expected only if
    ''' the table holds duplicates of that key.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closing may fail, for example on a recordset that is already closed; Resume Next ignores
    ''' that and the reference is dropped either way.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' The -1 database type is the "not set" marker checked by MontaSet, BuscaDadosTabulacao and
    ''' BuscaChave. The string fields start as "" so SQL building never concatenates Nothing.
    ''' </summary>
    Public Sub New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        meinCodEmpresa = ""
        meinCodFicha = ""
        meinTextoResposta1 = ""
        meinTextoResposta2 = ""
        meinTextoResposta3 = ""
        meinTextoResposta4 = ""
        meinTextoResposta5 = ""
        meinTextoResposta6 = ""

        mvarNomeColaborador = ""
        mvarSqlTpPess = ""
        mvarCodLotacaoEsp = ""
        mvarListaFil = ""
        mvarListaFilLot = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Não altere este código. Coloque o código de limpeza em Dispose(ByVal Disposing As Boolean).
        Call Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored. Both Dispose paths close only the shared cursor; the
    ''' connection given through BD stays open for its owner.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class
