-- Curric database (MariaDB, started with lower_case_table_names=1 and NO_BACKSLASH_ESCAPES).
-- Loaded by db/start.sh into the database "curric". Seed rows: one administrator, one company.

-- ---------------------------------------------------------------------------------------------
-- Session, security and audit (login, companies, resources and privileges, module options)
-- ---------------------------------------------------------------------------------------------
-- Nivel 0 = administrator (no privilege checks). Senha holds SHA2(password, 256) in hex.
-- PrivilegioNivel / Privilegio: one character per privilege, 'S' = granted, 'N' = refused:
-- position 1 executa/acessa, 2 inclui/altera/grava, 3 exclui, 4 imprime.
CREATE TABLE SIS_USUARIO (
  Codigo          VARCHAR(20) NOT NULL PRIMARY KEY,
  Nome            VARCHAR(70) NOT NULL,
  Senha           VARCHAR(64) NOT NULL,
  Nivel           SMALLINT    NOT NULL DEFAULT 1,
  NomeNivel       VARCHAR(40) NOT NULL DEFAULT '',
  PrivilegioNivel VARCHAR(10) NOT NULL DEFAULT 'SNNN',
  Situacao        SMALLINT    NOT NULL DEFAULT 0
);

CREATE TABLE EMPRESA (
  CodEmpresa        VARCHAR(10) NOT NULL PRIMARY KEY,
  NomeEmpresa       VARCHAR(70) NOT NULL,
  CodEmpresaCargo   VARCHAR(10) NULL,
  CodEmpresaCurso   VARCHAR(10) NULL,
  CodEmpresaLotacao VARCHAR(10) NULL
);

-- Companies a user of level <> 0 may use; TipoRestricao: 0 none, 2 by branch, 3 by lotação.
CREATE TABLE SIS_USUARIO_EMPRESA (
  CodUsuario    VARCHAR(20) NOT NULL,
  CodEmpresa    VARCHAR(10) NOT NULL,
  TipoRestricao SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (CodUsuario, CodEmpresa)
);

-- Resources of each module (menu-level codes such as CADASTRO and option codes such as
-- M10.02.000.000), and the privilege each user has on them.
CREATE TABLE SIS_RECURSO (
  NroModulo   SMALLINT    NOT NULL,
  CodRecurso  VARCHAR(20) NOT NULL,
  Denominacao VARCHAR(70) NOT NULL DEFAULT '',
  CustomID    VARCHAR(10) NULL,
  PRIMARY KEY (NroModulo, CodRecurso)
);

CREATE TABLE SIS_USUARIO_RECURSO (
  CodUsuario VARCHAR(20) NOT NULL,
  NroModulo  SMALLINT    NOT NULL,
  CodRecurso VARCHAR(20) NOT NULL,
  Privilegio VARCHAR(10) NOT NULL,
  PRIMARY KEY (CodUsuario, NroModulo, CodRecurso)
);

CREATE TABLE SIS_AUDITORIA (
  DataHora   DATETIME     NOT NULL,
  CodUsuario VARCHAR(20)  NOT NULL,
  CodEmpresa VARCHAR(10)  NULL,
  NroModulo  SMALLINT     NOT NULL,
  NroEstacao SMALLINT     NOT NULL DEFAULT 0,
  Descricao  VARCHAR(255) NOT NULL
);

-- Module options (oFAD.CR_fGetOpcaoModulo): option 26 of module 9 = "1" hides the recorder.
CREATE TABLE SIS_OPCAO_MODULO (
  NroModulo SMALLINT     NOT NULL,
  NroOpcao  SMALLINT     NOT NULL,
  Valor     VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (NroModulo, NroOpcao)
);

-- Restricted hours per user (oModObj.CR_f77VerificaRestrHorario): DiaSemana 1 = Sunday .. 7,
-- HoraInicio/HoraFim 'hh:mm'.
CREATE TABLE SIS_RESTRICAO_HORARIO (
  CodUsuario VARCHAR(20) NOT NULL,
  DiaSemana  SMALLINT    NOT NULL,
  HoraInicio CHAR(5)     NOT NULL,
  HoraFim    CHAR(5)     NOT NULL
);

-- ---------------------------------------------------------------------------------------------
-- Profile factors (factor manager CRFatorMgr80, oModObj.CR_f76GetNomeGrupoFator/GetDescrFator/
-- GetDescrGrau/GetAvalFator, pick list of CAD_GRUPO_FATOR in f77PerfilEdita)
-- ---------------------------------------------------------------------------------------------
CREATE TABLE CAD_GRUPO_FATOR (
  CodGrupoFator    VARCHAR(10) NOT NULL PRIMARY KEY,
  DenominacaoGrupo VARCHAR(70) NOT NULL
);

-- Factors of a group. Descricao: longer text of the factor (blank = the name is used).
-- CodAvaliador 1 = a profile entry for this factor needs an evaluator (CST0049).
CREATE TABLE CAD_FATOR (
  CodGrupoFator VARCHAR(10)  NOT NULL,
  CodFator      VARCHAR(10)  NOT NULL,
  Denominacao   VARCHAR(70)  NOT NULL,
  Descricao     VARCHAR(255) NULL,
  CodAvaliador  SMALLINT     NOT NULL DEFAULT 0,
  PRIMARY KEY (CodGrupoFator, CodFator)
);

-- Degrees (grades) of a factor, 1, 2, 3...
CREATE TABLE CAD_GRAU_FATOR (
  CodGrupoFator VARCHAR(10)  NOT NULL,
  CodFator      VARCHAR(10)  NOT NULL,
  OrdemGrau     SMALLINT     NOT NULL,
  Descricao     VARCHAR(255) NOT NULL,
  PRIMARY KEY (CodGrupoFator, CodFator, OrdemGrau)
);

-- ---------------------------------------------------------------------------------------------
-- Characteristic (lookup) tables: code cadCodDetAssunto, description cadDenominacao.
-- Read by oModObj.CR_fGetDescrCarac, the pick lists of kind 1 and joins in the data classes.
-- ---------------------------------------------------------------------------------------------
CREATE TABLE AREA     (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE CLASSIF  (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE ESTADO   (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE ESTCIVIL (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE FASECURS (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE GRAUINST (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE IDIOMAS  (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE MOTVOSAI (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE NACIONAL (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE NIVELCUR (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE NVLIDIOM (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE ORGCLASS (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE REGIONAL (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE SITUACAO (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE TPCONHEN (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE TPDEFIC  (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);
CREATE TABLE TRCAEXSI (cadCodDetAssunto VARCHAR(10) NOT NULL PRIMARY KEY, cadDenominacao VARCHAR(70) NOT NULL);

-- Concepts of a training grading scale (oModObj.CR_fBuscaConceito): TRN_PARTICIPANTE.ptcConceito
-- on the scale ptcEscalaConceito. ecoNotaMinima/ecoNotaMaxima: range of marks of the concept.
CREATE TABLE TRN_ESCALA_CONCEITO (
  ecoCodEscala  VARCHAR(10)  NOT NULL,
  ecoConceito   VARCHAR(10)  NOT NULL,
  ecoDescricao  VARCHAR(70)  NOT NULL,
  ecoNotaMinima DECIMAL(7,2) NULL,
  ecoNotaMaxima DECIMAL(7,2) NULL,
  PRIMARY KEY (ecoCodEscala, ecoConceito)
);

-- Update pack of the installed database (oModObj.fGetNroPackAtual). From pack 24 on, the TXT
-- import reads the longer file layout (eSocial fields).
CREATE TABLE SIS_VERSAO_BD (
  NroPack SMALLINT NOT NULL
);

-- ---------------------------------------------------------------------------------------------
-- Personnel records (person register CRCadPes80; the two importers; report formulas).
-- MATRICULA_EXTERNA, FILIAL and SIS_USUARIO_FILIAL follow below.
-- ---------------------------------------------------------------------------------------------
-- A person (natural or legal). pesPessoaFisica 1 = natural person (row in PESSOA_FISICA).
CREATE TABLE PESSOA_PESS (
  pesCodPessoa          INT          NOT NULL PRIMARY KEY,
  pesTipoPessoa         VARCHAR(10)  NOT NULL DEFAULT '',
  pesPessoaFisica       SMALLINT     NOT NULL DEFAULT 1,
  pesNomeExtenso        VARCHAR(70)  NOT NULL DEFAULT '',
  pesNomeReduzido       VARCHAR(40)  NULL,
  pesEndTpLogradouro    VARCHAR(10)  NULL,
  pesEndRua             VARCHAR(70)  NULL,
  pesEndNumero          VARCHAR(10)  NULL,
  pesEndComplem         VARCHAR(30)  NULL,
  pesEndBairro          VARCHAR(50)  NULL,
  pesEndCidade          VARCHAR(50)  NULL,
  pesEndCodMunicipio    VARCHAR(10)  NULL,
  pesEndEstado          VARCHAR(2)   NULL,
  pesEndCEP             VARCHAR(10)  NULL,
  pesEmail              VARCHAR(128) NULL,
  pesFax                VARCHAR(20)  NULL,
  pesLocalizacao        VARCHAR(70)  NULL,
  pesTelefone           VARCHAR(20)  NULL,
  pesTelCelular         VARCHAR(20)  NULL,
  pesTelComercial       VARCHAR(20)  NULL,
  pesTelCelularExtra    VARCHAR(20)  NULL,
  pesRamal              VARCHAR(10)  NULL
);

-- Natural-person data. Flags are 0/1; dates NULL when blank or not a date.
CREATE TABLE PESSOA_FISICA (
  pfiCodPessoa            INT          NOT NULL PRIMARY KEY,
  pfiCPFNumeroDigito      VARCHAR(20)  NULL,
  pfiNomeMae              VARCHAR(70)  NULL,
  pfiProfissaoMae         VARCHAR(50)  NULL,
  pfiNacionalMae          VARCHAR(10)  NULL,
  pfiNomePai              VARCHAR(70)  NULL,
  pfiProfissaoPai         VARCHAR(50)  NULL,
  pfiNacionalPai          VARCHAR(10)  NULL,
  pfiDataNascimento       DATE         NULL,
  pfiEstadoNascimento     VARCHAR(2)   NULL,
  pfiLocalNascimento      VARCHAR(50)  NULL,
  pfiCodPaisNascto        VARCHAR(5)   NULL,
  pfiSexo                 VARCHAR(1)   NULL,
  pfiEstadoCivil          VARCHAR(10)  NULL,
  pfiNacionalidade        VARCHAR(10)  NULL,
  pfiDINumero             VARCHAR(20)  NULL,
  pfiDIDataEmissao        DATE         NULL,
  pfiDIOrgaoEmissor       VARCHAR(20)  NULL,
  pfiDIEstado             VARCHAR(2)   NULL,
  pfiVenctoDI             DATE         NULL,
  pfiNroRegIdentCivil     VARCHAR(20)  NULL,
  pfiRICOrgaoEmissor      VARCHAR(20)  NULL,
  pfiRICDtExpedicao       DATE         NULL,
  pfiOCDtExpedicao        DATE         NULL,
  pfiOCDtValidade         DATE         NULL,
  pfiProfissao            VARCHAR(50)  NULL,
  pfiProfNomeConselho     VARCHAR(100) NULL,
  pfiProfRegiaoConselho   VARCHAR(10)  NULL,
  pfiProfSiglaConselho    VARCHAR(10)  NULL,
  pfiNroRegProfissional   VARCHAR(20)  NULL,
  pfiProfDtEmissao        DATE         NULL,
  pfiProfDtValidade       DATE         NULL,
  pfiPISNumeroDigito      VARCHAR(20)  NULL,
  pfiPISDataCadastram     DATE         NULL,
  pfiPISCodBanco          VARCHAR(10)  NULL,
  pfiPISDescrBanco        VARCHAR(50)  NULL,
  pfiCTPSNumero           VARCHAR(20)  NULL,
  pfiCTPSSerie            VARCHAR(10)  NULL,
  pfiCTPSDataEmissao      DATE         NULL,
  pfiCTPSEstado           VARCHAR(2)   NULL,
  pfiVenctoCTPS           DATE         NULL,
  pfiGrauInstrucao        VARCHAR(10)  NULL,
  pfiCNHNumero            VARCHAR(20)  NULL,
  pfiCNHCategoria         VARCHAR(5)   NULL,
  pfiCNHDataVencimento    DATE         NULL,
  pfiTpFtrSangue          VARCHAR(5)   NULL,
  pfiDoador               SMALLINT     NOT NULL DEFAULT 0,
  pfiDataUltimaDoacao     DATE         NULL,
  pfiEstrangCartNro       VARCHAR(20)  NULL,
  pfiEstrangRENro         VARCHAR(20)  NULL,
  pfiNaturalizado         SMALLINT     NOT NULL DEFAULT 0,
  pfiDecreto              VARCHAR(30)  NULL,
  pfiTipoVisto            SMALLINT     NOT NULL DEFAULT 0,
  pfiVenctoVisto          DATE         NULL,
  pfiCasadoBrasil         SMALLINT     NOT NULL DEFAULT 0,
  pfiEstrFilhosBr         SMALLINT     NOT NULL DEFAULT 0,
  pfiDataChegada          DATE         NULL,
  pfiTrabAposentado       SMALLINT     NOT NULL DEFAULT 0,
  pfiFisAltura            DECIMAL(5,2) NULL,
  pfiFisPeso              DECIMAL(6,2) NULL,
  pfiFisCorCabelo         VARCHAR(20)  NULL,
  pfiFisCorOlhos          VARCHAR(20)  NULL,
  pfiManequim             SMALLINT     NOT NULL DEFAULT 0,
  pfiNumeroCalcado        DECIMAL(4,1) NULL,
  pfiNroCamisa            SMALLINT     NOT NULL DEFAULT 0,
  pfiFumante              SMALLINT     NOT NULL DEFAULT 0,
  pfiDeficFisico          SMALLINT     NOT NULL DEFAULT 0,
  pfiTipoDeficiencia      VARCHAR(10)  NULL,
  KEY (pfiCPFNumeroDigito)
);

-- Employee contract data (read by the admission-interview queries and report formulas).
CREATE TABLE PESSOA_FUNC (
  pfuCodPessoa        INT         NOT NULL PRIMARY KEY,
  pfuCodLotacao       VARCHAR(20) NULL,
  pfuDtInicioContrato DATE        NULL
);

-- Candidate data, inserted by the importers after the person was written.
CREATE TABLE PESSOA_CANDIDATO (
  pcaCodPessoa         INT           NOT NULL PRIMARY KEY,
  pcaCodCargoPretend   VARCHAR(10)   NULL,
  pcaCodCargoAltern    VARCHAR(10)   NULL,
  pcaRemMinPretend     DECIMAL(15,2) NULL,
  pcaRemMaxPretend     DECIMAL(15,2) NULL,
  pcaEmpregado         SMALLINT      NOT NULL DEFAULT 0,
  pcaDispViagem        SMALLINT      NOT NULL DEFAULT 0,
  pcaTransfCidade      SMALLINT      NOT NULL DEFAULT 0,
  pcaTransfEstado      SMALLINT      NOT NULL DEFAULT 0,
  pcaTransfPais        SMALLINT      NOT NULL DEFAULT 0,
  pcaDtRegistro        DATE          NULL,
  pcaRecomendPor       VARCHAR(70)   NULL,
  pcaNroVaga           VARCHAR(20)   NULL,
  pcaObservacao        VARCHAR(255)  NULL,
  pcaReserva           VARCHAR(50)   NULL,
  pcaManterNoCadastro  SMALLINT      NOT NULL DEFAULT 0,
  pcaVeiculoProprio    SMALLINT      NOT NULL DEFAULT 0,
  pcaFonteRecrutamento VARCHAR(70)   NULL,
  pcaNotaConcurso      DECIMAL(7,2)  NULL,
  pcaObservacao1       VARCHAR(255)  NULL,
  pcaObservacao2       VARCHAR(255)  NULL,
  pcaObservacao3       VARCHAR(255)  NULL,
  pcaPossuiCarro       SMALLINT      NOT NULL DEFAULT 0,
  pcaPossuiMoto        SMALLINT      NOT NULL DEFAULT 0,
  pcaExerceAtivCarro   SMALLINT      NOT NULL DEFAULT 0,
  pcaExerceAtivMoto    SMALLINT      NOT NULL DEFAULT 0,
  pcaHabRegulCarro     SMALLINT      NOT NULL DEFAULT 0,
  pcaHabRegulMoto      SMALLINT      NOT NULL DEFAULT 0
);

-- Tables read by the selector controls (branch, person type, registration picker, pick list
-- kind "lotação"). Owned by other modules of the HR system; only the columns the program uses.

-- Branches of a company (branch selector; filRegional is read by a report formula).
CREATE TABLE FILIAL (
  filCodEmpresa VARCHAR(10) NOT NULL,
  filNroFilial  SMALLINT    NOT NULL,
  filNome       VARCHAR(70) NOT NULL,
  filRegional   VARCHAR(10) NULL,
  PRIMARY KEY (filCodEmpresa, filNroFilial)
);

-- Person types. tppTipoFisJur 1 = natural person, 2 = legal person;
-- tppPesFisCadastro 1 = normal registration; tppImpCurriculo 1 = offered by the TXT import.
CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa   VARCHAR(10) NOT NULL PRIMARY KEY,
  tppDenominacao     VARCHAR(70) NOT NULL,
  tppTipoFisJur      SMALLINT    NOT NULL DEFAULT 1,
  tppPesFisCadastro  SMALLINT    NOT NULL DEFAULT 1,
  tppCodAgrupMatr    VARCHAR(10) NOT NULL DEFAULT '',
  tppCodRetencao     VARCHAR(10) NULL,
  tppReserva         VARCHAR(50) NULL,
  tppCodEspAgrupMatr VARCHAR(10) NULL,
  tppImpCurriculo    SMALLINT    NULL
);

-- Registrations (employees mteCandidato = 0, candidates 1) with the person's name.
-- mteUltSituacao '3' = terminated.
CREATE TABLE MATRICULA_EXTERNA (
  mteCodEmpresa     VARCHAR(10) NOT NULL,
  mteCandidato      SMALLINT    NOT NULL DEFAULT 0,
  mteNroFilial      SMALLINT    NOT NULL DEFAULT 0,
  mteCodAgrupMatr   VARCHAR(10) NOT NULL DEFAULT '',
  mteNroMatrExterno INT         NOT NULL,
  mteCodPessoa      INT         NOT NULL,
  mteNomeExtenso    VARCHAR(70) NOT NULL DEFAULT '',
  mteUltSituacao    VARCHAR(2)  NULL,
  PRIMARY KEY (mteCodEmpresa, mteCandidato, mteNroFilial, mteCodAgrupMatr, mteNroMatrExterno)
);

-- Lotações (pick list kind 3 and plain pick lists).
CREATE TABLE LOTACAO (
  lotCodEmpresa  VARCHAR(10) NOT NULL,
  lotCodLotacao  VARCHAR(20) NOT NULL,
  lotDenominacao VARCHAR(70) NOT NULL,
  lotHabilitado  SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);

-- Access restriction of a user of level <> 0 inside a company (SIS_USUARIO_EMPRESA.TipoRestricao):
-- 2 = only the branches listed here, 3 = only the lotações listed here.
CREATE TABLE SIS_USUARIO_FILIAL (
  CodUsuario VARCHAR(20) NOT NULL,
  CodEmpresa VARCHAR(10) NOT NULL,
  NroFilial  SMALLINT    NOT NULL,
  PRIMARY KEY (CodUsuario, CodEmpresa, NroFilial)
);

CREATE TABLE SIS_USUARIO_LOTACAO (
  CodUsuario VARCHAR(20) NOT NULL,
  CodEmpresa VARCHAR(10) NOT NULL,
  CodLotacao VARCHAR(20) NOT NULL,
  PRIMARY KEY (CodUsuario, CodEmpresa, CodLotacao)
);

-- ---------------------------------------------------------------------------------------------
-- Profile factors and trainings (classes o76CVPerfil, o76CVTreinamentos, o76TrnCursos,
-- o76TrnEventos; plain SQL in f77CurriculoNovo.fBuscaOrigHab)
-- ---------------------------------------------------------------------------------------------

-- A person's current profile: one grade (OrdemGrau) per factor. Factor names: CAD_FATOR.
CREATE TABLE CRL_PESSOA_PERFIL (
  CodPessoa     INT         NOT NULL,
  CodGrupoFator VARCHAR(10) NOT NULL,
  CodFator      VARCHAR(10) NOT NULL,
  OrdemGrau     SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (CodPessoa, CodGrupoFator, CodFator)
);

-- Origin of a skill: the course and event (training) through which the person reached the
-- grade of a factor. Read only by the program.
CREATE TABLE CRL_PESSOA_PERFIL_HIST (
  CodPessoa       INT         NOT NULL,
  CodGrupoFator   VARCHAR(10) NOT NULL,
  CodFator        VARCHAR(10) NOT NULL,
  OrdemGrau       SMALLINT    NOT NULL,
  CodEmpresaCurso VARCHAR(10) NOT NULL,
  CodCurso        VARCHAR(10) NOT NULL,
  CodEvento       VARCHAR(10) NOT NULL,
  PRIMARY KEY (CodPessoa, CodGrupoFator, CodFator, OrdemGrau, CodEmpresaCurso, CodCurso, CodEvento)
);

-- Training courses of a company (crsCodArea: code of the AREA characteristic).
CREATE TABLE TRN_CURSO (
  crsCodEmpresa   VARCHAR(10)  NOT NULL,
  crsCodCurso     VARCHAR(10)  NOT NULL,
  crsTituloCurso  VARCHAR(70)  NOT NULL DEFAULT '',
  crsCargaHoraria DECIMAL(7,2) NULL,
  crsCodArea      VARCHAR(10)  NULL,
  PRIMARY KEY (crsCodEmpresa, crsCodCurso)
);

-- Training events (classes) of a course.
CREATE TABLE TRN_EVENTO (
  eveCodEmpresa   VARCHAR(10) NOT NULL,
  eveCodEvento    VARCHAR(10) NOT NULL,
  eveCodCurso     VARCHAR(10) NOT NULL,
  eveTituloEvento VARCHAR(70) NOT NULL DEFAULT '',
  eveDataInicio   DATE        NULL,
  eveDataTermino  DATE        NULL,
  eveCidade       VARCHAR(30) NULL,
  eveEstado       VARCHAR(2)  NULL,
  evePais         VARCHAR(20) NULL,
  PRIMARY KEY (eveCodEmpresa, eveCodEvento, eveCodCurso)
);

-- Participation of a person in a training event.
-- ptcSituacao: 0 em andamento, 1 concluído, 2 abandonado, 3 incompleto, 4 inscrito,
-- 5 não participou. ptcConceito is graded on the scale ptcEscalaConceito.
CREATE TABLE TRN_PARTICIPANTE (
  ptcCodEmpresa     VARCHAR(10) NOT NULL,
  ptcCodPessoa      INT         NOT NULL,
  ptcCodEvento      VARCHAR(10) NOT NULL,
  ptcCodCurso       VARCHAR(10) NOT NULL,
  ptcSituacao       SMALLINT    NOT NULL DEFAULT 0,
  ptcConceito       VARCHAR(10) NULL,
  ptcEscalaConceito VARCHAR(10) NULL,
  PRIMARY KEY (ptcCodEmpresa, ptcCodPessoa, ptcCodEvento, ptcCodCurso)
);

-- Admission interview (Entrevista de Admissão): question types, groups, questions, interview
-- forms (fichas) with their questions, the answers of each person, and the work table of the
-- tabulation report. Columns as the o77EntrAdm* data classes use them.

-- Question types. etqTipoResposta 1 = textual answer, otherwise the answer is one of
-- etqNroColunas columns.
CREATE TABLE CRL_ENTRADM_TPQUESTAO (
  etqTipoQuestao  SMALLINT    NOT NULL PRIMARY KEY,
  etqDenominacao  VARCHAR(70) NOT NULL,
  etqTipoResposta SMALLINT    NOT NULL DEFAULT 0,
  etqNroColunas   SMALLINT    NOT NULL DEFAULT 0
);

-- Column titles of a question type (counted; deleted with the type).
CREATE TABLE CRL_TPQUESTAOADM_TITCOL (
  etcTipoQuestao SMALLINT NOT NULL,
  etcNroOrdem    SMALLINT NOT NULL,
  PRIMARY KEY (etcTipoQuestao, etcNroOrdem)
);

-- Question groups.
CREATE TABLE CRL_QUESTAOADM_GRUPO (
  egrCodGrupo    VARCHAR(10) NOT NULL PRIMARY KEY,
  egrDenominacao VARCHAR(70) NOT NULL
);

-- Questions.
CREATE TABLE CRL_ENTRADM_QUESTAO (
  eqsCodQuestao  SMALLINT     NOT NULL PRIMARY KEY,
  eqsTipoQuestao SMALLINT     NOT NULL,
  eqsTexto       VARCHAR(250) NOT NULL,
  eqsTexto1      VARCHAR(250) NULL,
  eqsCodGrupo    VARCHAR(10)  NOT NULL
);

-- Interview forms (fichas).
CREATE TABLE CRL_ENTRADM_FICHAHDR (
  efhCodFicha    VARCHAR(8)  NOT NULL PRIMARY KEY,
  efhDenominacao VARCHAR(70) NOT NULL
);

-- Questions of a form, with their order.
CREATE TABLE CRL_ENTRADM_FICHADET (
  efdCodFicha     VARCHAR(8) NOT NULL,
  efdCodQuestao   SMALLINT   NOT NULL,
  efdOrdemQuestao SMALLINT   NOT NULL DEFAULT 0,
  PRIMARY KEY (efdCodFicha, efdCodQuestao)
);

-- Answers of a person: the chosen column, or up to six pieces of text.
CREATE TABLE CRL_ENTRADM_INDIV (
  einCodEmpresa     VARCHAR(10)  NOT NULL,
  einCodPessoa      INT          NOT NULL,
  einCodFicha       VARCHAR(8)   NOT NULL,
  einNroFicha       SMALLINT     NOT NULL,
  einCodQuestao     SMALLINT     NOT NULL,
  einColunaResposta SMALLINT     NOT NULL DEFAULT 0,
  einTextoResposta1 VARCHAR(250) NULL,
  einTextoResposta2 VARCHAR(250) NULL,
  einTextoResposta3 VARCHAR(250) NULL,
  einTextoResposta4 VARCHAR(250) NULL,
  einTextoResposta5 VARCHAR(250) NULL,
  einTextoResposta6 VARCHAR(250) NULL,
  PRIMARY KEY (einCodEmpresa, einCodPessoa, einCodFicha, einNroFicha, einCodQuestao)
);

-- Work table of the tabulation report, one set of rows per workstation.
CREATE TABLE CRL_ENTRADM_TABIMP (
  etiNroEstacao          INT           NOT NULL,
  etiCodEmpresa          VARCHAR(10)   NOT NULL,
  etiCodRelatorio        VARCHAR(10)   NOT NULL,
  etiTipoQuebraRelatorio SMALLINT      NOT NULL DEFAULT 0,
  etiTipoQuebraLotacao   SMALLINT      NOT NULL DEFAULT 0,
  etiNroFilial           SMALLINT      NOT NULL DEFAULT 0,
  etiCodLotacao          VARCHAR(20)   NULL,
  etiCodPessoa           INT           NOT NULL DEFAULT 0,
  etiCompetencia         INT           NOT NULL DEFAULT 0,
  etiTipo                SMALLINT      NOT NULL DEFAULT 0,
  etiNroQuestao          SMALLINT      NOT NULL DEFAULT 0,
  etiNroColunaResp       SMALLINT      NOT NULL DEFAULT 0,
  etiCodQuestao          SMALLINT      NOT NULL DEFAULT 0,
  etiTituloColuna        VARCHAR(40)   NULL,
  etiFreqResposta        SMALLINT      NOT NULL DEFAULT 0,
  etiPercentual          DECIMAL(7,2)  NOT NULL DEFAULT 0,
  etiTotalRespostas      SMALLINT      NOT NULL DEFAULT 0,
  etiTextoResposta1      VARCHAR(250)  NULL,
  etiTextoResposta2      VARCHAR(250)  NULL,
  etiTextoResposta3      VARCHAR(250)  NULL,
  etiTextoResposta4      VARCHAR(250)  NULL,
  etiTextoResposta5      VARCHAR(250)  NULL,
  etiTextoResposta6      VARCHAR(250)  NULL,
  etiNroOrdem            SMALLINT      NOT NULL DEFAULT 0,
  KEY (etiNroEstacao)
);

-- Selections for dismissal (owned by the dismissal module). Read only by the admission
-- interview: the branch/lotação list of the tabulation and a pick list of the form print.
CREATE TABLE SELECAO_RESCISAO (
  rscIdSelecao    VARCHAR(20) NOT NULL,
  rscCodPessoa    INT         NOT NULL,
  rscDataRescisao DATE        NULL,
  PRIMARY KEY (rscIdSelecao, rscCodPessoa)
);

-- ---------------------------------------------------------------------------------------------
-- Résumé segments (f77CurriculoNovo and its edit forms; data classes o76CV*, o77CVIdiomasExt,
-- o77CVOrgaoClasse; both importers). One row per person (CodPessoa) and entry (NroSequencial);
-- the next NroSequencial is MAX + 1 per person, taken by the program. Long notes are kept in
-- 250-character slices (Observacao, Observacao1... / Descricao1...), joined back on reading.
-- Dates written with the text tag are VARCHAR ("yyyy", "mm/yyyy" or "dd/mm/yyyy").
-- ---------------------------------------------------------------------------------------------

-- School education (Formação Escolar). Situacao 1-4 = andamento; InstitPublicaPrivada 1 pública,
-- 2 privada; PeriodoMTN 1 manhã, 2 tarde, 3 noite; IdBolsa/IdAjFund 1 = yes; DtValidada 0/1;
-- SitValidade 0-3. GrupoCursos/CodCurso: CRL_GRUPO_FE / CRL_GRUPO_CURSO_FE.
CREATE TABLE CRL_FORMACAO_ESCOLAR (
  CodPessoa            INT          NOT NULL,
  NroSequencial        SMALLINT     NOT NULL,
  NomeCurso            VARCHAR(70)  NULL,
  CodNivelCurso        VARCHAR(10)  NULL,
  Entidade             VARCHAR(70)  NULL,
  Cidade               VARCHAR(30)  NULL,
  Estado               VARCHAR(2)   NULL,
  Pais                 VARCHAR(20)  NULL,
  DataInicio           VARCHAR(10)  NULL,
  DataTermino          VARCHAR(10)  NULL,
  Situacao             SMALLINT     NULL,
  Observacao           VARCHAR(255) NULL,
  GrauInstrucao        VARCHAR(10)  NULL,
  Enfase               VARCHAR(70)  NULL,
  Status               SMALLINT     NULL,
  Andamento            VARCHAR(10)  NULL,
  GrupoCursos          VARCHAR(10)  NULL,
  CodCurso             VARCHAR(10)  NULL,
  DataInterrupcao      VARCHAR(10)  NULL,
  TipoInstituicao      VARCHAR(10)  NULL,
  InstitPublicaPrivada SMALLINT     NULL,
  Periodo              VARCHAR(10)  NULL,
  PeriodoMTN           SMALLINT     NULL,
  IdBolsa              SMALLINT     NULL,
  PercBolsa            DECIMAL(5,2) NULL,
  IdAjFund             SMALLINT     NULL,
  PercAjFund           DECIMAL(5,2) NULL,
  FaseCurso            VARCHAR(10)  NULL,
  DtValidada           SMALLINT     NULL,
  SitValidade          SMALLINT     NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Courses (Cursos). Situacao 0 em andamento, 1 concluído, 2 abandonado; modTreiCap 0-3,
-- tpTreiCap 0-5, codTreiCap: TRCAEXSI; CodInstrutor1..3: TRN_INSTRUTOR.
CREATE TABLE CRL_CURSO (
  CodPessoa     INT          NOT NULL,
  NroSequencial SMALLINT     NOT NULL,
  DataInicio    VARCHAR(10)  NULL,
  DataTermino   VARCHAR(10)  NULL,
  Denominacao   VARCHAR(70)  NULL,
  CodArea       VARCHAR(10)  NULL,
  Entidade      VARCHAR(70)  NULL,
  Cidade        VARCHAR(30)  NULL,
  Estado        VARCHAR(2)   NULL,
  Pais          VARCHAR(20)  NULL,
  CargaHoraria  DECIMAL(7,2) NULL,
  Situacao      SMALLINT     NULL,
  Observacao    VARCHAR(250) NULL,
  Status        SMALLINT     NULL,
  codTreiCap    VARCHAR(10)  NULL,
  modTreiCap    SMALLINT     NULL,
  tpTreiCap     SMALLINT     NULL,
  Observacao1   VARCHAR(250) NULL,
  Observacao2   VARCHAR(250) NULL,
  Observacao3   VARCHAR(250) NULL,
  CodInstrutor1 VARCHAR(10)  NULL,
  CodInstrutor2 VARCHAR(10)  NULL,
  CodInstrutor3 VARCHAR(10)  NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Work experience (Experiências). Status 0 = portal entry pending approval, 1 = entered here.
CREATE TABLE CRL_EXPERIENCIA (
  CodPessoa      INT          NOT NULL,
  NroSequencial  SMALLINT     NOT NULL,
  CodArea        VARCHAR(10)  NULL,
  NomeEmpresa    VARCHAR(70)  NULL,
  NomeCargo      VARCHAR(70)  NULL,
  Cidade         VARCHAR(30)  NULL,
  Estado         VARCHAR(2)   NULL,
  Pais           VARCHAR(20)  NULL,
  DataAdmissao   DATE         NULL,
  DataSaida      DATE         NULL,
  CodMotivoSaida VARCHAR(10)  NULL,
  Observacao     VARCHAR(250) NULL,
  Status         SMALLINT     NULL,
  Observacao1    VARCHAR(250) NULL,
  Observacao2    VARCHAR(250) NULL,
  Observacao3    VARCHAR(250) NULL,
  Observacao4    VARCHAR(250) NULL,
  Observacao5    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Professional history (Histórico Profissional): the columns of CRL_EXPERIENCIA.
CREATE TABLE CST_CRL_HIST_PROFISSIONAL (
  CodPessoa      INT          NOT NULL,
  NroSequencial  SMALLINT     NOT NULL,
  CodArea        VARCHAR(10)  NULL,
  NomeEmpresa    VARCHAR(70)  NULL,
  NomeCargo      VARCHAR(70)  NULL,
  Cidade         VARCHAR(30)  NULL,
  Estado         VARCHAR(2)   NULL,
  Pais           VARCHAR(20)  NULL,
  DataAdmissao   DATE         NULL,
  DataSaida      DATE         NULL,
  CodMotivoSaida VARCHAR(10)  NULL,
  Observacao     VARCHAR(250) NULL,
  Status         SMALLINT     NULL,
  Observacao1    VARCHAR(250) NULL,
  Observacao2    VARCHAR(250) NULL,
  Observacao3    VARCHAR(250) NULL,
  Observacao4    VARCHAR(250) NULL,
  Observacao5    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- References (Referências).
CREATE TABLE CRL_REFERENCIA (
  CodPessoa      INT          NOT NULL,
  NroSequencial  SMALLINT     NOT NULL,
  NomeReferencia VARCHAR(70)  NULL,
  NomeCargo      VARCHAR(70)  NULL,
  Empresa        VARCHAR(70)  NULL,
  Telefone       VARCHAR(30)  NULL,
  Ramal          VARCHAR(30)  NULL,
  Observacao     VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Areas of interest (Áreas de Interesse). CodEmpresaCargo + CodCargo: CES_CARGO.
CREATE TABLE CRL_INTERESSE (
  CodPessoa       INT          NOT NULL,
  NroSequencial   SMALLINT     NOT NULL,
  CodArea         VARCHAR(10)  NULL,
  CargoInteresse  VARCHAR(70)  NULL,
  CodEmpresaCargo VARCHAR(10)  NULL,
  CodCargo        VARCHAR(10)  NULL,
  Observacao      VARCHAR(255) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Other experience (Outras Experiências).
CREATE TABLE CRL_OUTRA_EXPERIENCIA (
  CodPessoa     INT          NOT NULL,
  NroSequencial SMALLINT     NOT NULL,
  CodArea       VARCHAR(10)  NULL,
  Descricao1    VARCHAR(250) NULL,
  Descricao2    VARCHAR(250) NULL,
  Descricao3    VARCHAR(250) NULL,
  Descricao4    VARCHAR(250) NULL,
  Descricao5    VARCHAR(250) NULL,
  Descricao6    VARCHAR(250) NULL,
  Descricao7    VARCHAR(250) NULL,
  Descricao8    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Specific knowledge (Conhecimentos Específicos). CodTPConhen: TPCONHEN.
CREATE TABLE CRL_CONHEC_ESPECIF (
  CodPessoa     INT          NOT NULL,
  NroSequencial SMALLINT     NOT NULL,
  CodArea       VARCHAR(10)  NULL,
  CodTPConhen   VARCHAR(10)  NULL,
  Descricao1    VARCHAR(250) NULL,
  Descricao2    VARCHAR(250) NULL,
  Descricao3    VARCHAR(250) NULL,
  Descricao4    VARCHAR(250) NULL,
  Descricao5    VARCHAR(250) NULL,
  Descricao6    VARCHAR(250) NULL,
  Descricao7    VARCHAR(250) NULL,
  Descricao8    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Talks and publications (Divulgações e Palestras).
CREATE TABLE CST_DIVULGACOES_TEC (
  CodPessoa     INT          NOT NULL,
  NroSequencial SMALLINT     NOT NULL,
  Titulo        VARCHAR(70)  NULL,
  Status        SMALLINT     NULL,
  Descricao     VARCHAR(250) NULL,
  Descricao1    VARCHAR(250) NULL,
  Descricao2    VARCHAR(250) NULL,
  Descricao3    VARCHAR(250) NULL,
  Descricao4    VARCHAR(250) NULL,
  Descricao5    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Languages (Idiomas). Nivel: NVLIDIOM.
CREATE TABLE CST_IDIOMAS (
  CodPessoa     INT         NOT NULL,
  NroSequencial SMALLINT    NOT NULL,
  Nivel         VARCHAR(10) NULL,
  Idioma        VARCHAR(70) NULL,
  Status        SMALLINT    NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Languages, extended (CST0003). CodIdioma: IDIOMAS; Nivel 1 básico, 2 intermediário,
-- 3 fluente; Classificacao: CLASSIF.
CREATE TABLE CRL_IDIOMA (
  CodPessoa     INT          NOT NULL,
  NroSequencial SMALLINT     NOT NULL,
  CodIdioma     VARCHAR(10)  NULL,
  Nivel         SMALLINT     NULL,
  Certificacao  VARCHAR(50)  NULL,
  Pontuacao     INT          NULL,
  Classificacao VARCHAR(10)  NULL,
  DTExpiracao   DATE         NULL,
  Obs1          VARCHAR(250) NULL,
  Obs2          VARCHAR(250) NULL,
  Obs3          VARCHAR(250) NULL,
  Obs4          VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- Professional council registration (Órgãos de Classe, CST0003). CodOrgaoClasse: ORGCLASS;
-- Transferencia 0/1; Aprovacao 1 aprovado, 2 pendente, 3 retornado.
CREATE TABLE CRL_ORGAO_CLASSE (
  CodPessoa      INT          NOT NULL,
  NroSequencial  SMALLINT     NOT NULL,
  CodOrgaoClasse VARCHAR(10)  NULL,
  NomeConselho   VARCHAR(100) NULL,
  NroRegistro    VARCHAR(20)  NULL,
  DTEmissao      DATE         NULL,
  DTValidade     DATE         NULL,
  Estado         VARCHAR(2)   NULL,
  Transferencia  SMALLINT     NULL,
  EstTransfer    VARCHAR(2)   NULL,
  DTAtualizacao  DATE         NULL,
  Aprovacao      SMALLINT     NULL,
  Observacao1    VARCHAR(250) NULL,
  Observacao2    VARCHAR(250) NULL,
  Observacao3    VARCHAR(250) NULL,
  Observacao4    VARCHAR(250) NULL,
  PRIMARY KEY (CodPessoa, NroSequencial)
);

-- History of a person's profile factors (CST0049, o76CVPerfilHist). HoraRegistro 'hh:mm:ss';
-- CodUsuario/CodAvaliador: SIS_USUARIO.Codigo. The insert writes a blank DataRegistro as NULL,
-- so the key is a unique key (a primary key cannot hold NULL).
CREATE TABLE CRL_HISTORICO_PESSOA_PERFIL (
  CodPessoa     INT          NOT NULL,
  CodGrupoFator VARCHAR(10)  NOT NULL,
  CodFator      VARCHAR(10)  NOT NULL,
  OrdemGrau     SMALLINT     NOT NULL,
  DataRegistro  DATE         NULL,
  HoraRegistro  VARCHAR(8)   NOT NULL,
  Observacao1   VARCHAR(250) NULL,
  Observacao2   VARCHAR(250) NULL,
  Observacao3   VARCHAR(250) NULL,
  Observacao4   VARCHAR(250) NULL,
  CodUsuario    VARCHAR(20)  NULL,
  CodAvaliador  VARCHAR(20)  NULL,
  UNIQUE KEY (CodPessoa, CodGrupoFator, CodFator, OrdemGrau, DataRegistro, HoraRegistro)
);

-- Training instructors of a company (pick list of f77CursoEdita, oModObj.CR_f77GetNomeInstrutor).
CREATE TABLE TRN_INSTRUTOR (
  itrCodEmpresa   VARCHAR(10) NOT NULL,
  itrCodInstrutor VARCHAR(10) NOT NULL,
  itrNome         VARCHAR(70) NOT NULL,
  PRIMARY KEY (itrCodEmpresa, itrCodInstrutor)
);

-- ---------------------------------------------------------------------------------------------
-- Scheduling (CST0049): kinds of appointment per company branch, and a person's appointments
-- (o76CstTpAgend, o76CstHistAgend).
-- ---------------------------------------------------------------------------------------------
-- Status 1 = disabled. Endereco1/2: one 500-character text in two slices. NroMaxAgDia/Hora:
-- limits per day/hour; AcaoAgMax* 0 = warn and allow, otherwise refuse.
CREATE TABLE CST_TIPO_AGENDAMENTO (
  CodEmpresa    VARCHAR(10)  NOT NULL,
  NroFilial     SMALLINT     NOT NULL,
  Codigo        VARCHAR(10)  NOT NULL,
  Denominacao   VARCHAR(70)  NULL,
  Status        SMALLINT     NULL,
  Endereco1     VARCHAR(250) NULL,
  Endereco2     VARCHAR(250) NULL,
  NroMaxAgDia   SMALLINT     NULL,
  AcaoAgMaxDia  SMALLINT     NULL,
  NroMaxAgHora  SMALLINT     NULL,
  AcaoAgMaxHora SMALLINT     NULL,
  PRIMARY KEY (CodEmpresa, NroFilial, Codigo)
);

-- Appointments. HoraRegistro 'hhmm'. The insert writes a blank DataRegistro as NULL, so the key
-- is a unique key.
CREATE TABLE CST_HIST_AGENDAMENTO (
  CodPessoa      INT          NOT NULL,
  CodEmpresa     VARCHAR(10)  NOT NULL,
  NroFilial      SMALLINT     NOT NULL,
  CodAgendamento VARCHAR(10)  NOT NULL,
  DataRegistro   DATE         NULL,
  HoraRegistro   VARCHAR(4)   NOT NULL,
  Observacao1    VARCHAR(250) NULL,
  Observacao2    VARCHAR(250) NULL,
  Observacao3    VARCHAR(250) NULL,
  Observacao4    VARCHAR(250) NULL,
  CodUsuario     VARCHAR(20)  NULL,
  UNIQUE KEY (CodPessoa, CodEmpresa, NroFilial, CodAgendamento, DataRegistro, HoraRegistro)
);

-- ---------------------------------------------------------------------------------------------
-- Catalogs: groups of school courses (o76CVGrpFormEscolar, o76CVGrpCrForEscolar), mapping of
-- external job codes (o76CVCargoSelecao), and tables of other modules read by pick lists.
-- ---------------------------------------------------------------------------------------------
-- Groups of school courses. gcfCodNivel: NIVELCUR. (gcgReserva is spelt so by the code.)
CREATE TABLE CRL_GRUPO_FE (
  gcfCodGrupo    VARCHAR(10) NOT NULL PRIMARY KEY,
  gcfDenominacao VARCHAR(70) NULL,
  gcgReserva     VARCHAR(50) NULL,
  gcfCodNivel    VARCHAR(10) NULL
);

-- School courses of a group (institution, address, contact). cfeInstitPublicaPrivada 1 pública,
-- 2 privada; cfeGrauInstrucao: GRAUINST.
CREATE TABLE CRL_GRUPO_CURSO_FE (
  cfeCodGrupoFE           VARCHAR(10)  NOT NULL,
  cfeCodCursoFE           VARCHAR(10)  NOT NULL,
  cfeNomeCurso            VARCHAR(70)  NULL,
  cfeEnfase               VARCHAR(70)  NULL,
  cfeGrauInstrucao        VARCHAR(10)  NULL,
  cfeEntidade             VARCHAR(70)  NULL,
  cfeEndRua               VARCHAR(70)  NULL,
  cfeEndNumero            VARCHAR(10)  NULL,
  cfeEndComplem           VARCHAR(20)  NULL,
  cfeEndBairro            VARCHAR(50)  NULL,
  cfeEndCidade            VARCHAR(50)  NULL,
  cfeEndEstado            VARCHAR(2)   NULL,
  cfeEndCEP               VARCHAR(10)  NULL,
  cfeTelefone             VARCHAR(20)  NULL,
  cfeEmail                VARCHAR(128) NULL,
  cfePais                 VARCHAR(50)  NULL,
  cfeInstitPublicaPrivada SMALLINT     NULL,
  cfeTipoInstituicao      VARCHAR(10)  NULL,
  cfeObservacao1          VARCHAR(250) NULL,
  cfeObservacao2          VARCHAR(250) NULL,
  cfeObservacao3          VARCHAR(250) NULL,
  cfeObservacao4          VARCHAR(250) NULL,
  PRIMARY KEY (cfeCodGrupoFE, cfeCodCursoFE)
);

-- External (web) job code -> internal job CodEmpresa + CodCargo of CES_CARGO (plain SQL).
CREATE TABLE RES_CARGO_SELECAO (
  CodCargoSelecao VARCHAR(10) NOT NULL PRIMARY KEY,
  Denominacao     VARCHAR(70) NULL,
  CodEmpresa      VARCHAR(10) NULL,
  CodCargo        VARCHAR(10) NULL
);

-- Jobs of a company (owned by the jobs module). Habilitado 0 = active. CodCargo may be numeric
-- text (ordered by its value).
CREATE TABLE CES_CARGO (
  CodEmpresa  VARCHAR(10) NOT NULL,
  CodCargo    VARCHAR(10) NOT NULL,
  Denominacao VARCHAR(70) NOT NULL,
  Habilitado  SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (CodEmpresa, CodCargo)
);

-- Physical areas of a company (pick list of the schooling statistics).
CREATE TABLE CAD_AREA (
  CodEmpresa  VARCHAR(10) NOT NULL,
  CodArea     VARCHAR(10) NOT NULL,
  Denominacao VARCHAR(70) NOT NULL,
  PRIMARY KEY (CodEmpresa, CodArea)
);

-- Lotações of each physical area (read only by a report formula: {CAD_AREA_LOTACAO.CodArea}).
CREATE TABLE CAD_AREA_LOTACAO (
  CodEmpresa VARCHAR(10) NOT NULL,
  CodArea    VARCHAR(10) NOT NULL,
  CodLotacao VARCHAR(20) NOT NULL,
  PRIMARY KEY (CodEmpresa, CodArea, CodLotacao)
);

-- ---------------------------------------------------------------------------------------------
-- Selection processes (owned by the recruitment module): pick list of the TXT import, and the
-- candidates it adds to the chosen process. cnpStatus 0 = entered.
-- ---------------------------------------------------------------------------------------------
CREATE TABLE RES_PROC_SELETIVO (
  pslCodProcSeletivo VARCHAR(10) NOT NULL PRIMARY KEY,
  pslDenominacao     VARCHAR(70) NOT NULL,
  pslDataInicio      DATE        NULL,
  pslCodEmpresa      VARCHAR(10) NOT NULL
);

CREATE TABLE RES_PROC_CANDIDATO (
  cnpCodPessoa   INT         NOT NULL,
  cnpCodProcesso VARCHAR(10) NOT NULL,
  cnpStatus      INT         NOT NULL DEFAULT 0,
  PRIMARY KEY (cnpCodPessoa, cnpCodProcesso)
);

INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Nivel, NomeNivel, PrivilegioNivel, Situacao)
VALUES ('ADMIN', 'Administrador', SHA2('admin', 256), 0, 'Administrador', 'SSSS', 0);
INSERT INTO EMPRESA (CodEmpresa, NomeEmpresa) VALUES ('01', 'Empresa Teste');
