-- Sellers (only the columns the settlements read; the sellers' issue completes them).
CREATE TABLE tblVendedores (
  COD_VEN VARCHAR(4) PRIMARY KEY,
  NOM_VEN VARCHAR(100) NOT NULL,
  COD_TIP SMALLINT NOT NULL,
  COD_STS SMALLINT NOT NULL
);
-- Sales on hold (the cut refuses a box that has them; a seller with them cannot be deleted).
CREATE TABLE tblVentaEnEspera (
  NUM_CAJ SMALLINT NOT NULL,
  VEN_CAJ VARCHAR(10) NOT NULL
);
