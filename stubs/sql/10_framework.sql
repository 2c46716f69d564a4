-- Tables of the host framework stand-in (persons, firms, properties).
CREATE TABLE T_FMS_Person (
  PNR varchar(50) NOT NULL,
  DVERNR varchar(10) NOT NULL DEFAULT '1',
  IDENT varchar(100),
  NAME varchar(250),
  EMAIL varchar(250),
  PRIMARY KEY (PNR, DVERNR)
);
CREATE TABLE T_LIEGENSCHAFT (
  LIEGID integer PRIMARY KEY,
  Wirtschaftskoerper varchar(250),
  PLZ varchar(20),
  Ort varchar(250),
  strasse varchar(250),
  Hausnr varchar(50)
);
CREATE TABLE T_FIRMENVERWALTUNG (
  autoid serial PRIMARY KEY,
  firma varchar(250),
  gewerk varchar(250),
  uidnummer varchar(50),
  PLZ varchar(20),
  Ort varchar(250),
  Adresse varchar(250),
  LiegID integer,
  geloescht integer
);
