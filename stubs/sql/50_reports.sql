-- Report writer stand-in: column display names per report and data set (what the report's Word template names them).
CREATE TABLE t_report_spalten (report_id integer NOT NULL DEFAULT 0, datensatz varchar(100), spalte varchar(100), anzeigename varchar(250));
INSERT INTO t_report_spalten (datensatz, spalte, anzeigename) VALUES
  ('Vertragsuniversum', 'autoid', 'Vertrags-Nr.'), ('Vertragsuniversum', 'vertragsid', 'Vertrags-Nr.'),
  ('Vertragsuniversum', 'bezeichnung', 'Bezeichnung'), ('Vertragsuniversum', 'typ', 'Vertragstyp'),
  ('Vertragsuniversum', 'wirtschaftskoerper', 'Liegenschaft'), ('Vertragsuniversum', 'laufzeitvon', 'Laufzeit von'),
  ('Vertragsuniversum', 'laufzeitbis', 'Laufzeit bis'), ('Vertragsuniversum', 'auftragswert', 'Auftragswert Brutto'),
  ('Vertragsuniversum', 'auftragswertnetto', 'Auftragswert Netto'), ('Vertragsuniversum', 'auftragnehmer', 'Auftragnehmer'),
  ('Vertragsuniversum', 'auftraggeber', 'Auftraggeber'), ('Vertragsuniversum', 'optionvon', 'Option von'),
  ('Vertragsuniversum', 'optionbis', 'Option bis');
