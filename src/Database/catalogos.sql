-- Trucks and routes (only the columns the settlements read; the catalogues' issue completes them).
CREATE TABLE tblCamiones (
  NUM_CAM VARCHAR(4) PRIMARY KEY,
  DES_CAM VARCHAR(50) NOT NULL
);
CREATE TABLE tblRutas (
  COD_RUTA VARCHAR(4) PRIMARY KEY,
  DES_RUTA VARCHAR(50) NOT NULL
);
