-- AdmAvc database schema (MariaDB): every table and column the program's own SQL reads or writes.
-- Plainest working form: only the columns the code touches; PRIMARY KEY = the key of the lookups,
-- updates and deletes. Table names in upper case as the code writes them (the server runs with
-- lower_case_table_names=1). Column ORDER matters for the four tables the code inserts into
-- without a column list (CES_QL_CONTROLE, CES_QL_PARAMETRO, CES_QL_PLANEJADO, CES_QL_EXISTENTE).
-- Company codes VARCHAR(10); NroFilial SMALLINT; Competencia INT yyyymm; money DECIMAL(18,2);
-- percentage multipliers DECIMAL(12,6); flags SMALLINT; dates DATE.
-- The stand-ins' own tables (privileges, audit, companies list, grades, customizations,
-- messages) are in stubs/CR/*.sql.

-- ===================== Staffing plan (QL = quadro de lotacao) =====================

CREATE TABLE CES_QL_CONTROLE (            -- positional INSERT: CodEmpresa, Exercicio, Situacao
  CodEmpresa  VARCHAR(10) NOT NULL,
  Exercicio   SMALLINT    NOT NULL,
  Situacao    SMALLINT,
  PRIMARY KEY (CodEmpresa, Exercicio)
);

CREATE TABLE CES_QL_PARAMETRO (           -- positional INSERT, this exact order
  CodEmpresa          VARCHAR(10) NOT NULL,
  OrigemOrcamento     SMALLINT,           -- 0/1/2 (2 = charges from composition tables)
  PercEncargos        DECIMAL(12,6),
  CalculoValor        SMALLINT,           -- 1 = staff average, else salary table
  CargaHorariaAjuste  DECIMAL(10,2),      -- hours factor, default 220 in code
  PRIMARY KEY (CodEmpresa)
);

CREATE TABLE CES_QL_PLANEJADO (           -- positional INSERT, this exact order
  Competencia        INT          NOT NULL,
  CodEmpresa         VARCHAR(10)  NOT NULL,
  NroFilial          SMALLINT     NOT NULL,
  CodEmpresaLotacao  VARCHAR(10)  NOT NULL,
  CodLotacao         VARCHAR(30)  NOT NULL,
  TipoPessoa         VARCHAR(5)   NOT NULL,
  CodEmpresaCargo    VARCHAR(10)  NOT NULL,
  CodCargo           VARCHAR(10)  NOT NULL,
  Quantidade         INT,
  Remuneracao        DECIMAL(18,2),
  Encargos           DECIMAL(18,2),
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo)
);

CREATE TABLE CES_QL_EXISTENTE (           -- positional INSERT, this exact order
  Competencia        INT          NOT NULL,
  CodEmpresa         VARCHAR(10)  NOT NULL,
  NroFilial          SMALLINT     NOT NULL,
  CodEmpresaLotacao  VARCHAR(10)  NOT NULL,
  CodLotacao         VARCHAR(30)  NOT NULL,
  TipoPessoa         VARCHAR(5)   NOT NULL,
  CodEmpresaCargo    VARCHAR(10)  NOT NULL,
  CodCargo           VARCHAR(10)  NOT NULL,
  Quantidade         INT,
  Remuneracao        DECIMAL(18,2),
  Encargos           DECIMAL(18,2),
  Admissoes          INT,
  Desligamentos      INT,
  Afastamentos       INT,
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo)
);

CREATE TABLE CES_QL_TEMPORARIO (          -- work table; each pass inserts only half the value columns
  Competencia        INT          NOT NULL,
  CodEmpresa         VARCHAR(10)  NOT NULL,
  NroFilial          SMALLINT     NOT NULL,
  CodEmpresaLotacao  VARCHAR(10)  NOT NULL,
  CodLotacao         VARCHAR(30)  NOT NULL,
  TipoPessoa         VARCHAR(5)   NOT NULL,
  CodEmpresaCargo    VARCHAR(10)  NOT NULL,
  CodCargo           VARCHAR(10)  NOT NULL,
  Quantidade         INT           DEFAULT 0,
  Remuneracao        DECIMAL(18,2) DEFAULT 0,
  Encargos           DECIMAL(18,2) DEFAULT 0,
  Admissoes          INT           DEFAULT 0,
  Desligamentos      INT           DEFAULT 0,
  Afastamentos       INT           DEFAULT 0,
  QuantPlanejada     INT           DEFAULT 0,
  RemunPlanejada     DECIMAL(18,2) DEFAULT 0,
  EncargosPlanejados DECIMAL(18,2) DEFAULT 0,
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo)
);

-- Charge breakdown per staffing row; written by D_DES.pGravaEncargosDet (lookup key = 8 + CodEncargo).
CREATE TABLE CES_QL_PLANEJADO_DET_ENC (
  Competencia        INT          NOT NULL,
  CodEmpresa         VARCHAR(10)  NOT NULL,
  NroFilial          SMALLINT     NOT NULL,
  CodEmpresaLotacao  VARCHAR(10)  NOT NULL,
  CodLotacao         VARCHAR(30)  NOT NULL,
  TipoPessoa         VARCHAR(5)   NOT NULL,
  CodEmpresaCargo    VARCHAR(10)  NOT NULL,
  CodCargo           VARCHAR(10)  NOT NULL,
  CodEncargo         VARCHAR(10)  NOT NULL,
  Origem             SMALLINT,                -- 0 (pGravaEncargosDet) or 1/2/3 (dead code)
  ValorEncargo       DECIMAL(18,2) DEFAULT 0,
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo, CodEncargo)
);

CREATE TABLE CES_QL_EXISTENTE_DET_ENC (
  Competencia        INT          NOT NULL,
  CodEmpresa         VARCHAR(10)  NOT NULL,
  NroFilial          SMALLINT     NOT NULL,
  CodEmpresaLotacao  VARCHAR(10)  NOT NULL,
  CodLotacao         VARCHAR(30)  NOT NULL,
  TipoPessoa         VARCHAR(5)   NOT NULL,
  CodEmpresaCargo    VARCHAR(10)  NOT NULL,
  CodCargo           VARCHAR(10)  NOT NULL,
  CodEncargo         VARCHAR(10)  NOT NULL,
  Origem             SMALLINT,
  ValorEncargo       DECIMAL(18,2) DEFAULT 0,
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo, CodEncargo)
);

CREATE TABLE CES_QL_TEMPORARIO_DET_ENC (  -- ValorEncargo presence is checked at menu open ("update 666")
  Competencia            INT          NOT NULL,
  CodEmpresa             VARCHAR(10)  NOT NULL,
  NroFilial              SMALLINT     NOT NULL,
  CodEmpresaLotacao      VARCHAR(10)  NOT NULL,
  CodLotacao             VARCHAR(30)  NOT NULL,
  TipoPessoa             VARCHAR(5)   NOT NULL,
  CodEmpresaCargo        VARCHAR(10)  NOT NULL,
  CodCargo               VARCHAR(10)  NOT NULL,
  CodEncargo             VARCHAR(10)  NOT NULL,
  Origem                 SMALLINT,
  ValorEncargo           DECIMAL(18,2) DEFAULT 0,   -- insert may omit it
  ValorEncargoPlanejados DECIMAL(18,2) DEFAULT 0,   -- insert may omit it
  PRIMARY KEY (Competencia, CodEmpresa, NroFilial, CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo, CodCargo, CodEncargo)
);

-- Charge composition (percentage multiplier and/or fixed value) at three levels.
CREATE TABLE CES_QL_ENCARGOS (
  CodEmpresa   VARCHAR(10) NOT NULL,
  TipoPessoa   VARCHAR(5)  NOT NULL,
  CodEncargo   VARCHAR(10) NOT NULL,
  PercEncargo  DECIMAL(12,6),
  VlrEncargo1  DECIMAL(18,2),
  VlrEncargo2  DECIMAL(18,2),
  VlrEncargo3  DECIMAL(18,2),
  PRIMARY KEY (CodEmpresa, TipoPessoa, CodEncargo)
);

CREATE TABLE CES_QL_LOTAC_ENCARGO (
  CodEmpresa   VARCHAR(10) NOT NULL,       -- company of the lotacao (P_EmpLotac)
  CodLotacao   VARCHAR(30) NOT NULL,
  CodEncargo   VARCHAR(10) NOT NULL,
  PercEncargo  DECIMAL(12,6),
  VlrEncargo1  DECIMAL(18,2),
  PRIMARY KEY (CodEmpresa, CodLotacao, CodEncargo)
);

CREATE TABLE CES_QL_FILIAL_ENCARGO (
  CodEmpresa   VARCHAR(10) NOT NULL,
  NroFilial    SMALLINT    NOT NULL,
  CodEncargo   VARCHAR(10) NOT NULL,
  PercEncargo  DECIMAL(12,6),
  VlrEncargo1  DECIMAL(18,2),
  PRIMARY KEY (CodEmpresa, NroFilial, CodEncargo)
);

-- ===================== Vacancies (quadro de vagas) =====================

CREATE TABLE CES_QL_VAGA (
  CodEmpresa           VARCHAR(10)  NOT NULL,
  NroVaga              INT          NOT NULL,   -- next = MAX(NroVaga)+1 per company
  CodEmpLotacao        VARCHAR(10),
  CodLotacao           VARCHAR(30),
  TipoPessoa           VARCHAR(5),
  CodEmpCargo          VARCHAR(10),
  CodCargo             VARCHAR(10),
  NroFilial            SMALLINT,
  CompetenciaCriacao   INT,
  DataCriacao          DATE,
  Descricao1Vaga       VARCHAR(250),            -- UI text max 980 over 4 columns
  Descricao2Vaga       VARCHAR(250),
  Descricao3Vaga       VARCHAR(250),
  Descricao4Vaga       VARCHAR(250),
  Observacao1          VARCHAR(250),
  Observacao2          VARCHAR(250),
  Observacao3          VARCHAR(250),
  Observacao4          VARCHAR(250),
  Desabilitada         SMALLINT,                -- 0/1
  CompetDesabilitacao  INT,                     -- 0 = not disabled
  DataDesabilitacao    DATE,
  Situacao             SMALLINT,                -- crEnumSituacaoVaga
  DataAprovacao        DATE,
  CodAprovador         INT,                     -- CodPessoa
  Ocupada              SMALLINT,                -- crEnumOcupacaoVaga (0 = free)
  CodRequisitante      INT,                     -- CodPessoa
  PRIMARY KEY (CodEmpresa, NroVaga)
);

CREATE TABLE CES_QL_VAGA_OCUPACAO (
  CodEmpresa    VARCHAR(10) NOT NULL,
  NroVaga       INT         NOT NULL,
  Competencia   INT         NOT NULL,
  CodPessoa     INT         NOT NULL,
  DataOcupacao  DATE,
  PRIMARY KEY (CodEmpresa, NroVaga, Competencia, CodPessoa)
);

-- ===================== Positions (cargos) and descriptions =====================

CREATE TABLE CES_CARGO (
  CodEmpresa   VARCHAR(10) NOT NULL,
  CodCargo     VARCHAR(10) NOT NULL,          -- text; may be numeric (ordered by CAST(.. AS int))
  Denominacao  VARCHAR(80),
  Habilitado   SMALLINT,                      -- 0 or NULL = enabled
  CodCBO       VARCHAR(10),                   -- occupation code (o76CadCargos)
  PRIMARY KEY (CodEmpresa, CodCargo)
);

CREATE TABLE CES_CARGO_DESCRICAO (          -- direct SQL (no translator)
  CodEmpresa     VARCHAR(10) NOT NULL,
  CodCargo       VARCHAR(10) NOT NULL,
  DataDescricao  DATE,
  DescrSumaria   VARCHAR(250),                -- summary text split in 250-char pieces
  Pontuacao      SMALLINT,
  GrupoFatores   VARCHAR(10),                 -- a CodGrupoFator
  DescrSumaria1  VARCHAR(250),
  DescrSumaria2  VARCHAR(250),
  DescrSumaria3  VARCHAR(250),
  DescrRequis1   VARCHAR(250),
  DescrRequis2   VARCHAR(250),
  DescrRequis3   VARCHAR(250),
  DescrRequis4   VARCHAR(250),
  DescrSumaria4  VARCHAR(250),                -- optional (probed with SELECT col FROM table)
  DescrSumaria5  VARCHAR(250),
  DescrSumaria6  VARCHAR(250),
  Papel          VARCHAR(80),                 -- optional (probed)
  PRIMARY KEY (CodEmpresa, CodCargo)
);

CREATE TABLE CES_CARGO_DESCR_DET (          -- detailed text in 250-char segments, 1..n
  CodEmpresa     VARCHAR(10)  NOT NULL,
  CodCargo       VARCHAR(10)  NOT NULL,
  NroSegmento    INT          NOT NULL,
  TextoSegmento  VARCHAR(250),
  PRIMARY KEY (CodEmpresa, CodCargo, NroSegmento)
);

CREATE TABLE CES_LOTACAO_LOCAL (            -- direct SQL; local description text per cargo+lotacao
  cllCodEmpresa       VARCHAR(10) NOT NULL,
  cllNroFilial        SMALLINT    NOT NULL,
  cllCodLotacao       VARCHAR(30) NOT NULL,
  cllCodCargo         VARCHAR(10) NOT NULL,
  cllDescricaoLocal1  VARCHAR(250),
  cllDescricaoLocal2  VARCHAR(250),
  cllDescricaoLocal3  VARCHAR(250),
  cllDescricaoLocal4  VARCHAR(250),
  cllDescricaoLocal5  VARCHAR(250),
  cllDescricaoLocal6  VARCHAR(250),
  cllDescricaoLocal7  VARCHAR(250),
  cllDescricaoLocal8  VARCHAR(250),
  cllDescricaoLocal9  VARCHAR(250),
  PRIMARY KEY (cllCodEmpresa, cllNroFilial, cllCodLotacao, cllCodCargo)
);

CREATE TABLE CES_GRUPO_ATIV_COMPET (
  CodEmpresa     VARCHAR(10) NOT NULL,
  CodGrupo       VARCHAR(10) NOT NULL,
  CodGrupoFator  VARCHAR(10) NOT NULL,
  CodFator       VARCHAR(10) NOT NULL,
  OrdemGrau      SMALLINT,
  PRIMARY KEY (CodEmpresa, CodGrupo, CodGrupoFator, CodFator)
);

CREATE TABLE CES_GRUPO_ATIVIDADE (          -- activity groups (o76Grupos; pick list)
  CodEmpresa   VARCHAR(10) NOT NULL,
  CodGrupo     VARCHAR(10) NOT NULL,
  Denominacao  VARCHAR(80),
  PRIMARY KEY (CodEmpresa, CodGrupo)
);

CREATE TABLE CAD_GRUPO_FATOR (              -- pick list only
  CodGrupoFator     VARCHAR(10) NOT NULL,
  DenominacaoGrupo  VARCHAR(80),
  PRIMARY KEY (CodGrupoFator)
);

CREATE TABLE CAD_FATOR (
  CodGrupoFator     VARCHAR(10) NOT NULL,
  CodFator          VARCHAR(10) NOT NULL,
  DenominacaoFator  VARCHAR(80),
  PRIMARY KEY (CodGrupoFator, CodFator)
);

CREATE TABLE CES_CARGO_REQUISITO (          -- requirements of a job (o76CargoRequisitos)
  CodEmpresa     VARCHAR(10) NOT NULL,
  CodCargo       VARCHAR(10) NOT NULL,
  CodGrupoFator  VARCHAR(10) NOT NULL,
  CodFator       VARCHAR(10) NOT NULL,
  NroGrau        SMALLINT    NOT NULL,
  PesoFator      DECIMAL(9,2),                -- weight, percent
  NroPontosGrau  DECIMAL(9,2),
  Exigivel       SMALLINT,                    -- 1 = required
  GapAceito      DECIMAL(9,2),
  PRIMARY KEY (CodEmpresa, CodCargo, CodGrupoFator, CodFator, NroGrau)
);

CREATE TABLE CES_HABIL_CARGO (              -- skill/knowledge codes linked to a job (o76HabilPorCargo)
  CodEmpresa            VARCHAR(10) NOT NULL,
  CodCargo              VARCHAR(10) NOT NULL,
  CodHabilConhecimento  VARCHAR(10) NOT NULL, -- a factor code
  Origem                SMALLINT,             -- 1 = from a job requirement
  PRIMARY KEY (CodEmpresa, CodCargo, CodHabilConhecimento)
);

CREATE TABLE CES_HABILIDADE (               -- skill catalogue (o76Habilidade)
  CodAssunto        VARCHAR(10) NOT NULL,     -- 'HABILID'
  CodDetAssunto     VARCHAR(10) NOT NULL,     -- a factor code
  Denominacao       VARCHAR(80),
  CodNivel          VARCHAR(10),
  Origem            SMALLINT,
  CodGrupoFator     VARCHAR(10),
  DenominacaoGrupo  VARCHAR(80),
  PRIMARY KEY (CodAssunto, CodDetAssunto)
);

CREATE TABLE CES_CONHECIMENTO (             -- knowledge texts of a job, 3 kinds, 250-char pieces (o77CES_CONHECIMENTO)
  CodEmpresa        VARCHAR(10)  NOT NULL,
  CodCargo          VARCHAR(10)  NOT NULL,
  TipoConhecimento  SMALLINT     NOT NULL,    -- 1..3
  NroSequencia      INT          NOT NULL,    -- 1..n
  TextoSequencia    VARCHAR(250),
  PRIMARY KEY (CodEmpresa, CodCargo, TipoConhecimento, NroSequencia)
);

CREATE TABLE CES_DISTRIB_SALARIAL (         -- per-user work table for salary distribution
  IdentUsuario  VARCHAR(30) NOT NULL,         -- HSIS.UsrNome
  CodEmpresa    VARCHAR(10) NOT NULL,
  Ordem         INT         NOT NULL,         -- 1..n per run
  Valor         DECIMAL(18,2),
  PRIMARY KEY (IdentUsuario, CodEmpresa, Ordem)
);

-- ===================== Salary tables (admission value of a cargo) =====================

CREATE TABLE CES_CLASSE_CARGO (
  CodEmpresa  VARCHAR(10) NOT NULL,
  CodGrupo    VARCHAR(10) NOT NULL,
  CodClasse   VARCHAR(10) NOT NULL,
  CodCargo    VARCHAR(10) NOT NULL,
  PRIMARY KEY (CodEmpresa, CodGrupo, CodClasse, CodCargo)     -- (assumed)
);

CREATE TABLE CES_TABSAL_HEADER (
  CodEmpresa  VARCHAR(10) NOT NULL,
  CodGrupo    VARCHAR(10) NOT NULL,
  CodTabela   VARCHAR(10) NOT NULL,
  BaseValor   SMALLINT,                        -- 1 = hourly value (x CargaHorariaAjuste)
  PRIMARY KEY (CodEmpresa, CodGrupo, CodTabela)               -- (assumed)
);

CREATE TABLE CES_TABSAL_VIGENCIA (
  CodEmpresa    VARCHAR(10) NOT NULL,
  CodGrupo      VARCHAR(10) NOT NULL,
  CodTabela     VARCHAR(10) NOT NULL,
  DataVigencia  DATE        NOT NULL,
  Ativa         SMALLINT,                      -- 1 = active
  PRIMARY KEY (CodEmpresa, CodGrupo, CodTabela, DataVigencia) -- (assumed)
);

CREATE TABLE CES_TABSAL_NIVEL (             -- real key has a level column the code never names
  CodEmpresa    VARCHAR(10) NOT NULL,
  CodGrupo      VARCHAR(10) NOT NULL,
  CodTabela     VARCHAR(10) NOT NULL,
  DataVigencia  DATE        NOT NULL,
  CodClasse     VARCHAR(10) NOT NULL,
  ValorNivel    DECIMAL(18,4),
  Admissional   SMALLINT,                      -- 1 = admission level
  KEY (CodEmpresa, CodGrupo, CodTabela, DataVigencia, CodClasse)
);

-- ===================== Shared HR/payroll base tables (read only here) =====================

CREATE TABLE EMPRESA (                      -- only in a report selection formula
  empCodEmpresa  VARCHAR(10) NOT NULL,
  PRIMARY KEY (empCodEmpresa)
);

CREATE TABLE EMPRESA_DESCRITOR (            -- which company owns lotacoes/cargos/rubricas
  dcrCodEmpresa     VARCHAR(10) NOT NULL,
  dcrCodEmpLotac    VARCHAR(10),
  dcrCodEmpCargo    VARCHAR(10),
  dcrCodEmpRubrica  VARCHAR(10),
  PRIMARY KEY (dcrCodEmpresa)
);

CREATE TABLE FILIAL (
  filCodEmpresa  VARCHAR(10) NOT NULL,
  filNroFilial   SMALLINT    NOT NULL,
  filNomeFilial  VARCHAR(80),
  filHabilitado  SMALLINT,                     -- 0 or NULL = enabled
  PRIMARY KEY (filCodEmpresa, filNroFilial)
);

CREATE TABLE LOTACAO (
  lotCodEmpresa   VARCHAR(10) NOT NULL,
  lotCodLotacao   VARCHAR(30) NOT NULL,
  lotDenominacao  VARCHAR(80),
  lotHabilitado   SMALLINT,                    -- 0 (or NULL) = enabled
  lotCodLotacaoPai VARCHAR(30),                -- parent in the org chart; NULL/'' = top level (o76Lotacao)
  PRIMARY KEY (lotCodEmpresa, lotCodLotacao)
);

CREATE TABLE LOTACAO_RESPONSAVEL (          -- no company column in the query
  ltrNroFilial   SMALLINT    NOT NULL,
  ltrCodLotacao  VARCHAR(30) NOT NULL,
  ltrCodPessoa   INT         NOT NULL,
  PRIMARY KEY (ltrNroFilial, ltrCodLotacao, ltrCodPessoa)     -- (assumed)
);

CREATE TABLE TIPO_PESSOA (
  tppCodTipoPessoa  VARCHAR(5) NOT NULL,
  tppDenominacao    VARCHAR(80),
  PRIMARY KEY (tppCodTipoPessoa)
);

-- Probably a VIEW in the original database (cad* columns of a generic code table); a table
-- here. Must NOT expose columns named CodEmpresa/TipoPessoa/CodEncargo (unqualified joins).
CREATE TABLE ENCARGOS (
  cadCodDetAssunto  VARCHAR(10) NOT NULL,      -- = CodEncargo
  cadDenominacao    VARCHAR(50),
  PRIMARY KEY (cadCodDetAssunto)
);

CREATE TABLE PESSOA_PESS (
  pesCodPessoa    INT NOT NULL,
  pesTipoPessoa   VARCHAR(5),
  pesNomeExtenso  VARCHAR(80),
  PRIMARY KEY (pesCodPessoa)
);

CREATE TABLE PESSOA_FUNC (
  pfuCodPessoa         INT NOT NULL,
  pfuDtInicioContrato  DATE,
  pfuCodLotacao        VARCHAR(30),
  pfuTipoSalario       VARCHAR(2),             -- '1' = hourly
  PRIMARY KEY (pfuCodPessoa)                   -- (assumed)
);

CREATE TABLE PESSOA_FIS_FUNC (
  pffCodPessoa     INT NOT NULL,
  pffCodCargo      VARCHAR(10),
  pffValorSalario  DECIMAL(18,2),
  pffDtRescisao    DATE,                       -- NULL = still employed
  PRIMARY KEY (pffCodPessoa)                   -- (assumed)
);

CREATE TABLE MATRICULA_EXTERNA (
  mteCodPessoa       INT NOT NULL,
  mteCodEmpresa      VARCHAR(10),
  mteNroFilial       SMALLINT,
  mteNroMatrExterno  INT,
  mteNomeExtenso     VARCHAR(80),
  mteUltSituacao     VARCHAR(5),               -- '3' = terminated
  PRIMARY KEY (mteCodPessoa)                   -- (assumed)
);

CREATE TABLE HIST_AFASTAMENTO (
  hafCodPessoa        INT  NOT NULL,
  hafDataInicioAfast  DATE NOT NULL,
  hafDataRetorno      DATE,                    -- NULL = still away
  PRIMARY KEY (hafCodPessoa, hafDataInicioAfast)             -- (assumed)
);

CREATE TABLE TIPOFOLHA (
  tflCodEmpresa          VARCHAR(10),
  tflCodFolha            VARCHAR(10) NOT NULL,
  tflDenominFolha        VARCHAR(80),
  tflTipoFolha           SMALLINT,
  tflFolhaConsolidadora  SMALLINT,             -- 1 = consolidating payroll
  KEY (tflCodFolha)
);

CREATE TABLE PARAMCALC (
  pclCodEmpresa       VARCHAR(10) NOT NULL,
  pclDataCompetencia  INT         NOT NULL,    -- yyyymm
  pclCodFolha         VARCHAR(10) NOT NULL,
  pclCaracFolha       SMALLINT    NOT NULL,
  pclDtInicVigencia   DATE        NOT NULL,
  pclDtFimVigencia    DATE,
  PRIMARY KEY (pclCodEmpresa, pclDataCompetencia, pclCodFolha, pclCaracFolha, pclDtInicVigencia) -- (assumed)
);

CREATE TABLE FICHAFINANC_HEADER (           -- payroll header per person/payroll/month
  fihCodPessoa        INT         NOT NULL,
  fihDataCompet       INT         NOT NULL,    -- yyyymm
  fihTipoFolhaSecund  VARCHAR(10) NOT NULL,    -- = tflCodFolha
  fihCaracFolha       SMALLINT    NOT NULL,
  fihDtInicVigencia   DATE        NOT NULL,
  fihCodEmpresa       VARCHAR(10),
  fihNroFilial        SMALLINT,
  fihCodLotacao       VARCHAR(30),
  fihCodCargo         VARCHAR(10),
  fihTipoPessoa       VARCHAR(5),
  fihSalario          DECIMAL(18,2),
  fihTipoSalario      VARCHAR(2),              -- '1' = hourly
  PRIMARY KEY (fihCodPessoa, fihDataCompet, fihTipoFolhaSecund, fihCaracFolha, fihDtInicVigencia) -- (assumed)
);

CREATE TABLE FICHAFINANC_DETALHE (          -- payroll items
  finCodPessoa        INT         NOT NULL,
  finDataCompet       INT         NOT NULL,
  finTipoFolhaSecund  VARCHAR(10) NOT NULL,
  finCaracFolha       SMALLINT    NOT NULL,
  finDtInicVigencia   DATE        NOT NULL,
  finCodigoRubrica    VARCHAR(10) NOT NULL,
  finValorMonetario   DECIMAL(18,2),
  PRIMARY KEY (finCodPessoa, finDataCompet, finTipoFolhaSecund, finCaracFolha, finDtInicVigencia, finCodigoRubrica) -- (assumed)
);

CREATE TABLE GRUPAMENTO (                   -- rubric group/subgroup
  gsgCodEmpresa       VARCHAR(10) NOT NULL,
  gsgCodGrupo         SMALLINT    NOT NULL,
  gsgCodSubGrupo      SMALLINT    NOT NULL,
  gsgCodGrupamento    VARCHAR(10),             -- used as CodEncargo
  gsgDenomGrupamento  VARCHAR(80),
  PRIMARY KEY (gsgCodEmpresa, gsgCodGrupo, gsgCodSubGrupo)
);

CREATE TABLE GRUPAMENTO_RUBRICA (           -- rubric -> group/subgroup
  grrCodEmpresa     VARCHAR(10) NOT NULL,
  grrCodigoRubrica  VARCHAR(10) NOT NULL,
  grrCodGrupo       SMALLINT    NOT NULL,
  grrCodSubGrupo    SMALLINT    NOT NULL,
  PRIMARY KEY (grrCodEmpresa, grrCodigoRubrica, grrCodGrupo, grrCodSubGrupo)
);

CREATE TABLE GRUPO (                        -- pick list only
  grpCodEmpresa   VARCHAR(10) NOT NULL,
  grpCodGrupo     SMALLINT    NOT NULL,
  grpDenominacao  VARCHAR(80),
  PRIMARY KEY (grpCodEmpresa, grpCodGrupo)
);

CREATE TABLE GPRS (                         -- GPS list for the vacancy report (same grp prefix as GRUPO)
  grpCodEmpresa   VARCHAR(10) NOT NULL,
  grpCodGRPS      VARCHAR(10) NOT NULL,
  grpDenominacao  VARCHAR(80),
  grpHabilitado   SMALLINT,
  PRIMARY KEY (grpCodEmpresa, grpCodGRPS)
);

CREATE TABLE SIS_PERFIL_FILIAL (            -- branch restriction by user profile
  CodPerfil   VARCHAR(20) NOT NULL,
  CodEmpresa  VARCHAR(10) NOT NULL,
  NroFilial   SMALLINT    NOT NULL,
  PRIMARY KEY (CodPerfil, CodEmpresa, NroFilial)
);

CREATE TABLE SIS_USUARIO_PERFIL (
  CodUsuario  VARCHAR(30) NOT NULL,            -- compared with UCASE(login)
  CodPerfil   VARCHAR(20) NOT NULL,
  PRIMARY KEY (CodUsuario, CodPerfil)
);
