-- Part of the SQL Server stand-in (stubs/SqlServer): installed once in every database it creates,
-- so that PostgreSQL takes the T-SQL functions, operators and catalog views the program uses.
CREATE COLLATION IF NOT EXISTS ci (provider = icu, locale = 'und-u-ks-level2', deterministic = false);
CREATE DOMAIN tinyint AS smallint CHECK (VALUE BETWEEN 0 AND 255);
CREATE FUNCTION tsql_concat(text,text) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1 || $2';
CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql_concat);
CREATE FUNCTION isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1,$2)';
CREATE FUNCTION isnull(boolean, integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2 <> 0)';
CREATE FUNCTION str(numeric) RETURNS text LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN $1 IS NULL THEN NULL WHEN length(round($1)::text) > 10 THEN '**********' ELSE lpad(round($1)::text, 10) END$$;
CREATE FUNCTION str(double precision) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT str($1::numeric)';
CREATE FUNCTION ltrim(numeric) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT round($1)::text';
CREATE FUNCTION year(timestamp)  RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(year  FROM $1)::int';
CREATE FUNCTION month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(month FROM $1)::int';
CREATE FUNCTION day(timestamp)   RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(day   FROM $1)::int';
CREATE FUNCTION datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE upper($1)
    WHEN 'YEAR' THEN extract(year FROM $3) - extract(year FROM $2)
    WHEN 'MONTH' THEN (extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2)
    ELSE $3::date - $2::date END::int$$;
CREATE FUNCTION getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT localtimestamp(3)';
CREATE FUNCTION tsql_booleq(boolean,integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 = ($2 <> 0)';
CREATE FUNCTION tsql_boolne(boolean,integer) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT $1 <> ($2 <> 0)';
CREATE FUNCTION tsql_intbooleq(integer,boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT ($1 <> 0) = $2';
CREATE FUNCTION tsql_intboolne(integer,boolean) RETURNS boolean LANGUAGE sql IMMUTABLE AS 'SELECT ($1 <> 0) <> $2';
CREATE OPERATOR =  (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql_booleq,    COMMUTATOR = =,  NEGATOR = <>);
CREATE OPERATOR <> (LEFTARG = boolean, RIGHTARG = integer, FUNCTION = tsql_boolne,    COMMUTATOR = <>, NEGATOR = =);
CREATE OPERATOR =  (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = tsql_intbooleq, COMMUTATOR = =,  NEGATOR = <>);
CREATE OPERATOR <> (LEFTARG = integer, RIGHTARG = boolean, FUNCTION = tsql_intboolne, COMMUTATOR = <>, NEGATOR = =);
UPDATE pg_cast SET castcontext = 'a' WHERE castsource = 'int4'::regtype AND casttarget = 'bool'::regtype;
CREATE FUNCTION object_id(text) RETURNS int LANGUAGE sql STABLE AS
  $$SELECT c.oid::int FROM pg_class c WHERE c.relnamespace = 'public'::regnamespace
    AND upper(c.relname) = upper(regexp_replace($1, '^(\[?dbo\]?\.)', '', 'i'))$$;
CREATE FUNCTION object_name(int) RETURNS text LANGUAGE sql STABLE AS 'SELECT relname::text FROM pg_class WHERE oid = $1::oid';
-- Catalog views under the names the program queries (identifiers arrive upper-cased and quoted).
CREATE VIEW "SYSDATABASES" AS SELECT datname::text COLLATE ci AS "NAME" FROM pg_database WHERE NOT datistemplate;
CREATE SCHEMA "SYS";
CREATE VIEW "SYS"."FOREIGN_KEYS" AS SELECT conname::text COLLATE ci AS "NAME", oid::int AS "OBJECT_ID",
  conrelid::int AS "PARENT_OBJECT_ID", confrelid::int AS "REFERENCED_OBJECT_ID", false AS "IS_DISABLED"
  FROM pg_constraint WHERE contype = 'f' AND connamespace = 'public'::regnamespace;
CREATE VIEW "SYS"."INDEXES" AS SELECT c.relname::text COLLATE ci AS "NAME", i.indrelid::int AS "OBJECT_ID"
  FROM pg_index i JOIN pg_class c ON c.oid = i.indexrelid WHERE c.relnamespace = 'public'::regnamespace;
CREATE VIEW "SYS"."OBJECTS" AS SELECT c.relname::text COLLATE ci AS "NAME", c.oid::int AS "OBJECT_ID",
  CASE c.relkind WHEN 'r' THEN 'U' WHEN 'v' THEN 'V' ELSE 'S' END::text AS "TYPE"
  FROM pg_class c WHERE c.relnamespace = 'public'::regnamespace;
CREATE SCHEMA "INFORMATION_SCHEMA";
CREATE VIEW "INFORMATION_SCHEMA"."TABLES" AS SELECT table_catalog::text AS "TABLE_CATALOG", 'dbo'::text AS "TABLE_SCHEMA",
  table_name::text COLLATE ci AS "TABLE_NAME", table_type::text AS "TABLE_TYPE"
  FROM information_schema.tables WHERE table_schema = 'public';
CREATE VIEW "INFORMATION_SCHEMA"."COLUMNS" AS SELECT table_catalog::text AS "TABLE_CATALOG", 'dbo'::text AS "TABLE_SCHEMA",
  table_name::text COLLATE ci AS "TABLE_NAME", column_name::text COLLATE ci AS "COLUMN_NAME",
  ordinal_position::int AS "ORDINAL_POSITION", is_nullable::text AS "IS_NULLABLE", data_type::text AS "DATA_TYPE",
  character_maximum_length::int AS "CHARACTER_MAXIMUM_LENGTH"
  FROM information_schema.columns WHERE table_schema = 'public';
