-- Stand-in for the host's land-register database (LDB_*), the property-parcel links and the staging table _Grundstuecke01 read by VertragMain's rebuild.
CREATE TABLE LDB_TBLGB (
  GBNR varchar(20) PRIMARY KEY,
  KGNR varchar(20),
  gbbez varchar(250),
  sysdate timestamp
);
CREATE TABLE LDB_TBLEZ (
  GBNR varchar(20) NOT NULL,
  EZNR varchar(20) NOT NULL,
  EZBEZ varchar(250),
  PRIMARY KEY (GBNR, EZNR)
);
CREATE TABLE LDB_TBLGrundstueck (
  KGNR varchar(20) NOT NULL,
  GSTNR varchar(50) NOT NULL,
  EZNR varchar(20) NOT NULL,
  GSTADR varchar(250),
  ANMERKUNG varchar(500),
  PRIMARY KEY (KGNR, GSTNR, EZNR)
);
CREATE TABLE LDB_TBLBenuetzArt (
  BENUETZARTNR varchar(10) PRIMARY KEY,
  BENUETZARTBEZ varchar(250),
  BENUETZARTKURZBEZ varchar(250),
  STATUS varchar(10)
);
CREATE TABLE LDB_TBLNutzung (
  NUNR varchar(10) PRIMARY KEY,
  NUBEZ varchar(250),
  STATUS varchar(10),
  ANMERKUNG varchar(500)
);
CREATE TABLE LDB_TBLBenuetzAbschn (
  KGNR varchar(20) NOT NULL,
  GSTNR varchar(50) NOT NULL,
  EZNR varchar(20) NOT NULL,
  ABSCHNNR varchar(10) NOT NULL,
  FLAECHE integer,
  NUNR varchar(10),
  BENUETZARTNR varchar(250),
  G varchar(10),
  VERMESSUNG varchar(50),
  GBNR varchar(20),
  Hauptwidmung varchar(250),
  Unterwidmung varchar(250),
  PRIMARY KEY (KGNR, GSTNR, EZNR, ABSCHNNR)
);
CREATE TABLE T_LIEG_ZUW_GRST (
  kgnr varchar(20) NOT NULL,
  eznr varchar(20) NOT NULL,
  gstnr varchar(50) NOT NULL,
  liegid integer NOT NULL,
  PRIMARY KEY (kgnr, eznr, gstnr, liegid)
);
CREATE TABLE _Grundstuecke01 (
  kgname varchar(250),
  kgnummer varchar(20),
  grstnr varchar(50),
  name2 varchar(250),
  artNutzung varchar(250),
  Nutzung varchar(250),
  nutzflaeche integer,
  wirtschaftseinheit varchar(250),
  Hauptwidmung varchar(250),
  Unterwidmung varchar(250)
);
