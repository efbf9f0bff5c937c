-- Import source database of "Importação > Importa Currículos > Banco Access" (o76CVImporta,
-- reached through the ODBC DSN chosen in f76Login: DSN CURRIC_ORIGEM). Not part of the Curric
-- database: db/start.sh loads it, empty, into database curric_origem. Tables and columns as
-- o76CVImporta reads them; the source segment tables share the names of Curric's own segment
-- tables but have other columns. Every table is keyed by the
-- person's CPF (NroCPFPessoa), text as typed in the source.

-- Personal data: name, address and contacts. One row per CPF; counted to size the run.
CREATE TABLE CRL_DADOS_PESSOAIS (
  NroCPFPessoa    VARCHAR(20)  NOT NULL PRIMARY KEY,
  NomeExtenso     VARCHAR(70)  NOT NULL,
  NomeReduzido    VARCHAR(40)  NULL,
  EndRua          VARCHAR(70)  NULL,
  EndNumero       VARCHAR(10)  NULL,
  EndComplem      VARCHAR(30)  NULL,
  EndBairro       VARCHAR(50)  NULL,
  EndCidade       VARCHAR(50)  NULL,
  EndEstado       VARCHAR(2)   NULL,
  EndCEP          VARCHAR(10)  NULL,
  Email           VARCHAR(128) NULL,
  Fax             VARCHAR(20)  NULL,
  Localizacao     VARCHAR(70)  NULL,
  Telefone        VARCHAR(20)  NULL,
  TelCelular      VARCHAR(20)  NULL,
  TelComercial    VARCHAR(20)  NULL,
  TelCelularExtra VARCHAR(20)  NULL,
  Ramal           VARCHAR(10)  NULL
);

-- Natural-person data (documents, parents, physical data). Flags 0/1.
CREATE TABLE CRL_PESSOA_FISICA (
  NroCPFPessoa          VARCHAR(20)  NOT NULL PRIMARY KEY,
  NomeMae               VARCHAR(70)  NULL,
  ProfissaoMae          VARCHAR(50)  NULL,
  NacionalidadeMae      VARCHAR(10)  NULL,
  NomePai               VARCHAR(70)  NULL,
  ProfissaoPai          VARCHAR(50)  NULL,
  NacionalidadePai      VARCHAR(10)  NULL,
  DataNascimento        DATE         NULL,
  EstadoNascimento      VARCHAR(2)   NULL,
  LocalNascimento       VARCHAR(50)  NULL,
  Sexo                  VARCHAR(1)   NULL,
  EstadoCivil           VARCHAR(10)  NULL,
  Nacionalidade         VARCHAR(10)  NULL,
  DINumero              VARCHAR(20)  NULL,
  DIDataEmissao         DATE         NULL,
  DIOrgaoEmissor        VARCHAR(20)  NULL,
  DIEstado              VARCHAR(2)   NULL,
  Profissao             VARCHAR(50)  NULL,
  ProfisNomeConselho    VARCHAR(100) NULL,
  ProfisRegiaoConselho  VARCHAR(10)  NULL,
  ProfisSiglaConselho   VARCHAR(10)  NULL,
  NroRegProfis          VARCHAR(20)  NULL,
  PISNumeroDigito       VARCHAR(20)  NULL,
  PISDataCadastramento  DATE         NULL,
  PISCodBanco           VARCHAR(10)  NULL,
  PISDescrBanco         VARCHAR(50)  NULL,
  CTPSNumero            VARCHAR(20)  NULL,
  CTPSSerie             VARCHAR(10)  NULL,
  CTPSDtEmissao         DATE         NULL,
  CTPSEstado            VARCHAR(2)   NULL,
  GrauInstrucao         VARCHAR(10)  NULL,
  CNHNumero             VARCHAR(20)  NULL,
  CNHCategoria          VARCHAR(5)   NULL,
  CNHDtVencimento       DATE         NULL,
  TpFtrSangue           VARCHAR(5)   NULL,
  Doador                SMALLINT     NULL,
  DataUltimaDoacao      DATE         NULL,
  EstrangCartNro        VARCHAR(20)  NULL,
  EstrangRENro          VARCHAR(20)  NULL,
  Naturalizado          SMALLINT     NULL,
  DecretoNaturalizacao  VARCHAR(30)  NULL,
  TipoDeVisto           SMALLINT     NULL,
  DataVenctoVisto       DATE         NULL,
  DataVenctoCTPS        DATE         NULL,
  DataVenctoDI          DATE         NULL,
  CasadoBrasileiro      SMALLINT     NULL,
  DataChegada           DATE         NULL,
  FisAltura             DECIMAL(5,2) NULL,
  FisPeso               DECIMAL(6,2) NULL,
  FisCorCabelo          VARCHAR(20)  NULL,
  FisCorOlhos           VARCHAR(20)  NULL,
  Manequim              SMALLINT     NULL,
  NumeroCalcado         DECIMAL(4,1) NULL,
  DeficFisico           SMALLINT     NULL
);

-- Candidate data. CodCargoPretendido/Alternativo: external job codes (RES_CARGO_SELECAO).
CREATE TABLE CRL_PESSOA_CANDIDATO (
  NroCPFPessoa        VARCHAR(20)   NOT NULL PRIMARY KEY,
  CodCargoPretendido  VARCHAR(10)   NULL,
  CodCargoAlternativo VARCHAR(10)   NULL,
  RemMinPretend       DECIMAL(15,2) NULL,
  RemMaxPretend       DECIMAL(15,2) NULL,
  Empregado           SMALLINT      NULL,
  DisponivelViagem    SMALLINT      NULL,
  TransfCidade        SMALLINT      NULL,
  TransfEstado        SMALLINT      NULL,
  TransfPais          SMALLINT      NULL
);

-- School education. DataInicio/DataTerminoPrevisto: text dates.
CREATE TABLE CRL_FORMACAO_ESCOLAR (
  NroCPFPessoa        VARCHAR(20)  NOT NULL,
  DenominCurso        VARCHAR(70)  NULL,
  CodNivelCurso       VARCHAR(10)  NULL,
  Entidade            VARCHAR(70)  NULL,
  Cidade              VARCHAR(30)  NULL,
  Estado              VARCHAR(2)   NULL,
  Pais                VARCHAR(20)  NULL,
  DataInicio          VARCHAR(10)  NULL,
  DataTerminoPrevisto VARCHAR(10)  NULL,
  Situacao            SMALLINT     NULL,
  Observacao          VARCHAR(255) NULL,
  GrauInstrucao       VARCHAR(10)  NULL,
  Enfase              VARCHAR(70)  NULL,
  KEY (NroCPFPessoa)
);

-- Courses. DataDeInicio/DataTermino: text dates.
CREATE TABLE CRL_CURSO (
  NroCPFPessoa VARCHAR(20)  NOT NULL,
  DataDeInicio VARCHAR(10)  NULL,
  DataTermino  VARCHAR(10)  NULL,
  DenominCurso VARCHAR(70)  NULL,
  CodArea      VARCHAR(10)  NULL,
  Entidade     VARCHAR(70)  NULL,
  Cidade       VARCHAR(30)  NULL,
  Estado       VARCHAR(2)   NULL,
  Pais         VARCHAR(20)  NULL,
  CargaHoraria INT          NULL,
  Situacao     SMALLINT     NULL,
  Observacao   VARCHAR(250) NULL,
  KEY (NroCPFPessoa)
);

-- Work experience.
CREATE TABLE CRL_EXPERIENCIA (
  NroCPFPessoa     VARCHAR(20)  NOT NULL,
  CodArea          VARCHAR(10)  NULL,
  NomeEmpresa      VARCHAR(70)  NULL,
  DenominacaoCargo VARCHAR(70)  NULL,
  Cidade           VARCHAR(30)  NULL,
  Estado           VARCHAR(2)   NULL,
  Pais             VARCHAR(20)  NULL,
  DataAdmissao     DATE         NULL,
  DataSaida        DATE         NULL,
  MotivoSaida      VARCHAR(10)  NULL,
  Observacao       VARCHAR(250) NULL,
  KEY (NroCPFPessoa)
);

-- References.
CREATE TABLE CRL_REFERENCIA (
  NroCPFPessoa      VARCHAR(20)  NOT NULL,
  PessoaReferencia  VARCHAR(70)  NULL,
  CargoReferencia   VARCHAR(70)  NULL,
  EmpresaReferencia VARCHAR(70)  NULL,
  Telefone          VARCHAR(30)  NULL,
  Ramal             VARCHAR(30)  NULL,
  Observacao        VARCHAR(250) NULL,
  KEY (NroCPFPessoa)
);

-- Areas of interest.
CREATE TABLE CRL_INTERESSE (
  NroCPFPessoa     VARCHAR(20)  NOT NULL,
  CodAreaInteresse VARCHAR(10)  NULL,
  CargoDeInteresse VARCHAR(70)  NULL,
  Observacao       VARCHAR(255) NULL,
  KEY (NroCPFPessoa)
);
