-- The plug-in's own tables read by the contract detail panel (editors, options, obligations, insurance
-- risks, additional properties, document assignments, asset assignments, contacts, check marks).
CREATE TABLE t_pm_bearbeiter (kurzzeichen varchar(50) PRIMARY KEY, pnr varchar(50));

CREATE TABLE t_pm_option (
  autoid serial PRIMARY KEY,
  vertragsid integer NOT NULL,
  optionvon date,
  optionbis date,
  optiongezogen integer NOT NULL DEFAULT 0
);

CREATE TABLE T_PM_VERTRAG_AUFTRAG (
  autoid serial PRIMARY KEY,
  vertragsid integer NOT NULL,
  auftrag text,
  pnr varchar(50),
  email varchar(250),
  erinnerung date,
  erledigt boolean NOT NULL DEFAULT false,
  punkt varchar(50),
  datumauflage date,
  DatumLetztePruefung date,
  GueltigVon date,
  GueltigBis date,
  GZ varchar(100),
  auflagentyp integer NOT NULL DEFAULT 1,
  chuid integer,
  chdat timestamp
);

CREATE TABLE T_PM_DOC_VERSICHERUNG_KATEGORIE (
  autoid serial PRIMARY KEY,
  vertragsid integer NOT NULL,
  kategorie varchar(250),
  betrag numeric(18,2)
);

CREATE TABLE t_pm_vertrag_liegenschaft (autoid serial PRIMARY KEY, vertragsid integer NOT NULL, liegid integer NOT NULL);

CREATE TABLE t_pm_doc_zuw (autoid serial PRIMARY KEY, docid integer NOT NULL, vertragsid integer NOT NULL, categoryid integer, wid integer);

CREATE TABLE T_PM_DOC_ASSIGN (autoid serial PRIMARY KEY, doc_id integer NOT NULL, hid varchar(250), assign_uid uuid);

CREATE TABLE t_pm_ansprechpartner (
  autoid serial PRIMARY KEY,
  firmenid integer NOT NULL,
  ansprechperson varchar(250),
  funktion varchar(250),
  email varchar(250),
  telefon varchar(50),
  mobil varchar(50),
  anmerkung text
);
CREATE TABLE t_pm_ansprechpartner_zuw (ansprechpartnerid integer NOT NULL, vertragsid integer NOT NULL, PRIMARY KEY (ansprechpartnerid, vertragsid));

CREATE TABLE t_pm_pruefkz (pruefkz varchar(20) PRIMARY KEY, pruefkzname varchar(250));
