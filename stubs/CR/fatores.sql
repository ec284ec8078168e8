-- Stand-in table for the maker's factor manager (CRFatorMgr80): the grades of each factor (CAD_FATOR).
CREATE TABLE IF NOT EXISTS CAD_GRAU_FATOR (
  CodGrupoFator  VARCHAR(10)   NOT NULL,
  CodFator       VARCHAR(10)   NOT NULL,
  OrdemGrau      SMALLINT      NOT NULL,
  NumeroPontos   INT,
  DescricaoGrau  VARCHAR(2000),
  PRIMARY KEY (CodGrupoFator, CodFator, OrdemGrau)
);
