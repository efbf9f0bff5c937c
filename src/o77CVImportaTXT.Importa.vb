Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports VBLibrary.VB6Methods

Partial Friend Class o77CVImportaTXT
    Implements IDisposable

    ''' <summary>
    ''' Imports candidates from three text files read in parallel, one line per candidate in each
    ''' file. It works in two passes. The first validates every row and, if any row fails, shows the
    ''' summary and stops. The second creates or reprocesses each person and their child tables.
    ''' Errors end in SaidaImporta, which either ends the run or moves on to the next row.
    ''' </summary>
    Public Sub Importa()

        Dim oRsTemp As Recordset
        Dim nRegistro As Integer
        Dim nIntervalo As Double

        Dim bSaiProcesso As Boolean
        Dim CPFcandidato As String
        Dim sSQL As String

        Dim iTotalRegs As Short
        Dim iIndice As Short, nCodPessoa As Integer
        Dim iTotalRegsDest, iRegsOrigem As Integer
        Dim iCodPessoaDest As Integer

        Dim iTotalRegsDP, iTotalRegsDF, iTotalRegsDC As Integer
        Dim nReg As Integer
        Dim nErroCadastro As Boolean
        Dim FTotalReg As Object = Nothing
        Dim nErroValidacao As Boolean

        On Error GoTo TrataErro

        ' mFatal starts True, so any failure before the import loop clears it ends the run instead
        ' of moving on to the next row.
        mTipoErro = CRLib80.crEnumTipoErro.crAviso
        mMsgErro = ""
        mTitulo = "Importação Currículos"
        mFatal = True

        'cria um novo resumo
        oResumo = New CRResMgr80.CRGerenciadorResumos

        ' The summary manager collects every message of the run. It is shown at the end through
        ' CR_ExibeResumo, whether the run succeeds, fails validation or stops on an error.
        With oResumo
            .CR_DirTemp = mDirTemp
            .CR_Formato = CRResMgr80.crEnumRESNomeArquivo.crPorPrograma
            .CR_NomeArquivo = "ICRL"
            .CR_NroEstacao = mNroEstacao
            .CR_Titulo = "Importação de Currículos - " & Format6(Today, "dd/mm/yyyy")
        End With
        oResumo.CR_GravaTexto("Importação de Currículos - " & Format6(Today, "dd/mm/yyyy"))

        oResumo.CR_GravaTexto("Origem: Arquivo TXT")

        ' These two checks come before anything is created, so a missing connection or an unset
        ' database class ends the run with its code and title and touches no file.
        If mCnxDst Is Nothing Then
            mCodErro = 1002
            mTitulo = "Conexão do BD"
            GoTo SaidaImporta
        End If
        If mClsBDDst = -1 Then
            mCodErro = 1020
            mTitulo = "Classe do BD"
            GoTo SaidaImporta
        End If

        'cria classe do cadastro de pessoal
        oCadPes = New CRCadPes80.CRCadastroDePessoal
        ' The personnel registry gets its database and temp settings from HSIS, not from mCnxDst.
        ' If CR_Conecta returns False, the run ends through SaidaImporta.
        With oCadPes
            .CR_iDBClasse = HSIS.BDClasse
            .CR_iDBConectStr = HSIS.BDCnxString
            .CR_iDirTemp = HSIS.DiretorioTemp
            .CR_iCadastroNormal = True
            .CR_iPessoaFisica = True
            If Not (.CR_Conecta) Then
                GoTo SaidaImporta
            End If
        End With

        mTotal = 0

        ' This pass only counts lines. mTotal becomes the number of rows to process and the base
        ' of the progress percentage.
        Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_DADOS_PESSOAIS.TXT")
        Do While Not sr.EndOfStream
            mTotal = mTotal + 1 'Conta o Nro de Registros
            mBufferDP = sr.ReadLine()
        Loop
        sr.Close()

        iTotalRegsDP = CInt(mTotal)
        ' An empty personal-data file ends the run with code 669 before the other files are
        ' opened.
        If mTotal = 0 Then
            mCodErro = 669 'Tabela sem Registros
            mMsgErro = ""
            GoTo SaidaImporta
        End If

        'valor percentual para o Flood
        nIntervalo = 100 / mTotal

        nRegistro = 0

        iTotalRegsDF = 0
        ' The physical-person and candidate files are counted the same way so their sizes can be
        ' checked against the personal-data file.
        sr = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_FISICA.TXT")
        Do While Not sr.EndOfStream
            iTotalRegsDF = iTotalRegsDF + 1 'Conta o Nro de Registros
            mBufferDF = sr.ReadLine()
        Loop
        sr.Close()

        iTotalRegsDC = 0
        sr = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_CANDIDATO.TXT")
        Do While Not sr.EndOfStream
            iTotalRegsDC = iTotalRegsDC + 1 'Conta o Nro de Registros
            mBufferDC = sr.ReadLine()
        Loop
        sr.Close()

        sr.Dispose()

        'Numero de Registros iguais em todas as tabelas
        If _
            Not (VB.Val(iTotalRegsDP) = VB.Val(iTotalRegsDF)) Or _
            Not (VB.Val(iTotalRegsDP) = VB.Val(iTotalRegsDC)) _
            Then
            ' Unlike the other failures, this shows a message box right away. mCodErro stays 0, so
            ' SaidaImporta writes no error line.
            MsgBox6("Os arquivos de Dados Pessoais, Dados Pessoa Fisica e Dados Candidato devem ter o mesmo número de linhas", _
            MsgBoxStyle.Critical, "AVISO")
            mCodErro = 0
            mMsgErro = ""
            mTipoErro = CRLib80.crEnumTipoErro.crInterno
            mFatal = True
            GoTo SaidaImporta
        End If

        oResumo.CR_GravaTexto("Número de Ocorrências a processar: " & CStr(mTotal))

        'cria arquivos nao fixos
        Dim srDC As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_CANDIDATO.TXT")
        Dim srDF As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_FISICA.TXT")
        Dim srDP As StreamReader = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_DADOS_PESSOAIS.TXT")

        'nesta rotina sera validado o arquivo, caso exista algum erro nao sera imortado nada
        nErroValidacao = False

        ' The progress window below tracks only the validation pass. It cannot be interrupted, and
        ' it is closed with CR_Termina before importing starts.
        With oProgresso
            .CR_iAtivaGlobal = False
            .CR_iPermiteInterromper = False
            .CR_iTituloJanela = "Importador de Currículos TXT"
            .CR_iTituloProcesso = "Inicializando..."
            iRegsOrigem = .CR_SetProgresso("", 0)
        End With

        Dim nTotal As Integer

        ' This loop only counts lines into nTotal, which consumes srDP. That is why the file is
        ' reopened before validation.
        Do While Not srDP.EndOfStream
            DoEvents6()
            mBufferDP = srDP.ReadLine()
            nTotal += 1 'Conta o Nro de Registros
        Loop
        srDP.Close()

        ' FTotalReg stays Nothing when the file has no lines. That case cannot reach here, because
        ' mTotal was already checked to be above zero.
        If nTotal > 0 Then
            FTotalReg = 100 / nTotal
        End If
        srDP = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_DADOS_PESSOAIS.TXT")

        Dim bErro As Boolean

        ' The validation loop does not stop at the first bad row. Every failing CPF gets its own
        ' line in the summary, and only afterwards is the whole import refused.
        Do While Not srDP.EndOfStream
            DoEvents6()

            mBufferDP = srDP.ReadLine() '"CRL_DADOS_PESSOAIS.TXT")
            mBufferDF = srDF.ReadLine() '"CRL_PESSOA_FISICA.TXT")
            mBufferDC = srDC.ReadLine() '"CRL_PESSOA_CANDIDATO.TXT")

            nRegistro = nRegistro + 1

            ' A False result is treated as a failed row: the summary gets a marker line naming the
            ' CPF, and nErroValidacao is set.
            bErro = fValidaCadPes(nReg)

            ' The person-code lookup here serves only to fill CPFcandidato from sNroCPFPessoa for
            ' the error message. The result is looked up again in the import pass.
            mCodPessoa = fBuscaCodPes(sNroCPFPessoa)
            CPFcandidato = sNroCPFPessoa

            If Not (bErro) Then
                oResumo.CR_GravaTexto(" ")
                oResumo.CR_GravaTexto("*** Erros acima referente ao CPF:  " & CPFcandidato)
            End If

            If Not (bErro) Then nErroValidacao = True

            CR77Lib.oProgresso.CR_iTituloProcesso = ""
            ' The text shows the raw percentage, while the bar gets it as a Short. For example,
            ' row 1 of 3 shows 33.3333333333333 in the text and 33 on the bar.
            CR77Lib.oProgresso.CR_SetProgresso("Validando Registros... " & nRegistro * FTotalReg & "% de 100%", CShort(nRegistro * FTotalReg))
        Loop
        srDP.Close()
        srDF.Close()
        srDC.Close()

        CR77Lib.oProgresso.CR_Termina()

        ' Exit Sub returns here without raising Status and without passing through Saida. The
        ' three readers were already closed just above.
        If nErroValidacao Then
            oResumo.CR_GravaTexto("*** " & String6(80, "-"))
            oResumo.CR_GravaTexto("*** Houve Falha na Validação - Resumo dos Erros!")

            DoEvents6()

            oResumo.CR_ExibeResumo(True)

            Exit Sub 'não faz a importacao

        End If

        ' All three files are reopened from the start, because the validation pass consumed them.
        srDC = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_CANDIDATO.TXT")
        srDF = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_PESSOA_FISICA.TXT")
        srDP = My.Computer.FileSystem.OpenTextFileReader(mDirArqs & "CRL_DADOS_PESSOAIS.TXT")

        nReg = 0
        nRegistro = 0

        Do While Not srDP.EndOfStream

            'lê registros e depois pesquisa

            mBufferDP = srDP.ReadLine() '"CRL_DADOS_PESSOAIS.TXT")

            mBufferDF = srDF.ReadLine() '"CRL_PESSOA_FISICA.TXT")

            mBufferDC = srDC.ReadLine() '"CRL_PESSOA_CANDIDATO.TXT")

            nRegistro = nRegistro + 1

            ' A False result is fatal for the whole run. This call runs before fBuscaCodPes, which
            ' reads sNroCPFPessoa.
            nErroCadastro = fImportCadPes()

            If Not (nErroCadastro) Then
                mCodErro = 0
                mMsgErro = ""
                mTipoErro = CRLib80.crEnumTipoErro.crInterno
                mFatal = True
                GoTo SaidaImporta
            End If
            ' From here on, mFatal is False. A later failure that jumps to SaidaImporta without
            ' setting it, such as a failed fImportaTabelas, can skip to the next row when
            ' mTratamErro is 1.
            mCodErro = 0
            mMsgErro = ""
            mFatal = False

            'aqui sera verificado os dados da pessoa
            'se ja existe na Pessoa_Fisica para acumular apenas informacoes faltantes
            'se ja existe na Pessoa_candidato ( curriculum )

            mCodPessoa = fBuscaCodPes(sNroCPFPessoa)
            CPFcandidato = sNroCPFPessoa

            oResumo.CR_GravaTexto("*** " & String6(80, "-"))

            'imprime cpf e nome candidato(para melhor entendimento)
            oResumo.CR_GravaTexto("*** Importando CPF:  " & CPFcandidato)

            'retorna 0 nao exite  retorna >0 exite retorna -1 falha operacao
            iCodPessoaDest = fContaRegistros(CPFcandidato)

            ' A count of 0 only adds a note to the summary; the person is still imported. When all
            ' seven section flags are 0, nothing was asked for. Otherwise the enabled files simply
            ' had no row for this CPF.
            If iCodPessoaDest = 0 Then
                If mFormacaoEscolar = 0 And mCurso = 0 And mExperiencia = 0 And mReferencia = 0 And mAInteresse = 0 And _
                    mOutrasExp = 0 And mConhecEsp = 0 Then
                    oResumo.CR_GravaTexto("***  Importação somente do cadastro do candidato")
                Else
                    oResumo.CR_GravaTexto("***  Importação do cadastro do candidato")
                    oResumo.CR_GravaTexto("***  Não há dados curriculares para importar")
                End If
            ElseIf iCodPessoaDest = -1 Then 'erro na operacao
                'erro no destino, já gerou o erro
                GoTo SaidaImporta
            End If

            With oCadPes
                ' A found person code means this person already exists. This branch never inserts
                ' a new person, except when the last situation is "03" with reprocessing on. In
                ' that case it goes on to build a new registration.
                If mCodPessoa <> -1 Then ' ou achou um codpessoa se teve colab.demitido e recontratado

                    'nova situacao, senao foi recontratado e esta demitido....obs constante 640
                    If CR77Lib.oModObj.CR_fGetUltSitPessoa(mCodPessoa) = "03" And mReprocessa = 1 Then
                        oResumo.CR_GravaTexto("*** CPF já existe: " & CPFcandidato & " - " & sNomeExtenso & " - Colab. Demitido")
                        GoTo MontaCadastro
                    End If

                    ' With reprocessing on, only the child tables are reimported for the existing
                    ' code. With it off, the row is skipped after nothing but the summary line.
                    If mReprocessa = 1 Then
                        oResumo.CR_GravaTexto("*** CPF já existe: " & CPFcandidato & " - " & sNomeExtenso)

                        oResumo.CR_GravaTexto("***  Reprocessado!")
                        If Not fImportaTabelas(CPFcandidato, mCodPessoa) Then
                            mTitulo = "Importação das Tabelas"
                            GoTo SaidaImporta
                        End If
                    End If
                    GoTo ProximoEx

                Else

                    ' Only when fBuscaCodPes found nothing does the registry search by CPF.
                    ' iTotalRegs is the number of matches it reports.
                    iTotalRegs = .CR_PesquisaCPF(CPFcandidato)

                End If

                ' Every match is listed in the summary and the row is never inserted again. Child
                ' tables are reimported only for exactly one match with reprocessing on. With two
                ' matches, for example, nothing is changed for that CPF.
                If iTotalRegs > 0 Then
                    For iIndice = 1 To iTotalRegs
                        oResumo.CR_GravaTexto("*** CPF já existe: " & CPFcandidato & " - " _
                        & .CR_GetOcorrencia(iIndice))
                        DoEvents6()
                    Next iIndice
                    If iTotalRegs = 1 And mReprocessa = 1 Then
                        'só reprocessa uma pessoa, caso contrario é necessario intervencao manual
                        oResumo.CR_GravaTexto("***  Reprocessado!")
                        'apenas tabelas-filhas sao verificadas( e reimportadas ), pois os dados
                        'candidatos e dadospessoais podem ser alterados diretamente no HSIS/Curriculo
                        nCodPessoa = CInt(VB.Mid(.CR_GetOcorrencia(iTotalRegs), 2, 10))
                        If Not fImportaTabelas(CPFcandidato, nCodPessoa) Then
                            mTitulo = "Importação das Tabelas"
                            GoTo SaidaImporta
                        End If
                    End If
                    GoTo ProximoEx
                End If
MontaCadastro:

                ' mFase is what SaidaImporta writes as the phase, so each stage sets it before
                ' work that can fail.
                mFase = "Fase: Gerando novo descritor de pessoa..."

                .CR_EEMCodEmpresa = mCodEmpresa
                .CR_EEMCandidato = 1
                .CR_EEMCodAgrupMatr = mCodAgrupMatr
                .CR_EEMNomeExtenso = sNomeExtenso
                .CR_EEMNroFilial = mNroFilial
                .CR_EEMNroFilialChave = mNroFilialChave
                .CR_EEMUltimaSituacao = ""
                .CR_PESTipoPessoa = mTipoPessoa
                .CR_iPessoaFisica = (mNatPessoa = 1)

                ' A positive value is the new matricula number for the registration set up above.
                ' Zero or less goes to the "Geração de Inscrição" error at the end of this With
                ' block.
                iTotalRegsDest = .CR_GetProxMatricula(True, 0)
                If iTotalRegsDest > 0 Then

                    mFase = "Fase: Gerando Dados Pessoais..."

                    ' The person code is read back from the registry after the matricula is
                    ' generated. It keys the candidate insert, the child tables and the
                    ' selection-process link.
                    iCodPessoaDest = .CR_EEMCodPessoa

                    .CR_EEMNroMatricula = iTotalRegsDest
                    .CR_PESTipoPessoa = mTipoPessoa 'OpcaoTipoPessoa
                    ' Appending "" turns a Nothing field into an empty string before it is
                    ' assigned.
                    .CR_PESNomeReduzido = sNomeReduzido & ""
                    .CR_PESEndBairro = sEndBairro & ""
                    .CR_PESEndCEP = sEndCEP & ""
                    .CR_PESEmail = sEmail & ""
                    .CR_PESEndCidade = sEndCidade & ""
                    .CR_PESEndComplem = sEndComplem & ""
                    .CR_PESEndEstado = sEndEstado & ""
                    .CR_PESEndNumero = sEndNumero & ""
                    .CR_PESEndRua = sEndRua & ""
                    .CR_PESFax = sFax & ""
                    .CR_PESLocalizacao = sLocalizacao & ""
                    .CR_PESTelefone = sTelefone & ""
                    .CR_PESTelCelular = sTelCelular & ""
                    .CR_PESTelComercial = sTelComercial & ""
                    .CR_PESTelCelularExtra = sTelCelularExtra & ""
                    .CR_PESRamal = sRamal & ""

                    ' These address fields, and the similar block further down, are filled only
                    ' when sPackAtual is 24 or more. Otherwise they keep whatever oCadPes already
                    ' holds.
                    If sPackAtual >= 24 Then
                        .CR_PESESEndTpLogradouro = sTpLograd & ""
                        .CR_PESESEndCodMunicipio = sCodMunic & ""
                    End If

                    .CR_PFINomeMae = sNomeMae & ""
                    .CR_PFIProfissaoMae = sProfissaoMae & ""

                    ' fCriticaReferencial takes a category number, the field value and a suffix
                    ' naming the field and file. The suffix lets any message it produces point to
                    ' the source column.
                    .CR_PFINacionalMae = fCriticaReferencial(6, sNacionalidadeMae & "", " - Campo: NacionalidadeMae - Arquivo: CRL_PESSOA_FISICA.TXT")

                    .CR_PFINomePai = sNomePai & ""
                    .CR_PFIProfissaoPai = sProfissaoPai & ""

                    .CR_PFINacionalPai = fCriticaReferencial(6, sNacionalidadePai & "", " - Campo: NacionalidadePai - Arquivo: CRL_PESSOA_FISICA.TXT")

                    ' Values that IsDate6 accepts are rewritten as dd/mm/yyyy, and anything else
                    ' is passed through unchanged. The other date fields below follow the same
                    ' pattern.
                    .CR_PFIDataNascimento = If(IsDate6(sDataNascimento), Format6(sDataNascimento, "dd/mm/yyyy"), sDataNascimento) & ""
                    .CR_PFIEstadoNascimento = sEstadoNascimento & ""
                    .CR_PFILocalNascimento = sLocalNascimento & ""

                    .CR_PFISexo = sSexo & ""

                    .CR_PFIEstadoCivil = fCriticaReferencial(5, sEstadoCivil & "", " - Campo: EstadoCivil - Arquivo: CRL_PESSOA_FISICA.TXT")
                    .CR_PFINacionalidade = fCriticaReferencial(6, sNacionalidade & "", " - Campo: Nacionalidade - Arquivo: CRL_PESSOA_FISICA.TXT")

                    .CR_PFIDINumero = sDINumero & ""
                    .CR_PFIDIDataEmissao = If(IsDate6(sDIDataEmissao), Format6(sDIDataEmissao, "dd/mm/yyyy"), sDIDataEmissao) & ""
                    .CR_PFIDIOrgaoEmissor = sDIOrgaoEmissor & ""
                    .CR_PFIDIEstado = sDIEstado & ""
                    .CR_PFICPFNumeroDigito = CPFcandidato
                    .CR_PFIProfissao = sProfissao & ""

                    .CR_PFIProfNomeConselho = sProfisNomeConselho & ""
                    .CR_PFIProfRegiaoConselho = sProfisRegiaoConselho & ""
                    .CR_PFIProfSiglaConselho = sProfisSiglaConselho & ""

                    .CR_PFINroRegProfissional = sNroRegProfis & ""
                    .CR_PFIPISNumeroDigito = sPISNumeroDigito & ""
                    .CR_PFIPISDataCadastram = _
                        If(IsDate6(sPISDataCadastramento), Format6(sPISDataCadastramento, "dd/mm/yyyy"), sPISDataCadastramento) & ""
                    .CR_PFIPISCodBanco = sPISCodBanco & ""
                    .CR_PFIPISDescrBanco = sPISDescrBanco & ""
                    .CR_PFICTPSNumero = sCTPSNumero & ""
                    .CR_PFICTPSSerie = sCTPSSerie & ""
                    .CR_PFICTPSDataEmissao = _
                        If(IsDate6(sCTPSDtEmissao), Format6(sCTPSDtEmissao, "dd/mm/yyyy"), sCTPSDtEmissao) & ""
                    .CR_PFICTPSEstado = sCTPSEstado & ""
                    .CR_PFIGrauInstrucao = sGrauInstrucao & ""
                    .CR_PFICNHNumero = sCNHNumero & ""
                    .CR_PFICNHCategoria = sCNHCategoria & ""
                    .CR_PFICNHDataVencimento = _
                        If(IsDate6(sCNHDtVencimento), Format6(sCNHDtVencimento, "dd/mm/yyyy"), sCNHDtVencimento) & ""
                    .CR_PFITpFtrSangue = sTpFtrSangue & ""
                    ' Prefixing "0" keeps an empty field convertible: "" becomes "0" and gives 0,
                    ' while "1" becomes "01" and gives 1. A non-numeric value raises an error that
                    ' goes to TrataErro.
                    .CR_PFIDoador = CShort(0 & sDoador)

                    .CR_PFIDataUltimaDoacao = _
                        If(IsDate6(sDataUltimaDoacao), Format6(sDataUltimaDoacao, "dd/mm/yyyy"), sDataUltimaDoacao) & ""

                    .CR_PFIEstrangCartNro = sEstrangCartNro & ""
                    .CR_PFIEstrangRENro = sEstrangRENro & ""
                    .CR_PFINaturalizado = CShort(0 & sNaturalizado)
                    .CR_PFIDecreto = sDecretoNaturalizacao & ""
                    .CR_PFITipoVisto = CShort(0 & sTipoDeVisto)

                    .CR_PFIVenctoVisto = If(IsDate6(sDataVenctoVisto), Format6(sDataVenctoVisto, "dd/mm/yyyy"), sDataVenctoVisto) & ""
                    .CR_PFIVenctoCTPS = sDataVenctoCTPS & ""
                    .CR_PFIVenctoDI = If(IsDate6(sDataVenctoDI), Format6(sDataVenctoDI, "dd/mm/yyyy"), sDataVenctoDI) & ""
                    .CR_PFICasadoBrasil = CShort(0 & sCasadoBrasileiro)
                    .CR_PFIDataChegada = If(IsDate6(sDataChegada), Format6(sDataChegada, "dd/mm/yyyy"), sDataChegada) & ""

                    .CR_PFIFisAltura = CSng(0 & sFisAltura)
                    .CR_PFIFisPeso = CSng(0 & sFisPeso)
                    .CR_PFIFisCorCabelo = sFisCorCabelo & ""
                    .CR_PFIFisCorOlhos = sFisCorOlhos & ""
                    .CR_PFIManequim = CShort(0 & sManequim)
                    .CR_PFINumeroCalcado = CSng(0 & sNumeroCalcado)
                    .CR_PFIDeficFisico = CShort(0 & sDeficFisico)
                    .CR_PFINroCamisa = CShort(0 & sNroCamisa)
                    .CR_PFIFumante = CShort(0 & sFumante)

                    ' The deficiency type is checked against its reference list only when the
                    ' deficiency flag converted to 1. Any other flag clears the field even if the
                    ' file has a value.
                    If .CR_PFIDeficFisico = 1 Then
                        .CR_PFITipoDeficiencia = fCriticaReferencial(7, sTipoDeficiencia & "", " - Campo: TipoDeficiencia - Arquivo: CRL_PESSOA_FISICA.TXT")
                    Else
                        .CR_PFITipoDeficiencia = ""
                    End If
                    If sPackAtual >= 24 Then
                        .CR_PFIESNascCodPaisNascto = 0 & VB.Format(sCodPaisNascto, "000")
                        .CR_PFINroRegIdentCivil = sNroRIC & ""
                        .CR_PFIESRICOrgaoEmissor = sOrgEmisRIC & ""
                        .CR_PFIESRICDtExpedicao = sDtExpRIC & ""
                        .CR_PFIESOCDtExpedicao = sDtExpOC & ""
                        .CR_PFIESOCDtValidade = sDtValidadeOC & ""
                        .CR_PFIESEstrFilhosBr = CShort(0 & sEstrangComFilhoBras)
                        .CR_PFFEStrabAposentado = CShort(0 & sColabRecebAposent)
                    End If

                    'Inclui o descritor de Pessoa_Empregados, Pessoal_Fisica e Pessoa_Candidato
                    .CR_EditaDadosPessoais()

                    ' A CR_oRetorno of 0 is the only case that goes on to insert the candidate
                    ' row. Any other value undoes the matricula and ends the run as fatal.
                    If .CR_oRetorno = 0 Then
                        'Faz a Inclusão da Pessoa_Candidato

                        mTitulo = "Importação dados Candidato"
                        mFase = "Fase: Gerando Dados Candidato..."

                        ' The value markers (%, $[...], #, @) are left for oSQL.CR_Traduz to turn
                        ' into database syntax. The column list and the value list must stay in
                        ' the same order, including the one or three columns that depend on
                        ' fBuscaCampoNotaConcurso.
                        sSQL = "INSERT INTO PESSOA_CANDIDATO (pcaCodPessoa, pcaCodCargoPretend, pcaCodCargoAltern, "
                        sSQL = sSQL & "pcaRemMinPretend, pcaRemMaxPretend, pcaEmpregado, pcaDispViagem, "
                        sSQL = sSQL & "pcaTransfCidade, pcaTransfEstado, pcaTransfPais, pcaDtRegistro, "
                        sSQL = sSQL & "pcaRecomendPor, pcaNroVaga, pcaObservacao, pcaReserva, pcaManterNoCadastro, "

                        If Not fBuscaCampoNotaConcurso Then
                            sSQL = sSQL & "pcaVeiculoProprio"
                        Else
                            sSQL = sSQL & "pcaVeiculoProprio, pcaFonteRecrutamento,pcaNotaConcurso"
                        End If

                        sSQL = sSQL + ",pcaObservacao1,pcaObservacao2,pcaObservacao3"
                        sSQL = sSQL + ",pcaPossuiCarro,pcaPossuiMoto,pcaExerceAtivCarro,pcaExerceAtivMoto,pcaHabRegulCarro,pcaHabRegulMoto"

                        sSQL = sSQL & ") VALUES ("
                        sSQL = sSQL & "%" & CStr(iCodPessoaDest)
                        sSQL = sSQL & ",$[" & fBuscaCargoInterno(sCodCargoPretendido & "", mDesprezaMapa) & "]"
                        sSQL = sSQL & ",$[" & fBuscaCargoInterno(sCodCargoAlternativo & "", mDesprezaMapa) & "]"
                        sSQL = sSQL & ",#" & Format6(CStr(0) & sRemMinPretend, "##0.00")
                        sSQL = sSQL & ",#" & Format6(CStr(0) & sRemMaxPretend, "##0.00")
                        sSQL = sSQL & ",%" & CStr(0) & sEmpregado
                        sSQL = sSQL & ",%" & CStr(0) & sDisponivelViagem
                        sSQL = sSQL & ",%" & CStr(0) & sTransfCidade
                        sSQL = sSQL & ",%" & CStr(0) & sTransfEstado
                        sSQL = sSQL & ",%" & CStr(0) & sTransfPais
                        sSQL = sSQL & ",@" & Format6(Today, "dd/mm/yyyy")
                        sSQL = sSQL & ",$[" & sRecomendadoPor & "]"
                        sSQL = sSQL & ",$[" & sNroVaga & "]"
                        ' Observations are split into four 255-character slices: characters 1 to
                        ' 255, 256 to 510, 511 to 765 and 766 to 1020. A 600-character text fills
                        ' the first three slices and leaves the fourth empty. Text past 1020
                        ' characters is not stored.
                        sSQL = sSQL & ",$[" & Microsoft.VisualBasic.Mid(sObservacao, 1, 255) & "]"
                        sSQL = sSQL & ",NULL"
                        sSQL = sSQL & ",%" & CStr(0) & sManterNoCadastro

                        ' This must match the column-list branch above. Otherwise the insert has
                        ' more values than columns, or fewer.
                        If Not fBuscaCampoNotaConcurso Then 'USADO PARA SABER SE A VARIAVEL FOI PREENCHIDA Pessoal,(campo reaproveitado)
                            'irá verificar negativa pois caso a variavel não seja preenchida, ira para essa rotina
                            'Basta uma vez setado , ela irá assumir para todos os registros, independente da versão.
                            'também serve para proteger este importador de quando estiver nele a verificação da variavel
                            'que nao foi preenchida ainda no acesso a base e o compilador der erro.
                            sSQL = sSQL & ",%" & CStr(0 & sVeiculoProprio)

                        Else

                            sSQL = sSQL & ",%" & CStr(0 & sVeiculoProprio) 'pcaVeiculoProprio
                            sSQL = sSQL & ",$[" & sFonteRecrutamento & "]"
                            sSQL = sSQL & ",#" & Format6(CStr(0) & sNotaConcurso, "##0.00")

                        End If

                        sSQL = sSQL + ",$[" & Microsoft.VisualBasic.Mid(sObservacao, 256, 255) & "]"
                        sSQL = sSQL + ",$[" & Microsoft.VisualBasic.Mid(sObservacao, 511, 255) & "]"
                        sSQL = sSQL + ",$[" & Microsoft.VisualBasic.Mid(sObservacao, 766, 255) & "]"

                        sSQL = sSQL + ",%" & CStr(sPossuiCarro)
                        sSQL = sSQL + ",%" & CStr(sPossuiMoto)
                        sSQL = sSQL + ",%" & CStr(sExerceAtivCarro)
                        sSQL = sSQL + ",%" & CStr(sExerceAtivMoto)
                        sSQL = sSQL + ",%" & CStr(sHabRegulCarro)
                        sSQL = sSQL + ",%" & CStr(sHabRegulMoto)

                        sSQL = sSQL & ")"

                        With oSQL
                            ' If translation fails, the matricula just created is removed before
                            ' the run ends. The error message includes the generated SQL text for
                            ' the summary.
                            If .CR_Traduz(sSQL, False) Then
                                mCnxDst.Execute(.CR_SQLGerado)
                            Else
                                mCodErro = 1019
                                mMsgErro = .CR_MsgErro & vbNewLine & .CR_SQLGerado
                                mTipoErro = CRLib80.crEnumTipoErro.crInterno
                                oCadPes.CR_RemoveMatricula(iTotalRegsDest, iCodPessoaDest)
                                mFatal = True
                                GoTo SaidaImporta
                            End If
                        End With

                        ' Child tables are imported only after the candidate row exists, using the
                        ' new person code.
                        If Not (fImportaTabelas(CPFcandidato, iCodPessoaDest)) Then
                            mTitulo = "Importação das Tabelas"
                            GoTo SaidaImporta
                        End If

                        'Inclui a Pessoa_Proc_Candidato
                        If Trim(mCodProcessoSeletivo) <> "" Then 'importa o processo
                            sSQL = "SELECT * FROM RES_PROC_CANDIDATO"
                            sSQL = sSQL & " WHERE cnpCodPessoa=" & CStr(iCodPessoaDest)
                            ' Single quotes in the process code are doubled so they stay inside
                            ' the SQL string literal.
                            sSQL = sSQL & " AND cnpCodProcesso='" & Replace(mCodProcessoSeletivo, "'", "''") & "'"

                            ' With ADODB, this Execute returns a recordset whose EOF shows that no
                            ' link exists yet. It is closed whether or not an insert follows.
                            oRsTemp = mCnxDst.Execute(sSQL, , 0)

                            If oRsTemp.EOF Then
                                sSQL = "INSERT INTO RES_PROC_CANDIDATO"
                                sSQL = sSQL & "(cnpCodPessoa,cnpCodProcesso, cnpStatus) VALUES ("
                                sSQL = sSQL & CStr(iCodPessoaDest) & ","
                                sSQL = sSQL & "'" & Replace(mCodProcessoSeletivo, "'", "''") & "',"
                                sSQL = sSQL & CStr(0) & ")"

                                mCnxDst.Execute(sSQL)
                            End If
                            oRsTemp.Close()
                        End If
                    Else

                        'ERO INCLUSAO, so sera listado este erro se -»Retorna False tbm quando o erro do campo sera
                        '                                           somente aviso
                        '                                           erro bloqueante , pois nao usa as funcoes de oResumo
                        .CR_RemoveMatricula(iTotalRegsDest, iCodPessoaDest)

                        mCodErro = -1
                        mMsgErro = "Erro na Inclusão de Candidato"
                        mTitulo = "Inclusão de Candidato"
                        mFatal = True

                        GoTo SaidaImporta
                    End If
                Else

                    mCodErro = -1
                    mMsgErro = "Erro na Geração de Inscrição de Candidato"
                    mTitulo = "Geração de Inscrição de Candidato"
                    mFatal = True
                    GoTo SaidaImporta
                End If
            End With
Proximo:

            ' The percentage comes from the per-row step computed at the start. For example, row 3
            ' of 4 gives 75. bSaiProcesso is read right after the event, and a True value ends the
            ' run as a user interruption with code 140.
            mGFlood = CShort(nIntervalo * nRegistro)
            RaiseEvent Progresso(mTotal, nRegistro, mGFlood, 0, bSaiProcesso)

            DoEvents6()
            If bSaiProcesso Then
                mCodErro = 140
                mMsgErro = "Processo interrompido pelo usuário"
                mTipoErro = CRLib80.crEnumTipoErro.crAviso
                mFatal = True
                GoTo SaidaImporta
            End If
            GoTo ProximoEx
' Rows that were skipped, reprocessed or continued after a non-fatal error all join the loop here.
ProximoEx:
            DoEvents6()

        Loop
        srDP.Close()
        srDF.Close()
        srDC.Close()

' This is reached only when every row has been read. It logs success, raises Status with code 0
' and shows the summary, then falls through to Saida.
SaidaOK:

        oResumo.CR_GravaTexto("*** " & String6(80, "-"))
        oResumo.CR_GravaTexto("*** Concluído com sucesso!")

        RaiseEvent Status(0, "", mTitulo, CRLib80.crEnumTipoErro.crAviso)

        oResumo.CR_ExibeResumo(True)

        'neste ponto já foi gravado o ResumoErros
Saida:

        ' Each reader may already be closed here, and closing a closed StreamReader does nothing.
        ' This lets every exit path come through the same cleanup.
        If srDP IsNot Nothing Then srDP.Close()
        If srDF IsNot Nothing Then srDF.Close()
        If srDC IsNot Nothing Then srDC.Close()
        oRsTemp = Nothing

        Exit Sub

' Any runtime error is recorded as fatal and internal. It is then reported through SaidaImporta,
' so an error inside the loop ends the run even when mTratamErro is 1.
TrataErro:
        mCodErro = Err.Number
        mMsgErro = Err.Description
        mTipoErro = CRLib80.crEnumTipoErro.crInterno
        mFatal = True
        Resume SaidaImporta
        Resume

SaidaImporta:
        ' The summary records the row number and mFase at the moment of failure. This identifies
        ' the row and stage even when mCodErro is 0 and no error line is written.
        oResumo.CR_GravaTexto("*** " & String6(80, "-"))
        oResumo.CR_GravaTexto("*** Reg: " & CStr(nRegistro))
        oResumo.CR_GravaTexto("*** " & mFase)
        If mCodErro <> 0 Then
            oResumo.CR_GravaTexto("*** Erro: " & CStr(mCodErro) & If(mMsgErro <> "", "-" & mMsgErro, "") & If(mFatal, " (FATAL)", ""))
        End If

        ' With mTratamErro 1 and a non-fatal error, the loop moves on to the next row. For
        ' example, a failed fImportaTabelas leaves mFatal False and continues. A fatal error, or
        ' any other mTratamErro value, ends the run.
        If mTratamErro = 1 And Not mFatal Then
            GoTo ProximoEx
        End If

        oResumo.CR_GravaTexto("*** " & String6(80, "-"))
        oResumo.CR_GravaTexto("*** Encerrado por erro!")

        ' Status carries the stored code, message, title and type to the caller before the summary
        ' is shown. The jump to Saida then closes the readers.
        RaiseEvent Status(mCodErro, mMsgErro, mTitulo, mTipoErro)

        oResumo.CR_ExibeResumo(True)

        GoTo Saida

    End Sub

End Class
