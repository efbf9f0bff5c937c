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

INSERT INTO SIS_USUARIO (Codigo, Nome, Senha, Nivel, NomeNivel, PrivilegioNivel, Situacao)
VALUES ('ADMIN', 'Administrador', SHA2('admin', 256), 0, 'Administrador', 'SSSS', 0);
INSERT INTO EMPRESA (CodEmpresa, NomeEmpresa) VALUES ('01', 'Empresa Teste');
