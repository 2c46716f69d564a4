-- Price types, their kinds and the price histories per contract (ucPreishistorie, FPreishistorie, FAddPreishistorie).
CREATE TABLE T_PM_PREISTYP_ART (
  id integer PRIMARY KEY,
  name varchar(100)
);
INSERT INTO T_PM_PREISTYP_ART VALUES (1, 'Preis'), (2, 'Kosten');
CREATE TABLE T_PM_PREISTYP (
  preistypid uuid PRIMARY KEY,
  name varchar(150),
  artid integer
);
CREATE TABLE T_PM_PREISHISTORIE (
  autoid serial PRIMARY KEY,
  vertragsid integer NOT NULL,
  preistypid uuid NOT NULL,
  preis numeric(18,2),
  preisvon date,
  preisbis date,
  anmerkung varchar(2500),
  typwert numeric(18,2),
  typ integer
);
