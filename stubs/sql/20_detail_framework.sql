-- Tables of the host framework stand-in that the contract detail panel reads: firm details, documents,
-- cost centres, accounts, lookup values, object responsibles and the TORTERIO_DOX asset objects.
ALTER TABLE T_FIRMENVERWALTUNG ADD COLUMN tel varchar(50), ADD COLUMN fax varchar(50), ADD COLUMN email varchar(250),
  ADD COLUMN firmenbuchnr varchar(50), ADD COLUMN ankonr varchar(50), ADD COLUMN aranr varchar(50), ADD COLUMN handy varchar(50);

CREATE TABLE t_doc_ext (
  docid serial PRIMARY KEY,
  name varchar(250),
  bezeichnung varchar(500),
  ext varchar(20),
  path varchar(500),
  key_type varchar(50),
  key_value varchar(100),
  categoryid integer,
  wid integer,
  schlagwoerter text,
  schlagwoerter2 text,
  az varchar(100),
  datum_vertrag date,
  datum_beginn date,
  datum_ende date,
  datum_erinnerung date,
  data bytea
);

CREATE TABLE T_KOSTEN (
  ID varchar(20) PRIMARY KEY,
  UGROUP varchar(50),
  OGROUP varchar(50),
  NAME varchar(250),
  VERWANTWORTLICHE varchar(250),
  BESCHREIBUNG varchar(500)
);

CREATE TABLE T_KONTO (
  autoid serial PRIMARY KEY,
  bereich varchar(100),
  subbereich varchar(100),
  elementname varchar(100),
  unterscheidung integer,
  wert numeric(18,2)
);

CREATE TABLE T_LOOKUP_VALUES (
  autoid serial PRIMARY KEY,
  bereich varchar(100),
  subbereich varchar(100),
  value_str varchar(250)
);

CREATE TABLE T_OBJEKT_VERANTWORTLICHE (
  autoid serial PRIMARY KEY,
  rkvid varchar(50),
  kategorie varchar(100),
  ident varchar(250),
  str varchar(250),
  plz varchar(20),
  ort varchar(250),
  klappe varchar(50)
);

-- Asset index (hierarchy keys like 000001.01.003; GetHIDPart(hid, n, 0) is the key up to part n),
-- security assignments and maintenance obligations.
CREATE SCHEMA torterio_dox;
CREATE TABLE torterio_dox.pidx (uid uuid PRIMARY KEY, hid varchar(250), name varchar(250));
CREATE TABLE torterio_dox.sec_assign (xid integer, id1 varchar(100), id2 varchar(100));
CREATE TABLE torterio_dox.ot_mt_intervalltypes (id integer PRIMARY KEY, intervallname varchar(100));
CREATE TABLE torterio_dox.ot_mt_definitions (def_uid uuid PRIMARY KEY, name varchar(250), comment varchar(500), intervall integer, intervall_type_id integer);
CREATE TABLE torterio_dox.ot_mt_assign (assign_uid uuid PRIMARY KEY, def_uid uuid);

CREATE FUNCTION torterio_dox.gethidpart(h_id text, part integer, mode integer) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT array_to_string((string_to_array(h_id, '.'))[1:part + 1], '.') $$;

-- Mode 0: the names along the key's path joined by sep; otherwise the element's own name.
CREATE FUNCTION torterio_dox.getfullelementname(h_id text, sep text, mode integer) RETURNS text
  LANGUAGE sql STABLE AS $$
  SELECT string_agg(p.name, sep ORDER BY length(p.hid)) FROM torterio_dox.pidx p
  WHERE p.hid = h_id OR (mode = 0 AND h_id LIKE p.hid || '.%') $$;

-- The detail panel's policies for the seeded group (obligation types, the cost and insurance tabs).
INSERT INTO sec_policy (groupid, policyname, allowread, allowwrite, grouplevel) VALUES
  (1, 'ProzessDokumenteAuflagenEinmalig', 1, 1, 10), (1, 'ProzessDokumenteAuflagenWiederkehrend', 1, 1, 10),
  (1, 'ProzessDokumenteAuflagenVorschrift', 1, 1, 10), (1, 'ProzessDokumenteTabBetriebskosten', 1, 1, 10),
  (1, 'ProzessDokumenteTabVersicherung', 1, 1, 10), (1, 'ProzessDokumenteTabVersicherungsevidenz', 1, 1, 10);
