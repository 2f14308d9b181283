-- Company 1: users and their menu rights.
CREATE TABLE tblUsuarios (
  COD_USU VARCHAR(10) PRIMARY KEY,
  ESTATUS SMALLINT NOT NULL DEFAULT 0,
  NOM_USU VARCHAR(100) NOT NULL,
  PASS1_USU VARCHAR(100) NOT NULL,
  PASS2_USU VARCHAR(100) NOT NULL,
  COM_USU VARCHAR(255) NULL,
  TIP_USU SMALLINT NULL,
  MAX_DES DECIMAL(10,2) NULL
);
CREATE TABLE tblMenusVR (
  COD_USUARIO VARCHAR(10) NOT NULL,
  ORDEN_MENU INT NOT NULL,
  NOMBRE_OPCION VARCHAR(50) NOT NULL
);
-- SIST's password is "sist" (PSRegistros' encoding).
INSERT INTO tblUsuarios VALUES ('SIST', 0, 'SISTEMA', 'dHNpcw==', 'dHNpcw==', '0', 1, 0);
INSERT INTO tblMenusVR (COD_USUARIO, ORDEN_MENU, NOMBRE_OPCION) VALUES
  ('SIST',1,'mnuFile'),('SIST',2,'mnuFileOpe'),('SIST',3,'mnuFileExi'),('SIST',4,'mnuLiq'),('SIST',5,'mnuLiqSal'),
  ('SIST',6,'mnuLiqLiq'),('SIST',7,'mnuLiqCor'),('SIST',8,'mnuLiqArq'),('SIST',9,'mnuLiqCon'),('SIST',10,'mnuLiqRegMov'),
  ('SIST',11,'mnuAlm'),('SIST',12,'mnuAlmCam'),('SIST',13,'mnuAlmRec'),('SIST',14,'mnuCon'),('SIST',15,'mnuConVeh'),
  ('SIST',16,'mnuConRut'),('SIST',17,'mnuConVen'),('SIST',18,'mnuConRep'),('SIST',19,'mnuConPar'),('SIST',20,'mnuSis'),
  ('SIST',21,'mnuSisUsuarios'),('SIST',22,'mnuSisMnu');
