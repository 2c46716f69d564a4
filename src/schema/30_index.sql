-- Index types and their values per base year, year and month (FVerwaltungIndex, index calculation).
CREATE TABLE T_PM_DOC_INDEX (
  index_uid uuid PRIMARY KEY,
  index_name_kurz varchar(50),
  index_name_lang varchar(250)
);
INSERT INTO T_PM_DOC_INDEX VALUES ('981f8b90-b86b-454b-ad69-74573c478ab9', 'VPI', 'Verbraucherpreisindex');
CREATE TABLE T_PM_DOC_INDEX_VALUES (
  row_num serial PRIMARY KEY,
  index_uid uuid NOT NULL,
  index_basisjahr varchar(10) NOT NULL,
  index_jahr integer NOT NULL,
  index_monat integer NOT NULL,
  index_value numeric(18,4)
);
