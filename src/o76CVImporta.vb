' Imports candidate curricula from an origin database into a destination personnel register, one
' CPF at a time, and writes every step to a summary report that is shown at the end. The caller
' sets the two connections, their classes and the import options through the write-only
' properties, then calls Importa. Importa counts the origin people and walks a join of their
' personal, physical-person and candidate rows. For each CPF it either creates a new registration
' with personal and candidate data or, when allowed, reuses the single active one. fContaRegistros
' first fills five per-table counters, which fImportaTabelas then reads to replace the education,
' course, experience, reference and interest rows under the person code. Progress and the outcome
' reach the caller through the Progresso and Status events, and every failure path in Importa
' leads to one labelled block that decides whether to continue or stop.
Option Strict Off
Option Explicit On
Imports VBLibrary

#Region "CVImporta1 - Importacao de Dados de Curriculos"
''' <summary>
''' Holds one import run's settings and working state in fields. Importa, fContaRegistros and
''' fImportaTabelas share the table counters, error code, message, phase and fatal flag through
''' these fields. Dispose releases the register and summary objects that Importa creates.
''' </summary>
Friend Class o76CVImporta
    Implements IDisposable

#Region "Variaveis Locais"
    ''' <summary>
    ''' Created in Importa and used there to search existing registrations by CPF, reserve a new
    ''' registration number and save personal data; released by Class_Terminate_VB6.
    ''' </summary>
    Dim oCadPes As CRCadPes80.CRCadastroDePessoal
    ''' <summary>
    ''' Summary report for the run, created anew on each Importa call, filled with CR_GravaTexto and
    ''' shown with CR_ExibeResumo on both the success exit and the stopping error exit.
    ''' </summary>
    Dim oResumo As CRResMgr80.CRGerenciadorResumos

    ''' <summary>
    ''' Origin connection: every count and SELECT that reads source data uses it.
    ''' </summary>
    Private mCnxOrg As ADODB.Connection
    ''' <summary>
    ''' Destination connection: receives the deletes and inserts, and is handed to the cargo lookup
    ''' in fBuscaCargoInterno.
    ''' </summary>
    Private mCnxDst As ADODB.Connection
    ''' <summary>
    ''' -1 means not set. New assigns it and Importa refuses it with error 1020. Only the check
    ''' reads the origin class; the destination class below is also passed to the cargo lookup.
    ''' </summary>
    Dim mClsBDOrg As Short
    Dim mClsBDDst As Short

    ''' <summary>
    ''' A value of 1 makes fBuscaCargoInterno return origin cargo codes unmapped.
    ''' </summary>
    Dim mDesprezaMapa As Short
    ''' <summary>
    ''' A value of 1 lets a CPF with exactly one active registration have its five curriculum tables
    ''' replaced; with any other value such CPFs are skipped.
    ''' </summary>
    Dim mReprocessa As Short
    ''' <summary>
    ''' A value of 1 lets a non-fatal failure move on to the next CPF; with any other value every
    ''' failure ends the run.
    ''' </summary>
    Dim mTratamErro As Short

    ''' <summary>
    ''' Temporary folder handed to the summary manager.
    ''' </summary>
    Dim mDirTemp As String

    Dim mNroEstacao As Short

    ''' <summary>
    ''' Only written into the summary header as the origin description.
    ''' </summary>
    Dim mDSN As String

    Dim mCodEmpresa As String
    Dim mTipoPessoa As String
    Dim mCodAgrupMatr As String

    Dim mNatPessoa As Short
    Dim mTipoCadastro As Short
    Dim mNroFilial As Short
    Dim mNroFilialChave As Short

    ''' <summary>
    ''' Error state shared by all methods. The Importa loop resets it for each CPF, and DR_AVISA
    ''' reports it.
    ''' </summary>
    Dim mCodErro As Integer
    Dim mMsgErro As String
    Dim mTitulo As String
    Dim mTipoErro As CRLib80.crEnumTipoErro
    ''' <summary>
    ''' Last phase text. fImportaTabelas overwrites it for each table, so the error log shows which
    ''' step was running when a failure happened.
    ''' </summary>
    Dim mFase As String
    ''' <summary>
    ''' Read at DR_AVISA to decide whether the run may continue with the next CPF.
    ''' </summary>
    Dim mFatal As Boolean
    ''' <summary>
    ''' Count of origin personal rows. It is the denominator of the overall percentage and goes as
    ''' Total in every Progresso event.
    ''' </summary>
    Dim mTotal As Integer

    'Referente aos 5 arquivos que serao importados
    Dim mTotFE As Integer
    Dim mTotCR As Integer
    Dim mTotEX As Integer
    Dim mTotRF As Integer
    Dim mTotAI As Integer

    ''' <summary>
    ''' Overall percentage after the last counted CPF. fImportaTabelas passes it unchanged as GFlood
    ''' while its own per-table percentage goes in Flood.
    ''' </summary>
    Dim mGFlood As Short

    ''' <summary>
    ''' Raised once at the end of Importa. On success it carries code 0 and an empty description; on
    ''' a stopping failure it carries the shared error state.
    ''' </summary>
    Public Event Status(ByVal Codigo As Integer, ByVal Descricao As String, ByVal Titulo As String, ByVal Tipo As CRLib80.crEnumTipoErro)

    ''' <summary>
    ''' Cancela is passed ByRef: a handler that sets it True stops the run with code 140 as a fatal
    ''' case. Importa sends Flood 0; fImportaTabelas sends the per-table percentage.
    ''' </summary>
    Public Event Progresso(ByVal Total As Integer, ByVal Cont As Integer, ByVal GFlood As Short, _
    ByVal Flood As Short, ByRef Cancela As Boolean)
#End Region

#Region "Conexao com BD"
    ''' <summary>
    ''' Connection that every origin read uses; Importa stops with error 1002 if it is Nothing when
    ''' the run starts.
    ''' </summary>
    Public Property DBConexaoOrigem() As ADODB.Connection
        Get
            DBConexaoOrigem = mCnxOrg
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnxOrg = New ADODB.Connection
            mCnxOrg = Value
        End Set
    End Property

    ''' <summary>
    ''' Connection for writes and cargo lookups; Importa stops with error 1002 if it is Nothing.
    ''' </summary>
    Public Property DBConexao() As ADODB.Connection
        Get
            DBConexao = mCnxDst
        End Get
        Set(ByVal Value As ADODB.Connection)
            mCnxDst = New ADODB.Connection
            mCnxDst = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Importa runs, because the -1 default from New is refused with error 1020.
    ''' </summary>
    Public WriteOnly Property DBClasseOrigem() As Short
        Set(ByVal Value As Short)
            mClsBDOrg = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before Importa runs; the -1 default is refused with error 1020. The value is
    ''' also given to the cargo lookup as its bank type.
    ''' </summary>
    Public WriteOnly Property DBClasse() As Short
        Set(ByVal Value As Short)
            mClsBDDst = Value
        End Set
    End Property
#End Region

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property

    Public WriteOnly Property NroFilial() As Short
        Set(ByVal Value As Short)
            mNroFilial = Value
        End Set
    End Property

    Public WriteOnly Property NroEstacao() As Short
        Set(ByVal Value As Short)
            mNroEstacao = Value
        End Set
    End Property

    Public WriteOnly Property NroFilialChave() As Short
        Set(ByVal Value As Short)
            mNroFilialChave = Value
        End Set
    End Property

    Public WriteOnly Property DesprezaMapa() As Short
        Set(ByVal Value As Short)
            mDesprezaMapa = Value
        End Set
    End Property

    Public WriteOnly Property Reprocessa() As Short
        Set(ByVal Value As Short)
            mReprocessa = Value
        End Set
    End Property

    Public WriteOnly Property TipoPessoa() As String
        Set(ByVal Value As String)
            mTipoPessoa = Value
        End Set
    End Property

    Public WriteOnly Property CodAgrupMatr() As String
        Set(ByVal Value As String)
            mCodAgrupMatr = Value
        End Set
    End Property

    ''' <summary>
    ''' A value of 1 marks a new registration as a physical person; any other value sets
    ''' CR_iPessoaFisica False before the number is reserved.
    ''' </summary>
    Public WriteOnly Property NaturezaPessoa() As Short
        Set(ByVal Value As Short)
            mNatPessoa = Value
        End Set
    End Property

    Public WriteOnly Property TipoCadastro() As Short
        Set(ByVal Value As Short)
            mTipoCadastro = Value
        End Set
    End Property

    Public WriteOnly Property TratamentoErro() As Short
        Set(ByVal Value As Short)
            mTratamErro = Value
        End Set
    End Property

    Public WriteOnly Property DirTemp() As String
        Set(ByVal Value As String)
            mDirTemp = Value
        End Set
    End Property

    Public WriteOnly Property DSN() As String
        Set(ByVal Value As String)
            mDSN = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole import. It checks the setup, connects the register, counts and walks the
    ''' origin people, and for each CPF imports it, reprocesses it or skips it. Every exit passes
    ''' either through the success tail, which raises Status with code 0, or through DR_AVISA.
    ''' </summary>
    Public Sub Importa()
        Dim AdoRs As ADODB.Recordset
        Dim Sql As String = ""
        Dim wCPF As String = ""
        Dim wTotSetRegs As Short
        Dim wTotNroRegs As Integer
        Dim wCodPessoa As Integer
        Dim wCodPessoaSetVal As Integer
        Dim wCtrDoFor As Short
        Dim wPct As Double
        Dim wProxRec As Integer
        ' Number of the CPF's registrations whose last situation is "01".
        Dim wSointBrecs As Short
        Dim wCancela As Boolean
        ' Code of the last active registration found for the CPF; it is used when reprocessing.
        Dim wCodPessoaImportada As Integer
        Dim wUltSituacao As String

        On Error GoTo Erro_Importa

        ' Defaults to a warning; paths that set tpErFatal override it before they reach DR_AVISA.
        mTipoErro = CRLib80.crEnumTipoErro.tpErAviso

        mMsgErro = ""
        mTitulo = "Importação Currículos"
        ' Stays True until the loop starts, so any setup failure below ends the run even when
        ' TratamentoErro is 1.
        mFatal = True

        ' A new summary is built for each run; its title and first line carry today's date as
        ' dd/mm/yyyy.
        oResumo = New CRResMgr80.CRGerenciadorResumos
        With oResumo
            .CR_DirTemp = mDirTemp
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.tprArqNome
            .CR_NomeArquivo = "ICRL"
            .CR_NroEstacao = mNroEstacao
            .CR_Titulo = "Importação de Currículos - " & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0)
        End With

        oResumo.CR_GravaTexto("Importação de Currículos - " & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0))
        oResumo.CR_GravaTexto("Origem: DSN=" & mDSN)

        'caso nao existam os objetos, dispara erro
        'Verifica se classe Origem e classe Destino foram assumidas
        If mCnxOrg Is Nothing Then
            mCodErro = 1002
            mTitulo = "Conexão BD Origem"
            GoTo DR_AVISA
        End If
        If mCnxDst Is Nothing Then
            mCodErro = 1002
            mTitulo = "Conexão do BD"
            GoTo DR_AVISA
        End If
        ' The -1 sentinels come from New, so both classes must have been set through
        ' DBClasseOrigem and DBClasse.
        If mClsBDOrg = -1 Then
            mCodErro = 1020
            mTitulo = "Classe BD Origem"
            GoTo DR_AVISA
        End If
        If mClsBDDst = -1 Then
            mCodErro = 1020
            mTitulo = "Classe do BD"
            GoTo DR_AVISA
        End If

        'Conecta o cadastro de pessoal
        oCadPes = New CRCadPes80.CRCadastroDePessoal
        With oCadPes
            ' The register connects with the login session's class, connection string and
            ' temporary folder, not with the connections set on this class.
            .CR_iDBClasse = CR77LibLogin.HSIS.BDClasse
            .CR_iDBConectStr = CR77LibLogin.HSIS.BDCnxString
            .CR_iDirTemp = CR77LibLogin.HSIS.DiretorioTemp
            .CR_iCadastroNormal = True      'Quando Demitido tb incluir
            .CR_iPessoaFisica = True

            ' A failed connect ends the run through DR_AVISA, because mFatal is still True at this
            ' point.
            If Not .CR_Conecta Then
                GoTo DR_AVISA
            End If
            'Usuário configura se sistema gera uma nova inscrição ou somente sugere aproveitar uma inscrição
            Dim sCfgPar As String = ""
            Dim iFP_AproveitaInsc As Short
            ' Module option 4 fills sCfgPar. Only a trimmed value of "1" turns on
            ' CR_iAprovAdmissao.
            iFP_AproveitaInsc = CShort(CR77Lib.oFAD.CR_fGetOpcaoModulo(4, 0, sCfgPar))
            If Trim(sCfgPar) = "1" Then
                .CR_iAprovAdmissao = 1
            Else
                .CR_iAprovAdmissao = 0
            End If
        End With

        ' Counts the origin personal rows to size the overall progress. The text goes through
        ' CR_Traduz, and only the translated CR_SQLGerado is executed.
        Sql = "SELECT Count(DP.NroCPFPessoa) as C FROM CRL_DADOS_PESSOAIS DP"
        With CR77Lib.oSQL
            If .CR_Traduz(Sql, False) Then
                AdoRs = mCnxOrg.Execute(.CR_SQLGerado, , 0)
            Else
                ' 1019 marks a statement that CR_Traduz could not translate; the message carries
                ' its error and the generated text.
                mCodErro = 1019
                mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                GoTo DR_AVISA
            End If
        End With

        'Inicializa barra de progresso
        mTotal = 0 & AdoRs.Fields("c").Value
        ' The line above puts "0" in front of the count, so a null count becomes "0" and 42
        ' becomes "042"; Option Strict Off turns both into numbers. If no people are found, the
        ' run ends with code 669.
        If mTotal = 0 Then
            mCodErro = 669
            mMsgErro = ""
            GoTo DR_AVISA
        End If
        ' Percent per CPF. With 200 people each step adds 0.5, so mGFlood is 25 after 50 CPFs.
        wPct = 100 / mTotal
        wProxRec = 0

        oResumo.CR_GravaTexto("Numero de Ocorrências a processar: " & mTotal)

        'Le todos os registros a converter
        Sql = "SELECT * FROM CRL_DADOS_PESSOAIS DP, CRL_PESSOA_FISICA PF, CRL_PESSOA_CANDIDATO PC"
        ' Inner join: only CPFs that have personal, physical-person and candidate rows are walked,
        ' in ascending CPF order.
        Sql = Sql & " WHERE DP.NroCPFPessoa=PF.NroCPFPessoa"
        Sql = Sql & " AND DP.NroCPFPessoa=PC.NroCPFPessoa"
        Sql = Sql & " ORDER BY DP.NroCPFPessoa ASC"
        With CR77Lib.oSQL
            If .CR_Traduz(Sql, False) Then
                AdoRs = mCnxOrg.Execute(.CR_SQLGerado, , 0)
            Else
                mCodErro = 1019
                mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                GoTo DR_AVISA
            End If
        End With

        Do While Not AdoRs.EOF
            ' Per-CPF reset. Clearing mFatal lets a failure for this CPF continue when
            ' TratamentoErro is 1, unless a path sets mFatal to True again.
            mCodErro = 0
            mMsgErro = ""
            mFatal = False

            wCPF = AdoRs.Fields("NroCPFPessoa").Value

            'LOG PARA CONTROLE
            oResumo.CR_GravaTexto("*** " & VB6Methods.String6(80, "-"))
            oResumo.CR_GravaTexto("*** Importando CPF:  " & wCPF)
            ' Also fills mTotFE, mTotCR, mTotEX, mTotRF and mTotAI, which fImportaTabelas reads
            ' for this same CPF, so this call must come first.
            wTotNroRegs = fContaRegistros(wCPF)
            ' A CPF with no rows in any of the five curriculum tables is skipped before any
            ' registration is searched for or created.
            If wTotNroRegs = 0 Then
                oResumo.CR_GravaTexto("***  Não há dados curriculares para importar")
                GoTo DR_PROX
            End If

            ' -1 means a count query failed. fContaRegistros has already set the error and mFatal
            ' is False, so TratamentoErro decides what happens next.
            If wTotNroRegs = -1 Then
                'Erro ja atualizado
                GoTo DR_AVISA
            End If

            'INICIA VALIDACOES PARA IMPORTACAO DO NOVO REGISTRO
            ' * Existe alguma inscricao ativa para a pessoa?
            '   Nao: gera novo descritor (pessoa, candidato)
            '   Sim: reprocessa, quando permitido
            'Joga na variável wSointBrecs a quantidade de inscricoes ativas
            With oCadPes
                ' Number of registrations that already exist for this CPF.
                wTotSetRegs = .CR_PesquisaCPF(wCPF)
                wSointBrecs = 0
                If wTotSetRegs > 0 Then
                    For wCtrDoFor = 1 To wTotSetRegs
                        ' Characters 2 to 11 of each occurrence string are read as the person
                        ' code.
                        wCodPessoaSetVal = CInt(Mid(.CR_GetOcorrencia(wCtrDoFor), 2, 10))
                        wUltSituacao = CR77Lib.oModObj.CR_fGetUltSitPessoa(wCodPessoaSetVal)
                        ' Only a last situation of "01" counts as active. wCodPessoaImportada
                        ' keeps the last such code, and it is used only when exactly one exists.
                        If wUltSituacao = "01" Then
                            wSointBrecs = wSointBrecs + 1
                            wCodPessoaImportada = wCodPessoaSetVal
                        End If
                    Next
                End If

                'Se achou pelo menos um
                If wTotSetRegs > 0 And wSointBrecs >= 1 Then
                    'Log para auditoria
                    If wSointBrecs > 1 Then
                        ' Second pass, made only when several registrations are active; it writes
                        ' each active one to the summary for auditing.
                        For wCtrDoFor = 1 To wTotSetRegs
                            wCodPessoaSetVal = CInt(Mid(.CR_GetOcorrencia(wCtrDoFor), 2, 10))
                            wUltSituacao = CR77Lib.oModObj.CR_fGetUltSitPessoa(wCodPessoaSetVal)
                            If wUltSituacao = "01" Then
                                oResumo.CR_GravaTexto("*** CPF já existe: " & wCPF & " - " & .CR_GetOcorrencia(wCtrDoFor))
                                VB6Methods.DoEvents6()
                            End If
                        Next
                    End If
                    'Reprocessa somente quando existir uma unica inscricao ativa
                    'e o reprocessamento estiver ligado; senao passa para o proximo registro
                    If Not (wTotSetRegs >= 1 And mReprocessa = 1 And wSointBrecs = 1) Then
                        GoTo DR_PROX
                    End If
                    ' Reprocessing keeps the existing personal data and candidate row and only
                    ' deletes and rewrites the five curriculum tables under the existing code. It
                    ' then resumes at DR_PROX, so no Progresso event is raised for this CPF.
                    oResumo.CR_GravaTexto("***  Reprocessado!")
                    wCodPessoa = wCodPessoaImportada

                    'apaga e importa o registro nas 5 tabelas
                    If fImportaTabelas(wCPF, wCodPessoa) = False Then
                        mTitulo = "Importação das Tabelas"
                        GoTo DR_AVISA
                    End If
                    GoTo DR_PROX
                Else
                    ' Reached when the CPF has no registration or none whose last situation is
                    ' "01"; such a CPF gets a new registration.
                    mFase = "Fase: Gerando novo descritor de pessoa..."

                    .CR_EEMCodEmpresa = mCodEmpresa
                    .CR_EEMCandidato = 1
                    .CR_EEMCodAgrupMatr = mCodAgrupMatr
                    .CR_EEMNomeExtenso = AdoRs.Fields("NomeExtenso").Value
                    .CR_EEMNroFilial = mNroFilial
                    .CR_EEMNroFilialChave = mNroFilialChave
                    .CR_EEMUltimaSituacao = ""
                    .CR_PESTipoPessoa = mTipoPessoa
                    ' Replaces the True set at connect time, according to NaturezaPessoa.
                    .CR_iPessoaFisica = (mNatPessoa = 1)

                    ' Reserves the next registration number and returns it when positive. The new
                    ' person code is read from CR_EEMCodPessoa after this call.
                    wTotNroRegs = .CR_GetProxMatricula(True, 0)
                    If wTotNroRegs > 0 Then
                        mFase = "Fase: Gerando Dados Pessoais..."

                        'Joga o codigo da pessoa que acabou de criar na variável wCodPessoa
                        wCodPessoa = .CR_EEMCodPessoa

                        .CR_EEMNroMatricula = wTotNroRegs
                        .CR_PESTipoPessoa = mTipoPessoa

                        'Preenche o objeto CADPES com os dados pessoais
                        .CR_PESNomeReduzido = "" & AdoRs.Fields("NomeReduzido").Value
                        ' Text fields get "" in front, so a null column is stored as an empty
                        ' string.
                        .CR_PESEndBairro = "" & AdoRs.Fields("EndBairro").Value
                        .CR_PESEndCEP = "" & AdoRs.Fields("EndCEP").Value
                        .CR_PESEmail = "" & AdoRs.Fields("Email").Value
                        .CR_PESEndCidade = "" & AdoRs.Fields("EndCidade").Value
                        .CR_PESEndComplem = "" & AdoRs.Fields("EndComplem").Value
                        .CR_PESEndEstado = "" & AdoRs.Fields("EndEstado").Value
                        .CR_PESEndNumero = "" & AdoRs.Fields("EndNumero").Value
                        .CR_PESEndRua = "" & AdoRs.Fields("EndRua").Value
                        .CR_PESFax = "" & AdoRs.Fields("Fax").Value
                        .CR_PESLocalizacao = "" & AdoRs.Fields("Localizacao").Value
                        .CR_PESTelefone = "" & AdoRs.Fields("Telefone").Value
                        .CR_PESTelCelular = "" & AdoRs.Fields("TelCelular").Value
                        .CR_PESTelComercial = "" & AdoRs.Fields("TelComercial").Value
                        .CR_PESTelCelularExtra = "" & AdoRs.Fields("TelCelularExtra").Value
                        .CR_PESRamal = "" & AdoRs.Fields("Ramal").Value
                        .CR_PFINomeMae = "" & AdoRs.Fields("NomeMae").Value
                        .CR_PFIProfissaoMae = "" & AdoRs.Fields("ProfissaoMae").Value
                        .CR_PFINacionalMae = "" & AdoRs.Fields("NacionalidadeMae").Value
                        .CR_PFINomePai = "" & AdoRs.Fields("NomePai").Value
                        .CR_PFIProfissaoPai = "" & AdoRs.Fields("ProfissaoPai").Value
                        .CR_PFINacionalPai = "" & AdoRs.Fields("NacionalidadePai").Value
                        .CR_PFIDataNascimento = "" & AdoRs.Fields("DataNascimento").Value
                        .CR_PFIEstadoNascimento = "" & AdoRs.Fields("EstadoNascimento").Value
                        .CR_PFILocalNascimento = "" & AdoRs.Fields("LocalNascimento").Value
                        .CR_PFISexo = "" & AdoRs.Fields("Sexo").Value
                        .CR_PFIEstadoCivil = AdoRs.Fields("EstadoCivil").Value
                        .CR_PFINacionalidade = "" & AdoRs.Fields("Nacionalidade").Value
                        .CR_PFIDINumero = "" & AdoRs.Fields("DINumero").Value
                        .CR_PFIDIDataEmissao = "" & AdoRs.Fields("DIDataEmissao").Value
                        .CR_PFIDIOrgaoEmissor = "" & AdoRs.Fields("DIOrgaoEmissor").Value
                        .CR_PFIDIEstado = "" & AdoRs.Fields("DIEstado").Value
                        .CR_PFICPFNumeroDigito = wCPF
                        .CR_PFIProfissao = "" & AdoRs.Fields("Profissao").Value
                        .CR_PFIProfNomeConselho = "" & AdoRs.Fields("ProfisNomeConselho").Value
                        .CR_PFIProfRegiaoConselho = "" & AdoRs.Fields("ProfisRegiaoConselho").Value
                        .CR_PFIProfSiglaConselho = "" & AdoRs.Fields("ProfisSiglaConselho").Value
                        .CR_PFINroRegProfissional = "" & AdoRs.Fields("NroRegProfis").Value
                        .CR_PFIPISNumeroDigito = "" & AdoRs.Fields("PISNumeroDigito").Value
                        .CR_PFIPISDataCadastram = "" & AdoRs.Fields("PISDataCadastramento").Value
                        .CR_PFIPISCodBanco = "" & AdoRs.Fields("PISCodBanco").Value
                        .CR_PFIPISDescrBanco = "" & AdoRs.Fields("PISDescrBanco").Value
                        .CR_PFICTPSNumero = "" & AdoRs.Fields("CTPSNumero").Value
                        .CR_PFICTPSSerie = "" & AdoRs.Fields("CTPSSerie").Value
                        .CR_PFICTPSDataEmissao = "" & AdoRs.Fields("CTPSDtEmissao").Value
                        .CR_PFICTPSEstado = "" & AdoRs.Fields("CTPSEstado").Value
                        .CR_PFIGrauInstrucao = "" & AdoRs.Fields("GrauInstrucao").Value
                        .CR_PFICNHNumero = "" & AdoRs.Fields("CNHNumero").Value
                        .CR_PFICNHCategoria = "" & AdoRs.Fields("CNHCategoria").Value
                        .CR_PFICNHDataVencimento = "" & AdoRs.Fields("CNHDtVencimento").Value
                        .CR_PFITpFtrSangue = "" & AdoRs.Fields("TpFtrSangue").Value
                        ' Numeric fields get "0" in front before conversion: null becomes "0" and
                        ' so 0, and 1 becomes "01" and so 1.
                        .CR_PFIDoador = CShort(0 & AdoRs.Fields("Doador").Value)
                        .CR_PFIDataUltimaDoacao = "" & AdoRs.Fields("DataUltimaDoacao").Value
                        .CR_PFIEstrangCartNro = "" & AdoRs.Fields("EstrangCartNro").Value
                        .CR_PFIEstrangRENro = "" & AdoRs.Fields("EstrangRENro").Value
                        .CR_PFINaturalizado = CShort(0 & AdoRs.Fields("Naturalizado").Value)
                        .CR_PFIDecreto = "" & AdoRs.Fields("DecretoNaturalizacao").Value
                        .CR_PFITipoVisto = CShort(0 & AdoRs.Fields("TipoDeVisto").Value)
                        .CR_PFIVenctoVisto = "" & AdoRs.Fields("DataVenctoVisto").Value
                        .CR_PFIVenctoCTPS = "" & AdoRs.Fields("DataVenctoCTPS").Value
                        .CR_PFIVenctoDI = "" & AdoRs.Fields("DataVenctoDI").Value
                        .CR_PFICasadoBrasil = CShort(0 & AdoRs.Fields("CasadoBrasileiro").Value)
                        .CR_PFIDataChegada = "" & AdoRs.Fields("DataChegada").Value
                        ' Decimals use the same prefix, so a null height or weight becomes 0.
                        .CR_PFIFisAltura = CSng(0 & AdoRs.Fields("FisAltura").Value)
                        .CR_PFIFisPeso = CSng(0 & AdoRs.Fields("FisPeso").Value)
                        .CR_PFIFisCorCabelo = "" & AdoRs.Fields("FisCorCabelo").Value
                        .CR_PFIFisCorOlhos = "" & AdoRs.Fields("FisCorOlhos").Value
                        .CR_PFIManequim = CShort(0 & AdoRs.Fields("Manequim").Value)
                        .CR_PFINumeroCalcado = CSng(0 & AdoRs.Fields("NumeroCalcado").Value)
                        .CR_PFIDeficFisico = CShort(0 & AdoRs.Fields("DeficFisico").Value)

                        ' Saves the filled personal data; a CR_oRetorno of 0 is treated as
                        ' success.
                        .CR_EditaDadosPessoais()

                        If .CR_oRetorno = 0 Then
                            mTitulo = "Importação dados Candidato"
                            mFase = "Fase: Gerando Dados Candidato..."

                            'Inclui os dados do candidato
                            Sql = "INSERT INTO PESSOA_CANDIDATO ( " & _
                            " pcaCodPessoa," & _
                            " pcaCodCargoPretend," & _
                            " pcaCodCargoAltern," & _
                            " pcaRemMinPretend," & _
                            " pcaRemMaxPretend," & _
                            " pcaEmpregado," & _
                            " pcaDispViagem," & _
                            " pcaTransfCidade," & _
                            " pcaTransfEstado," & _
                            " pcaTransfPais," & _
                            " pcaDtRegistro" & _
                            " )VALUES( " & _
                            "%" & wCodPessoa & _
                            ",$[" & fBuscaCargoInterno("" & AdoRs.Fields("CodCargoPretendido").Value, mDesprezaMapa) & _
                            "],$[" & fBuscaCargoInterno("" & AdoRs.Fields("CodCargoAlternativo").Value, mDesprezaMapa) & _
                            "],#" & VB6Methods.Format6(0 & AdoRs.Fields("RemMinPretend").Value, "#,##0.00", 0, 0) & _
                            ",#" & VB6Methods.Format6(0 & AdoRs.Fields("RemMaxPretend").Value, "#,##0.00", 0, 0) & _
                            ",%" & 0 & AdoRs.Fields("Empregado").Value & _
                            ",%" & 0 & AdoRs.Fields("DisponivelViagem").Value & _
                            ",%" & 0 & AdoRs.Fields("TransfCidade").Value & _
                            ",%" & 0 & AdoRs.Fields("TransfEstado").Value & _
                            ",%" & 0 & AdoRs.Fields("TransfPais").Value & _
                            ",@" & VB6Methods.Format6(Today, "dd/mm/yyyy", 0, 0) & _
                            " )"

                            ' The candidate row goes to the destination. Cargo codes pass through
                            ' fBuscaCargoInterno. Flags get "0" in front, so 1 is written as 01
                            ' and null as 0. The salary limits are formatted with two decimals,
                            ' with null giving 0.00, and the registration date is today.
                            With CR77Lib.oSQL
                                If .CR_Traduz(Sql, False) Then
                                    mCnxDst.Execute(.CR_SQLGerado)
                                Else
                                    mCodErro = 1019
                                    mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                                    mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                                    ' Releases the registration reserved above before the run
                                    ' stops.
                                    oCadPes.CR_RemoveMatricula(wTotNroRegs, wCodPessoa)
                                    mFatal = True
                                    GoTo DR_AVISA
                                End If
                            End With

                            'Inclui as outras tabelas
                            If fImportaTabelas(wCPF, wCodPessoa) = True Then
                                ' On success the CPF is counted and progress is raised at DR_IMP.
                                GoTo DR_IMP
                            Else
                                ' A table failure leaves mFatal False unless cancellation set it,
                                ' so TratamentoErro can go on to the next CPF. The new
                                ' registration is not removed on this path.
                                mTitulo = "Importação das Tabelas"
                                GoTo DR_AVISA
                            End If
                        Else
                            ' The personal data was not saved, so the reserved registration is
                            ' released and the run stops.
                            .CR_RemoveMatricula(wTotNroRegs, wCodPessoa)
                            mCodErro = -1
                            mMsgErro = "Erro na Inclusão de Candidato"
                            mTitulo = "Inclusão de Candidato"
                            mFatal = True
                            GoTo DR_AVISA
                        End If
                    Else
                        ' No registration number could be reserved, which ends the run.
                        mCodErro = -1
                        mMsgErro = "Erro na Geração de Inscrição de Candidato"
                        mTitulo = "Geração de Inscrição de Candidato"
                        mFatal = True
                        GoTo DR_AVISA
                    End If
                End If
            End With 'Termina oCadPes

DR_IMP:
            ' Counts the CPF, and the overall percentage is stored as a Short. With 3 people, the
            ' second CPF gives 66.67, which is stored as 67.
            wProxRec = wProxRec + 1
            mGFlood = wPct * wProxRec

            ' The handler may set wCancela. DoEvents6 lets the interface process input before the
            ' flag is checked.
            RaiseEvent Progresso(mTotal, wProxRec, mGFlood, 0, wCancela)
            VB6Methods.DoEvents6()

            If wCancela = True Then
                'CANCELA
                mCodErro = 140
                mMsgErro = "Processo interrompido pelo usuário"
                mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                mFatal = True
                GoTo DR_AVISA
            End If

            ' Jumps past DR_PROX, which would count this CPF a second time.
            GoTo DR_MOVE

' Skipped and reprocessed CPFs resume here. Imported CPFs and CPFs that failed but were allowed
' to continue are already counted and resume at DR_MOVE.
DR_PROX:
            wProxRec = wProxRec + 1
DR_MOVE:
            AdoRs.MoveNext()

            VB6Methods.DoEvents6()
        Loop

        oResumo.CR_GravaTexto("*** " & VB6Methods.String6(80, "-"))
        oResumo.CR_GravaTexto("*** Concluído com sucesso!")

        ' Success reports code 0 together with the last title that was set.
        RaiseEvent Status(0, "", mTitulo, CRLib80.crEnumTipoErro.tpErAviso)

        oResumo.CR_ExibeResumo(True)

SAI_DO_INSERT_CAND:
        ' Single exit for both the success tail and DR_AVISA's stopping branch.
        AdoRs = Nothing
        Exit Sub
Erro_Importa:

        ' Every runtime error is treated as fatal, so TratamentoErro never resumes after one.
        ' Resume is used instead of GoTo because it clears the error state, so later errors are
        ' caught again.
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
        mFatal = True
        Resume DR_AVISA
' Shared exit for every error, including cancellation. It logs the record counter, the last phase
' and the error. Only when TratamentoErro is 1 and mFatal is False does it go on to the next CPF.
' mFatal is set True at the start of Importa, cleared for each CPF and set True again on fatal
' paths above. Otherwise it raises Status and shows the summary.
DR_AVISA:
        'Auditoria;Resumo e avisos
        oResumo.CR_GravaTexto("*** " & VB6Methods.String6(80, "-"))
        ' wProxRec is the number of CPFs counted so far. "Reg: 4" means four were done and the
        ' failing CPF was the fifth.
        oResumo.CR_GravaTexto("*** Reg: " & CStr(wProxRec))
        oResumo.CR_GravaTexto("*** " & mFase)

        If mCodErro <> 0 Then
            ' For the empty-origin case this writes "*** Erro: 669 (FATAL)". The dash and message
            ' appear only when a message exists.
            oResumo.CR_GravaTexto("*** Erro: " & CStr(mCodErro) & If(mMsgErro <> "", "-" & mMsgErro, "") & If(mFatal = True, " (FATAL)", ""))
        End If

        If mTratamErro = 1 And Not mFatal Then
            ' Counts the failed CPF here, because DR_MOVE does not count.
            wProxRec = wProxRec + 1
            GoTo DR_MOVE
        Else
            oResumo.CR_GravaTexto("*** " & VB6Methods.String6(80, "-"))
            oResumo.CR_GravaTexto("*** Encerrado por erro!")

            ' A stopping failure reports its own code, message, title and type to the caller.
            RaiseEvent Status(mCodErro, mMsgErro, mTitulo, mTipoErro)

            oResumo.CR_ExibeResumo(True)
            GoTo SAI_DO_INSERT_CAND
        End If
    End Sub

    ''' <summary>
    ''' Counts this CPF's rows in the five origin curriculum tables, stores each count in its field
    ''' and returns the sum; for example 2+3+0+1+4 gives 10. 0 means there is nothing to import and
    ''' -1 means a query failed. These statements go straight to the origin connection without
    ''' CR_Traduz.
    ''' </summary>
    Private Function fContaRegistros(ByVal pCPF As String) As Integer
        Dim Sql As String
        Dim AdoRs As ADODB.Recordset

        On Error GoTo Erro_ContaRegistros

        'Busca as ocorrências de formação do candidato
        Sql = "SELECT COUNT(NroCPFPessoa) AS C "
        ' Quotes are doubled inside the literal, so a value of 12'3 is sent as '12''3'.
        Sql = Sql & " FROM CRL_FORMACAO_ESCOLAR WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
        AdoRs = mCnxOrg.Execute(Sql, , 0)
        ' Reset before reading, so an empty result or a null count leaves 0.
        mTotFE = 0
        If Not AdoRs.EOF Then
            If Not IsDBNull(AdoRs.Fields("c").Value) Then
                mTotFE = AdoRs.Fields("c").Value
            End If
        End If

        'Busca as ocorrências de Cursos do candidato
        Sql = "SELECT COUNT(NroCPFPessoa) AS C "
        Sql = Sql & " FROM CRL_CURSO WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
        AdoRs = mCnxOrg.Execute(Sql, , 0)
        mTotCR = 0
        If Not AdoRs.EOF Then
            If Not IsDBNull(AdoRs.Fields("c").Value) Then
                mTotCR = AdoRs.Fields("c").Value
            End If
        End If

        'Busca as ocorrências de Experiência do candidato
        Sql = "SELECT COUNT(NroCPFPessoa) AS C "
        Sql = Sql & " FROM CRL_EXPERIENCIA WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
        AdoRs = mCnxOrg.Execute(Sql, , 0)
        mTotEX = 0
        If Not AdoRs.EOF Then
            If Not IsDBNull(AdoRs.Fields("c").Value) Then
                mTotEX = AdoRs.Fields("c").Value
            End If
        End If

        'Busca as ocorrências de Referencia do candidato
        Sql = "SELECT COUNT(NroCPFPessoa) AS C "
        Sql = Sql & " FROM CRL_REFERENCIA WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
        AdoRs = mCnxOrg.Execute(Sql, , 0)
        mTotRF = 0
        If Not AdoRs.EOF Then
            If Not IsDBNull(AdoRs.Fields("c").Value) Then
                mTotRF = AdoRs.Fields("c").Value
            End If
        End If

        'Busca as ocorrências de Interesse do candidato
        Sql = "SELECT COUNT(NroCPFPessoa) AS C "
        Sql = Sql & " FROM CRL_INTERESSE WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
        AdoRs = mCnxOrg.Execute(Sql, , 0)
        mTotAI = 0
        If Not AdoRs.EOF Then
            If Not IsDBNull(AdoRs.Fields("c").Value) Then
                mTotAI = AdoRs.Fields("c").Value
            End If
        End If

        'Totaliza todas as ocorrências
        fContaRegistros = (mTotFE + mTotCR + mTotRF + mTotEX + mTotAI)
SAI_SUB:
        AdoRs = Nothing
        Exit Function
Erro_ContaRegistros:
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
        ' Counts read before the error keep their values. Importa sees -1 and goes to DR_AVISA.
        fContaRegistros = -1
        Resume SAI_SUB
    End Function

    ''' <summary>
    ''' Replaces one person's rows in each of the five destination curriculum tables whose count
    ''' from fContaRegistros is above zero. For each table it deletes rows by person code, then
    ''' copies the origin rows found by CPF. Returns True only after all tables are done; a
    ''' translation failure, a runtime error or a cancellation returns False with the error state
    ''' set.
    ''' </summary>
    Private Function fImportaTabelas(ByVal pCPF As String, ByVal pCodPessoa As Integer) As Boolean
        Dim Sql As String
        Dim wCtrDoFor As Short
        Dim AdoRs As ADODB.Recordset
        Dim wPct As Double
        Dim wProxRec As Short
        Dim wCancela As Boolean

        On Error GoTo Erro_FuncaoOp

        Sql = ""

        'Copia Registros Referentes a formacao escolar
        fImportaTabelas = False
        If mTotFE > 0 Then
            ' Per-table percentage step; with 3 rows each step adds 33.33.
            wPct = 100 / mTotFE
            mFase = "Fase: importando Formação Escolar..."
            'Apaga as ocorrencias antes de importar
            Sql = "DELETE FROM CRL_FORMACAO_ESCOLAR WHERE CodPessoa=" & pCodPessoa
            ' Removes this person's earlier rows first, which is what makes reprocessing replace
            ' rows instead of adding them. The delete is sent without CR_Traduz.
            mCnxDst.Execute(Sql)

            Sql = "SELECT * "
            Sql = Sql & " FROM CRL_FORMACAO_ESCOLAR WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
            AdoRs = mCnxOrg.Execute(Sql, , 0)

            wCtrDoFor = 0
            Do While Not AdoRs.EOF
                ' The running counter becomes NroSequencial, so rows are numbered 1, 2, 3 in the
                ' order the origin returns them.
                wCtrDoFor = wCtrDoFor + 1

                'grava a formacao escolar
                Sql = "INSERT INTO CRL_FORMACAO_ESCOLAR ("
                Sql = Sql & " CodPessoa,"
                Sql = Sql & " NroSequencial,"
                Sql = Sql & " NomeCurso,"
                Sql = Sql & " CodNivelCurso,"
                Sql = Sql & " Entidade,"
                Sql = Sql & " Cidade,"
                Sql = Sql & " Estado,"
                Sql = Sql & " Pais,"
                Sql = Sql & " DataInicio,"
                Sql = Sql & " DataTermino,"
                Sql = Sql & " Situacao,"
                Sql = Sql & " Observacao,"
                Sql = Sql & " GrauInstrucao,"
                Sql = Sql & " Enfase,"
                Sql = Sql & " Status"
                Sql = Sql & " )VALUES("
                ' The value prefixes and brackets are part of the text given to CR_Traduz, and
                ' only its CR_SQLGerado is executed. The column list and the value list must stay
                ' in the same order.
                Sql = Sql & "%" & pCodPessoa
                Sql = Sql & ",%" & wCtrDoFor
                Sql = Sql & ",$[" & AdoRs.Fields("DenominCurso").Value
                ' Reference codes are checked by fCriticaReferencial; an empty or unknown code is
                ' written as empty and the unknown one is logged.
                Sql = Sql & "],$[" & fCriticaReferencial(2, ("" & AdoRs.Fields("CodNivelCurso").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Entidade").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Cidade").Value
                Sql = Sql & "],$[" & fCriticaReferencial(1, ("" & AdoRs.Fields("Estado").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Pais").Value
                Sql = Sql & "],$[" & AdoRs.Fields("DataInicio").Value
                Sql = Sql & "],$[" & AdoRs.Fields("DataTerminoPrevisto").Value
                ' Situacao gets "0" in front, so null is written as 0. Status is written as 0 for
                ' every imported row.
                Sql = Sql & "],%" & 0 & AdoRs.Fields("Situacao").Value
                Sql = Sql & ",$[" & AdoRs.Fields("Observacao").Value
                Sql = Sql & "],$[" & fCriticaReferencial(4, ("" & AdoRs.Fields("GrauInstrucao").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Enfase").Value
                Sql = Sql & "],%0)"

                With CR77Lib.oSQL
                    If .CR_Traduz(Sql, False) Then
                        mCnxDst.Execute(.CR_SQLGerado)
                    Else
                        mCodErro = 1019
                        mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                        GoTo SAI_DO_FI
                    End If
                End With

                ' The Short conversion rounds, so with 3 rows the steps are 33, 67 and 100. The
                ' cap at 100 keeps the value in range if more rows arrive than were counted.
                wProxRec = wPct * wCtrDoFor

                If wProxRec > 100 Then
                    wProxRec = 100
                End If

                ' Total and GFlood keep their overall values, and Cont is the row number within
                ' this table.
                RaiseEvent Progresso(mTotal, wCtrDoFor, mGFlood, wProxRec, wCancela)

                VB6Methods.DoEvents6()
                If wCancela = True Then
                    'CANCELA
                    mCodErro = 140
                    mMsgErro = "Processo interrompido pelo usuário"
                    mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                    mFatal = True
                    ' Cancellation sets mFatal True, so Importa stops instead of going on to the
                    ' next CPF.
                    GoTo SAI_DO_FI
                End If

                AdoRs.MoveNext()

                VB6Methods.DoEvents6()
            Loop
            CR77Lib.CR_s77FechaRecordset(AdoRs)
        End If

        'Copia Registros Referentes a cursos
        If mTotCR > 0 Then
            mFase = "Fase: importando Cursos..."
            wPct = 100 / mTotCR
            'Apaga as ocorrencias antes de importar
            Sql = "DELETE FROM CRL_CURSO WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(Sql)

            Sql = "SELECT * "
            Sql = Sql & " FROM CRL_CURSO WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
            AdoRs = mCnxOrg.Execute(Sql, , 0)

            wCtrDoFor = 0
            Do While Not AdoRs.EOF
                wCtrDoFor = wCtrDoFor + 1

                'grava cursos
                Sql = "INSERT INTO CRL_CURSO ("
                Sql = Sql & " CodPessoa,"
                Sql = Sql & " NroSequencial,"
                Sql = Sql & " DataInicio,"
                Sql = Sql & " DataTermino,"
                Sql = Sql & " Denominacao,"
                Sql = Sql & " CodArea,"
                Sql = Sql & " Entidade,"
                Sql = Sql & " Cidade,"
                Sql = Sql & " Estado,"
                Sql = Sql & " Pais,"
                Sql = Sql & " CargaHoraria,"
                Sql = Sql & " Situacao,"
                Sql = Sql & " Observacao,"
                Sql = Sql & " Status"
                Sql = Sql & " )VALUES("
                Sql = Sql & "%" & pCodPessoa
                Sql = Sql & ",%" & wCtrDoFor
                Sql = Sql & ",$[" & AdoRs.Fields("DataDeInicio").Value
                Sql = Sql & "],$[" & AdoRs.Fields("DataTermino").Value
                Sql = Sql & "],$[" & AdoRs.Fields("DenominCurso").Value

                ' Course area is checked with case 0, the same area check used for experience and
                ' interest.
                Sql = Sql & "],$[" & fCriticaReferencial(0, ("" & AdoRs.Fields("CodArea").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Entidade").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Cidade").Value
                Sql = Sql & "],$[" & fCriticaReferencial(1, ("" & AdoRs.Fields("Estado").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Pais").Value
                ' CargaHoraria and Situacao get "0" in front: 40 becomes 040 and null becomes 0.
                Sql = Sql & "],%" & 0 & AdoRs.Fields("CargaHoraria").Value
                Sql = Sql & ",%" & 0 & AdoRs.Fields("Situacao").Value
                Sql = Sql & ",$[" & AdoRs.Fields("Observacao").Value & "],%0)"

                With CR77Lib.oSQL
                    If .CR_Traduz(Sql, False) Then
                        mCnxDst.Execute(.CR_SQLGerado)
                    Else
                        mCodErro = 1019
                        mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                        GoTo SAI_DO_FI
                    End If
                End With

                wProxRec = wPct * wCtrDoFor

                If wProxRec > 100 Then
                    wProxRec = 100
                End If

                RaiseEvent Progresso(mTotal, wCtrDoFor, mGFlood, wProxRec, wCancela)

                VB6Methods.DoEvents6()
                If wCancela = True Then
                    'CANCELA
                    mCodErro = 140
                    mMsgErro = "Processo interrompido pelo usuário"
                    mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                    mFatal = True
                    GoTo SAI_DO_FI
                End If

                AdoRs.MoveNext()

                VB6Methods.DoEvents6()
            Loop
            CR77Lib.CR_s77FechaRecordset(AdoRs)
        End If

        'Copia Registros Referentes a experiencia
        If mTotEX > 0 Then
            mFase = "Fase: importando Experiências..."
            wPct = 100 / mTotEX
            'Apaga as ocorrencias antes de importar
            Sql = "DELETE FROM CRL_EXPERIENCIA WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(Sql)

            Sql = "SELECT * "
            Sql = Sql & " FROM CRL_EXPERIENCIA WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
            AdoRs = mCnxOrg.Execute(Sql, , 0)

            wCtrDoFor = 0
            Do While Not AdoRs.EOF
                wCtrDoFor = wCtrDoFor + 1

                'grava experiencia
                Sql = "INSERT INTO CRL_EXPERIENCIA ("
                Sql = Sql & " CodPessoa,"
                Sql = Sql & " NroSequencial,"
                Sql = Sql & " CodArea,"
                Sql = Sql & " NomeEmpresa,"
                Sql = Sql & " NomeCargo,"
                Sql = Sql & " Cidade,"
                Sql = Sql & " Estado,"
                Sql = Sql & " Pais,"
                Sql = Sql & " DataAdmissao,"
                Sql = Sql & " DataSaida,"
                Sql = Sql & " CodMotivoSaida,"
                Sql = Sql & " Observacao,"
                Sql = Sql & " Status"
                Sql = Sql & " )VALUES( "
                Sql = Sql & "%" & pCodPessoa
                Sql = Sql & ",%" & wCtrDoFor
                Sql = Sql & ",$[" & fCriticaReferencial(0, ("" & AdoRs.Fields("CodArea").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("NomeEmpresa").Value
                Sql = Sql & "],$[" & AdoRs.Fields("DenominacaoCargo").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Cidade").Value
                Sql = Sql & "],$[" & fCriticaReferencial(1, ("" & AdoRs.Fields("Estado").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Pais").Value
                ' The admission date is sent with a date prefix; an empty or null exit date is
                ' written as a plain NULL instead.
                Sql = Sql & "],@" & AdoRs.Fields("DataAdmissao").Value
                If "" & AdoRs.Fields("DataSaida").Value = "" Then
                    Sql = Sql & ",NULL"
                Else
                    Sql = Sql & ",@" & AdoRs.Fields("DataSaida").Value
                End If
                ' Exit reason is checked with case 3 of fCriticaReferencial.
                Sql = Sql & ",$[" & fCriticaReferencial(3, ("" & AdoRs.Fields("MotivoSaida").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("Observacao").Value & "],%0)"

                With CR77Lib.oSQL
                    If .CR_Traduz(Sql, False) Then
                        mCnxDst.Execute(.CR_SQLGerado)
                    Else
                        mCodErro = 1019
                        mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                        GoTo SAI_DO_FI
                    End If
                End With

                wProxRec = wPct * wCtrDoFor

                If wProxRec > 100 Then
                    wProxRec = 100
                End If

                RaiseEvent Progresso(mTotal, wCtrDoFor, mGFlood, wProxRec, wCancela)

                VB6Methods.DoEvents6()
                If wCancela = True Then
                    'CANCELA
                    mCodErro = 140
                    mMsgErro = "Processo interrompido pelo usuário"
                    mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                    mFatal = True
                    GoTo SAI_DO_FI
                End If

                AdoRs.MoveNext()

                VB6Methods.DoEvents6()
            Loop
            CR77Lib.CR_s77FechaRecordset(AdoRs)
        End If

        'Copia Registros Referentes a Referencias
        If mTotRF > 0 Then
            mFase = "Fase: importando Referências..."
            wPct = 100 / mTotRF
            'Apaga as ocorrencias antes de importar
            Sql = "DELETE FROM CRL_REFERENCIA WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(Sql)

            Sql = "SELECT * "
            Sql = Sql & " FROM CRL_REFERENCIA WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
            AdoRs = mCnxOrg.Execute(Sql, , 0)

            wCtrDoFor = 0
            Do While Not AdoRs.EOF
                wCtrDoFor = wCtrDoFor + 1

                'grava Referencia
                Sql = "INSERT INTO CRL_REFERENCIA ("
                ' References go through no code checks; every value after the person code and
                ' counter is copied as text.
                Sql = Sql & " CodPessoa,"
                Sql = Sql & " NroSequencial,"
                Sql = Sql & " NomeReferencia,"
                Sql = Sql & " NomeCargo,"
                Sql = Sql & " Empresa,"
                Sql = Sql & " Telefone,"
                Sql = Sql & " Ramal,"
                Sql = Sql & " Observacao"
                Sql = Sql & " )VALUES( "
                Sql = Sql & "%" & pCodPessoa
                Sql = Sql & ",%" & wCtrDoFor
                Sql = Sql & ",$[" & AdoRs.Fields("PessoaReferencia").Value
                Sql = Sql & "],$[" & AdoRs.Fields("CargoReferencia").Value
                Sql = Sql & "],$[" & AdoRs.Fields("EmpresaReferencia").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Telefone").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Ramal").Value
                Sql = Sql & "],$[" & AdoRs.Fields("Observacao").Value & "])"

                With CR77Lib.oSQL
                    If .CR_Traduz(Sql, False) Then
                        mCnxDst.Execute(.CR_SQLGerado)
                    Else
                        mCodErro = 1019
                        mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                        GoTo SAI_DO_FI
                    End If
                End With

                wProxRec = wPct * wCtrDoFor

                If wProxRec > 100 Then
                    wProxRec = 100
                End If

                RaiseEvent Progresso(mTotal, wCtrDoFor, mGFlood, wProxRec, wCancela)

                VB6Methods.DoEvents6()
                If wCancela = True Then
                    'CANCELA
                    mCodErro = 140
                    mMsgErro = "Processo interrompido pelo usuário"
                    mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                    mFatal = True
                    GoTo SAI_DO_FI
                End If

                AdoRs.MoveNext()

                VB6Methods.DoEvents6()
            Loop
            CR77Lib.CR_s77FechaRecordset(AdoRs)
        End If

        'Copia Registros de Interesse (Cargos e Areas)
        If mTotAI > 0 Then
            mFase = "Fase: importando Interesses..."
            wPct = 100 / mTotAI
            'Apaga as ocorrencias antes de importar
            Sql = "DELETE FROM CRL_INTERESSE WHERE CodPessoa=" & pCodPessoa
            mCnxDst.Execute(Sql)

            Sql = "SELECT * "
            Sql = Sql & " FROM CRL_INTERESSE WHERE NroCPFPessoa='" & Replace(pCPF, "'", "''") & "'"
            AdoRs = mCnxOrg.Execute(Sql, , 0)

            wCtrDoFor = 0
            Do While Not AdoRs.EOF
                wCtrDoFor = wCtrDoFor + 1

                'grava interesses
                Sql = "INSERT INTO CRL_INTERESSE ("
                Sql = Sql & " CodPessoa,"
                Sql = Sql & " NroSequencial,"
                Sql = Sql & " CodArea,"
                Sql = Sql & " CargoInteresse,"
                Sql = Sql & " CodEmpresaCargo,"
                Sql = Sql & " CodCargo,"
                Sql = Sql & " Observacao"
                Sql = Sql & " )VALUES( "
                Sql = Sql & "%" & pCodPessoa
                Sql = Sql & ",%" & wCtrDoFor
                Sql = Sql & ",$[" & fCriticaReferencial(0, ("" & AdoRs.Fields("CodAreaInteresse").Value))
                Sql = Sql & "],$[" & AdoRs.Fields("CargoDeInteresse").Value
                ' The interest's company and cargo codes are written as NULL. Only the area is
                ' checked; the cargo name is copied as text.
                Sql = Sql & "],NULL,NULL"
                Sql = Sql & ",$[" & AdoRs.Fields("Observacao").Value & "])"

                With CR77Lib.oSQL
                    If .CR_Traduz(Sql, False) Then
                        mCnxDst.Execute(.CR_SQLGerado)
                    Else
                        mCodErro = 1019
                        mMsgErro = .CR_MsgErro & vbCrLf & .CR_SQLGerado
                        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
                        GoTo SAI_DO_FI
                    End If
                End With

                wProxRec = wPct * wCtrDoFor

                If wProxRec > 100 Then
                    wProxRec = 100
                End If

                RaiseEvent Progresso(mTotal, wCtrDoFor, mGFlood, wProxRec, wCancela)

                VB6Methods.DoEvents6()
                If wCancela = True Then
                    'CANCELA
                    mCodErro = 140
                    mMsgErro = "Processo interrompido pelo usuário"
                    mTipoErro = CRLib80.crEnumTipoErro.tpErAviso
                    mFatal = True
                    GoTo SAI_DO_FI
                End If

                AdoRs.MoveNext()

                VB6Methods.DoEvents6()
            Loop
        End If

        ' Reached only when every table with rows was copied without a cancellation or a
        ' translation failure.
        fImportaTabelas = True
SAI_DO_FI:
        ' Closes the last recordset on every exit, including the interest one, which is not closed
        ' inside its block.
        CR77Lib.CR_s77FechaRecordset(AdoRs)
        Exit Function
Erro_FuncaoOp:
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal
        fImportaTabelas = False
        ' Resume clears the error before the function leaves through SAI_DO_FI.
        Resume SAI_DO_FI
        Resume
    End Function

    ''' <summary>
    ''' Checks a code against a characteristic table chosen by pQual: 0 area, 1 state, 2 course
    ''' level, 3 exit reason, 4 instruction grade. It returns the code unchanged when
    ''' CR_fGetDescrCarac finds a description for it; otherwise it logs the code and returns an
    ''' empty string. Empty input returns empty without a lookup.
    ''' </summary>
    Private Function fCriticaReferencial(ByVal pQual As Short, ByVal pArg As String) As String
        On Error Resume Next

        If pArg = "" Then
            fCriticaReferencial = ""
            Exit Function
        End If

        ' A pQual outside 0 to 4 matches no case and returns Nothing, which concatenates as an
        ' empty string.
        Select Case pQual
            Case 0  'Area
                If CR77Lib.oModObj.CR_fGetDescrCarac("AREA", pArg) = "" Then
                    oResumo.CR_GravaTexto("***  Código da Área inválido!")
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = pArg
                End If
            Case 1  'UF
                If CR77Lib.oModObj.CR_fGetDescrCarac("ESTADO", pArg) = "" Then
                    oResumo.CR_GravaTexto("***  Código da UF inválido!")
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = pArg
                End If
            Case 2  'Nivel de Formacao
                If CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", pArg) = "" Then
                    oResumo.CR_GravaTexto("***  Nível do Curso de Formação inválido!")
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = pArg
                End If
            Case 3  'Motivo Saida
                If CR77Lib.oModObj.CR_fGetDescrCarac("MOTVOSAI", pArg) = "" Then
                    oResumo.CR_GravaTexto("***  Motivo de Saída inválido!")
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = pArg
                End If
            Case 4  'Grau de instrucao
                If CR77Lib.oModObj.CR_fGetDescrCarac("GRAUINST", pArg) = "" Then
                    oResumo.CR_GravaTexto("***  Grau Instrução inválido!")
                    fCriticaReferencial = ""
                Else
                    fCriticaReferencial = pArg
                End If

        End Select
    End Function

    ''' <summary>
    ''' Maps an origin cargo code to the destination's cargo code through o76CVCargoSelecao on the
    ''' destination connection. The input comes back unchanged when pMapa is 1, when Retorno is not
    ''' 0, or on a runtime error.
    ''' </summary>
    Private Function fBuscaCargoInterno(ByVal pCdCargoExt As String, ByVal pMapa As Short) As String
        Dim oCmd As o76CVCargoSelecao

        On Error GoTo Erro_fBuscaCargoInterno

        ' Default result, set first so that every exit which does not overwrite it returns the
        ' input.
        fBuscaCargoInterno = pCdCargoExt
        If pMapa = 1 Then
            Exit Function
        End If

        oCmd = New o76CVCargoSelecao
        oCmd.BD = mCnxDst
        oCmd.TipoBanco = mClsBDDst
        oCmd.TotalSet = False
        oCmd.CodCargoSelecao = pCdCargoExt
        oCmd.MontaSet()
        ' A Retorno of 0 after MontaSet is taken as a match, and CodCargo is returned.
        If oCmd.Retorno = 0 Then
            fBuscaCargoInterno = oCmd.CodCargo
        End If
        oCmd = Nothing

SAI_SUB:
        Exit Function
Erro_fBuscaCargoInterno:
        ' The error goes into the shared fields, but Importa does not read them after this call,
        ' so the candidate insert continues with the unmapped code.
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.tpErFatal

        Resume SAI_SUB
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Releases the register and summary objects; it is reached through Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        oCadPes = Nothing
        oResumo = Nothing

    End Sub

    ''' <summary>
    ''' Sets the -1 sentinels that Importa checks and empty strings for the text options; the
    ''' remaining numeric options start at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'Valores padrao para as properties
        mClsBDOrg = -1
        mClsBDDst = -1

        mDirTemp = ""

        mDSN = ""

        mCodEmpresa = ""
        mTipoPessoa = ""
        mCodAgrupMatr = ""

        mMsgErro = ""
        mTitulo = ""
        mFase = ""
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Releases the objects whatever the value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class
#End Region
