-- Framework stand-in tables for adding contracts: the objects of each property (rkvid "liegid-objid"),
-- the document keyword definitions (kinds Schlagwort, Schlagwort2) and the document categories.
CREATE TABLE T_OBJEKT (liegid integer NOT NULL, objid varchar(20) NOT NULL, objektbez varchar(250), objekttyp varchar(100),
  strasse varchar(250), hausnr varchar(50), PRIMARY KEY (liegid, objid));
CREATE TABLE t_doc_schlagwortdef (autoid serial PRIMARY KEY, schlagwort varchar(250) NOT NULL, art varchar(50) NOT NULL);
CREATE TABLE t_doc_kategorie (id integer PRIMARY KEY, name varchar(250));
INSERT INTO t_doc_kategorie VALUES (1350, 'Dokument'), (1360, 'Vertrag');
