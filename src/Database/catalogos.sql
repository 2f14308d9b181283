-- Company: the vehicle and route catalogues as far as Vendedores reads them.
CREATE TABLE tblCamiones (
  NUM_CAM VARCHAR(4) PRIMARY KEY,
  DES_CAM VARCHAR(50) NOT NULL
);
CREATE TABLE tblRutas (
  COD_RUTA VARCHAR(4) PRIMARY KEY,
  DES_RUTA VARCHAR(50) NOT NULL
);
