-- The plug-in's own tables (PostgreSQL form of its SQL Server schema).
CREATE TABLE t_pm_doc (
  autoid serial PRIMARY KEY,
  bezeichnung varchar(500),
  typ varchar(250),
  bearbeiter varchar(500)
);
