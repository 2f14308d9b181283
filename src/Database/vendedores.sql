-- Sales on hold (the cut refuses a box that has them; a seller with them cannot be deleted).
CREATE TABLE tblVentaEnEspera (
  NUM_CAJ SMALLINT NOT NULL,
  VEN_CAJ VARCHAR(10) NOT NULL
);
