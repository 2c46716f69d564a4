-- Tables of the host framework stand-in (persons, firms, properties, security, module texts, settings) and its seed.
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
-- Security provider: users, groups, memberships, policies (per policy name and optional project key).
CREATE TABLE sec_user (id integer PRIMARY KEY, name varchar(250));
CREATE TABLE sec_group (id integer PRIMARY KEY, name varchar(250), remark varchar(1000) DEFAULT '');
CREATE TABLE sec_membership (userid integer NOT NULL, groupid integer NOT NULL, PRIMARY KEY (userid, groupid));
CREATE TABLE sec_policy (
  groupid integer NOT NULL,
  policyname varchar(250) NOT NULL,
  projectkey varchar(100),
  allowread integer NOT NULL DEFAULT 0,
  allowwrite integer NOT NULL DEFAULT 0,
  grouplevel integer NOT NULL DEFAULT 9999
);
-- Module texts, saved filter settings and list views per user.
CREATE TABLE fm_modultext (modul varchar(100), key varchar(100), text varchar(500), PRIMARY KEY (modul, key));
CREATE TABLE fm_filtereinstellung (id serial, modul varchar(100), bereich varchar(100), userid integer, key varchar(100), value varchar(1000));
CREATE TABLE fm_listenansicht (modul varchar(100), ansicht varchar(100), userid integer, spalte varchar(100), eigenschaft varchar(50), wert varchar(100));

INSERT INTO sec_user VALUES (1, 'Administrator');
INSERT INTO sec_group VALUES (237, 'RKV-Admin', ''), (1, 'Vertragsverwaltung', '');
INSERT INTO sec_membership VALUES (1, 237), (1, 1);
INSERT INTO sec_policy (groupid, policyname, allowread, allowwrite, grouplevel) VALUES
  (1, 'ProzessDokumente', 1, 1, 10), (1, 'ProzessDokumenteIndexeingabe', 1, 1, 10), (1, 'ProzessDokumenteShowVersicherung', 1, 1, 10);
INSERT INTO fm_modultext VALUES ('ProzessDokumente', 'PlugInUeberschrift', 'Prozessdokumente'),
  ('ProzessDokumente', 'HeaderUeberschrift', 'Vertragsmanagement'), ('ProzessDokumente', 'Liegenschaftsbezeichnung', 'Liegenschaft');
