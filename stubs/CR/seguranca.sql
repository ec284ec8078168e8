-- Tables used only by the stand-ins of the maker's shared libraries (CR77Lib, CR77LibLogin,
-- CR77LibView, CRSegMgr80). Loaded by tests/db.sh after src/schema.sql.

-- Catalogued message texts (oErr.CR_ExibeErros / CR_Msg with text ""); without a row: "Mensagem nº N".
CREATE TABLE CR_MENSAGEM (
  CodMensagem  INT          NOT NULL,
  Texto        VARCHAR(500),
  PRIMARY KEY (CodMensagem)
);
INSERT INTO CR_MENSAGEM (CodMensagem, Texto) VALUES
  (725, 'Favor fechar quaisquer telas abertas, antes de alterar a seleção de Empresa.');

-- Registered users (sign-in without password). Nivel 0 = administrator; PrivilegioNivel = privilege
-- string of the level (letters L leitura, A alteração, I inclusão, E exclusão, R impressão);
-- Restricao 0 = may see other companies.
CREATE TABLE CR_USUARIO (
  CodUsuario       VARCHAR(30) NOT NULL,   -- upper case
  Nivel            SMALLINT    NOT NULL DEFAULT 0,
  NomeNivel        VARCHAR(40),
  PrivilegioNivel  VARCHAR(20),
  Restricao        SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (CodUsuario)
);

-- Companies offered in the MDI company panel; TipoRestricao >= 2 = branch restriction by profile.
CREATE TABLE CR_EMPRESA (
  CodEmpresa        VARCHAR(10) NOT NULL,
  NomeEmpresa       VARCHAR(80),
  TipoPessoaPadrao  VARCHAR(5),
  TipoRestricao     SMALLINT    NOT NULL DEFAULT 0,
  PRIMARY KEY (CodEmpresa)
);

-- Companies a user above level 0 may use.
CREATE TABLE CR_USUARIO_EMPRESA (
  CodUsuario  VARCHAR(30) NOT NULL,
  CodEmpresa  VARCHAR(10) NOT NULL,
  PRIMARY KEY (CodUsuario, CodEmpresa)
);

-- Individual privileges of a user on the resources of a module (CRSegMgr80.RecursoSistema).
CREATE TABLE CR_RECURSO_USUARIO (
  NroModulo   SMALLINT    NOT NULL,
  CodUsuario  VARCHAR(30) NOT NULL,
  CodRecurso  VARCHAR(20) NOT NULL,
  Privilegio  VARCHAR(20),
  PRIMARY KEY (NroModulo, CodUsuario, CodRecurso)
);

-- Audit trail (oAudit.CR_Registra).
CREATE TABLE CR_AUDITORIA (
  IdAuditoria  INT          NOT NULL AUTO_INCREMENT,
  DataHora     DATETIME     NOT NULL,
  CodUsuario   VARCHAR(30),
  CodEmpresa   VARCHAR(10),
  NroModulo    SMALLINT,
  Texto        VARCHAR(500),
  PRIMARY KEY (IdAuditoria)
);

-- Module options (oFAD.CR_fGetOpcaoModulo): e.g. module 15, group 4, item 6 = '1' shows the vacancy menu.
CREATE TABLE CR_OPCAO_MODULO (
  NroModulo  SMALLINT    NOT NULL,
  Grupo      SMALLINT    NOT NULL,
  Item       SMALLINT    NOT NULL,
  Valor      VARCHAR(80),
  PRIMARY KEY (NroModulo, Grupo, Item)
);

-- Customer customizations: one Customização menu item each; Rotina goes to the item's Tag.
CREATE TABLE CR_CUSTOMIZACAO (
  NroModulo  SMALLINT    NOT NULL,
  Ordem      SMALLINT    NOT NULL,
  Titulo     VARCHAR(80),
  Rotina     VARCHAR(80),
  PRIMARY KEY (NroModulo, Ordem)
);

-- Inactivity / schedule lock settings (one row; none = both off).
CREATE TABLE CR_CONFIG_SEGURANCA (
  TempoMaxInatividade  INT NOT NULL DEFAULT 0,   -- minutes, 0 = off
  RestricaoHorario     INT NOT NULL DEFAULT 0    -- 1 = CR_HORARIO_ACESSO enforced
);

-- Allowed hours of a user (DiaSemana 0 = every day, 1 = Sunday .. 7 = Saturday); a user without rows is not restricted.
CREATE TABLE CR_HORARIO_ACESSO (
  CodUsuario  VARCHAR(30) NOT NULL,
  DiaSemana   SMALLINT    NOT NULL,
  HoraInicio  TIME        NOT NULL,
  HoraFim     TIME        NOT NULL,
  PRIMARY KEY (CodUsuario, DiaSemana, HoraInicio)
);

-- eSocial events to generate again after changes (oModObj.CR_f77CtrGerEventoAlt).
CREATE TABLE CR_EVENTO_ALTERADO (
  CodEmpresa  VARCHAR(10) NOT NULL,
  CodEvento   VARCHAR(10) NOT NULL,
  CodUsuario  VARCHAR(30),
  DataHora    DATETIME,
  PRIMARY KEY (CodEmpresa, CodEvento)
);

-- Edit masks (oModObj.CR_fGetMascEdicao), e.g. 11 'global' = CBO occupation code.
CREATE TABLE CR_MASCARA_EDICAO (
  NroMascara  SMALLINT    NOT NULL,
  Escopo      VARCHAR(20) NOT NULL,
  Mascara     VARCHAR(40),
  Formato     VARCHAR(40),
  PRIMARY KEY (NroMascara, Escopo)
);
