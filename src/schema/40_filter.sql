-- Named filters of the contract list per user (Dblayer.InsertFilterIntoSchema; btLoadFilter, cmnuMangeFilter).
CREATE TABLE t_pm_filterschema (id serial PRIMARY KEY, name varchar(250) NOT NULL, filter text, userid integer NOT NULL);
