-- Stand-in for SQL Server's built-ins that the plug-in's given T-SQL uses, defined in PostgreSQL
-- (the data source stand-in rewrites only the syntax that cannot be defined here).
CREATE SCHEMA IF NOT EXISTS dbo;

-- T-SQL string concatenation with +; NULL in, NULL out.
CREATE OR REPLACE FUNCTION dbo.concat_plus(a text, b text) RETURNS text
  LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT a || b $$;
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = dbo.concat_plus);

CREATE OR REPLACE FUNCTION len(s text) RETURNS integer
  LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT length(rtrim(s)) $$;

CREATE OR REPLACE FUNCTION charindex(find text, s text) RETURNS integer
  LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT strpos(s, find) $$;

CREATE OR REPLACE FUNCTION convert_text(v anyelement) RETURNS text
  LANGUAGE sql IMMUTABLE AS $$ SELECT v::text $$;

-- dbo.spSplitString(list, separator): one row (PNR) per non-empty part.
CREATE OR REPLACE FUNCTION dbo.spSplitString(list text, sep text) RETURNS TABLE (PNR text)
  LANGUAGE sql IMMUTABLE AS $$
  SELECT trim(p) FROM unnest(string_to_array(list, sep)) AS p WHERE trim(p) <> '' $$;
CREATE OR REPLACE FUNCTION charindex(find text, s text, start integer) RETURNS integer AS $$
  SELECT CASE WHEN strpos(substr(s, greatest(start, 1)), find) = 0 THEN 0 ELSE strpos(substr(s, greatest(start, 1)), find) + greatest(start, 1) - 1 END
$$ LANGUAGE sql IMMUTABLE;
