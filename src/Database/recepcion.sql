-- Recepción de ruta: the goods counted back from a settlement on route, per article and unit, valued at their price.
CREATE TABLE tblRecepciones (
  FOL_LIQ VARCHAR(10) NOT NULL,
  REN_REC SMALLINT NOT NULL,
  COD1_ART VARCHAR(20) NOT NULL,
  COD_UND VARCHAR(5) NOT NULL,
  CANTIDAD DECIMAL(14,4) NOT NULL,
  PRECIO DECIMAL(14,4) NOT NULL,
  IMPORTE DECIMAL(14,2) NOT NULL,
  PRIMARY KEY (FOL_LIQ, REN_REC)
);
