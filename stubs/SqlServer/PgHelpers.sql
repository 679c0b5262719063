-- Stand-in for SQL Server: the T-SQL built-ins that PostgreSQL lacks, created in schema public
-- (search_path "public, pg_catalog", so public.replace wins over pg_catalog's). Run as one transaction, one process at a time.
SELECT pg_advisory_xact_lock(7411);
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_collation WHERE collname = 'ci') THEN
    CREATE COLLATION ci (provider = icu, locale = 'und-u-ks-level2', deterministic = false);
  END IF;
END $$;
-- SQL Server takes 0/1 for bit everywhere: integer -> boolean becomes an implicit cast.
UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype;
-- and a bit value stored in an int column is 0/1: boolean -> integer becomes an assignment cast.
UPDATE pg_cast SET castcontext = 'a' WHERE castsource = 'boolean'::regtype AND casttarget = 'integer'::regtype;
CREATE TABLE IF NOT EXISTS sqlserver_procs (name text PRIMARY KEY, params text, body text);
CREATE TABLE IF NOT EXISTS sqlserver_names (lname text PRIMARY KEY, name text);

CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql STABLE AS $f$ SELECT localtimestamp(3)::timestamp $f$;
CREATE OR REPLACE FUNCTION getutcdate() RETURNS timestamp LANGUAGE sql STABLE AS $f$ SELECT (now() AT TIME ZONE 'utc')::timestamp $f$;
CREATE OR REPLACE FUNCTION newid() RETURNS text LANGUAGE sql AS $f$ SELECT upper(gen_random_uuid()::text) $f$;
CREATE OR REPLACE FUNCTION len(text) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT length(rtrim($1)) $f$;
CREATE OR REPLACE FUNCTION len(numeric) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT length($1::text) $f$;
CREATE OR REPLACE FUNCTION charindex(text, text) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT strpos(lower($2) COLLATE "C", lower($1) COLLATE "C") $f$;
CREATE OR REPLACE FUNCTION charindex(text, text, int) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT CASE WHEN strpos(substr(lower($2), greatest($3, 1)) COLLATE "C", lower($1) COLLATE "C") = 0 THEN 0
             ELSE strpos(substr(lower($2), greatest($3, 1)) COLLATE "C", lower($1) COLLATE "C") + greatest($3, 1) - 1 END $f$;
CREATE OR REPLACE FUNCTION replace(text, text, text) RETURNS text LANGUAGE sql IMMUTABLE AS
  $f$ SELECT CASE WHEN $2 = '' THEN $1 ELSE regexp_replace($1 COLLATE "C",
        regexp_replace($2 COLLATE "C", '([.\\+*?\[^\]$(){}=!<>|:\-#])', '\\\1', 'g'),
        pg_catalog.replace($3 COLLATE "C", '\', '\\'), 'gi') END $f$;
CREATE OR REPLACE FUNCTION string_split(text, text) RETURNS TABLE(value text) LANGUAGE sql IMMUTABLE AS
  $f$ SELECT unnest(string_to_array($1 COLLATE "C", $2 COLLATE "C")) $f$;
CREATE OR REPLACE FUNCTION stuff(text, int, int, text) RETURNS text LANGUAGE sql IMMUTABLE AS
  $f$ SELECT CASE WHEN $2 < 1 OR $2 > length($1) OR $3 < 0 THEN NULL
             ELSE substr($1, 1, $2 - 1) || coalesce($4, '') || substr($1, $2 + $3) END $f$;
CREATE OR REPLACE FUNCTION left(numeric, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT pg_catalog.left($1::text, $2) $f$;
CREATE OR REPLACE FUNCTION right(numeric, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT pg_catalog.right($1::text, $2) $f$;
CREATE OR REPLACE FUNCTION left(time, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT pg_catalog.left($1::text, $2) $f$;
CREATE OR REPLACE FUNCTION right(time, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT pg_catalog.right($1::text, $2) $f$;
CREATE OR REPLACE FUNCTION space(int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT repeat(' ', $1) $f$;
CREATE OR REPLACE FUNCTION replicate(text, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT repeat($1, $2) $f$;
CREATE OR REPLACE FUNCTION round(double precision, int) RETURNS double precision LANGUAGE sql IMMUTABLE AS
  $f$ SELECT round($1::numeric, $2)::double precision $f$;
CREATE OR REPLACE FUNCTION year(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(year FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(month FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION day(timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT extract(day FROM $1)::int $f$;
CREATE OR REPLACE FUNCTION eomonth(timestamp) RETURNS date LANGUAGE sql IMMUTABLE AS
  $f$ SELECT (date_trunc('month', $1) + interval '1 month - 1 day')::date $f$;
CREATE OR REPLACE FUNCTION scope_identity() RETURNS numeric LANGUAGE plpgsql AS
  $f$ BEGIN RETURN lastval(); EXCEPTION WHEN OTHERS THEN RETURN NULL; END $f$;
CREATE OR REPLACE FUNCTION object_id(text) RETURNS int LANGUAGE sql STABLE AS
  $f$ SELECT to_regclass(regexp_replace(lower(regexp_replace(regexp_replace($1 COLLATE "C", '^.*\.', ''), '[\[\]"]', '', 'g')), '^#+', 'tmp_'))::oid::int $f$;
CREATE OR REPLACE FUNCTION object_id(text, text) RETURNS int LANGUAGE sql STABLE AS $f$ SELECT object_id($1) $f$;

-- date parts: the part is passed quoted ('day', 'dd', 'd', ...); DATEFIRST is 7 (Sunday = 1).
CREATE OR REPLACE FUNCTION tsql_part(text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE lower($1)
    WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dy' THEN 'dayofyear' WHEN 'y' THEN 'dayofyear'
    WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week'
    WHEN 'dw' THEN 'weekday' WHEN 'w' THEN 'weekday' WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute'
    WHEN 'ss' THEN 'second' WHEN 's' THEN 'second' WHEN 'ms' THEN 'millisecond' WHEN 'isowk' THEN 'iso_week' WHEN 'isoww' THEN 'iso_week'
    ELSE lower($1) END $f$;
CREATE OR REPLACE FUNCTION dateadd(text, double precision, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE tsql_part($1)
    WHEN 'year' THEN $3 + make_interval(years => trunc($2)::int)
    WHEN 'quarter' THEN $3 + make_interval(months => 3 * trunc($2)::int)
    WHEN 'month' THEN $3 + make_interval(months => trunc($2)::int)
    WHEN 'week' THEN $3 + make_interval(days => 7 * trunc($2)::int)
    WHEN 'hour' THEN $3 + make_interval(hours => trunc($2)::int)
    WHEN 'minute' THEN $3 + make_interval(mins => trunc($2)::int)
    WHEN 'second' THEN $3 + make_interval(secs => trunc($2))
    WHEN 'millisecond' THEN $3 + make_interval(secs => trunc($2) / 1000)
    ELSE $3 + make_interval(days => trunc($2)::int) END $f$;
CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE tsql_part($1)
    WHEN 'year' THEN extract(year FROM $3)::int - extract(year FROM $2)::int
    WHEN 'quarter' THEN (extract(year FROM $3)::int * 4 + extract(quarter FROM $3)::int) - (extract(year FROM $2)::int * 4 + extract(quarter FROM $2)::int)
    WHEN 'month' THEN (extract(year FROM $3)::int * 12 + extract(month FROM $3)::int) - (extract(year FROM $2)::int * 12 + extract(month FROM $2)::int)
    WHEN 'week' THEN (($3::date - extract(dow FROM $3)::int) - ($2::date - extract(dow FROM $2)::int)) / 7
    WHEN 'hour' THEN floor(extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
    WHEN 'minute' THEN floor(extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
    WHEN 'second' THEN floor(extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2)))::int
    WHEN 'millisecond' THEN floor(extract(epoch FROM $3 - $2) * 1000)::int
    ELSE $3::date - $2::date END $f$;
CREATE OR REPLACE FUNCTION datediff(text, time, time) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT datediff($1, '2000-01-01'::date + $2, '2000-01-01'::date + $3) $f$;
CREATE OR REPLACE FUNCTION datediff(text, text, text) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT datediff($1, $2::timestamp, $3::timestamp) $f$;
CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE tsql_part($1)
    WHEN 'year' THEN extract(year FROM $2)::int WHEN 'quarter' THEN extract(quarter FROM $2)::int
    WHEN 'month' THEN extract(month FROM $2)::int WHEN 'dayofyear' THEN extract(doy FROM $2)::int
    WHEN 'week' THEN (extract(doy FROM $2)::int - 1 + extract(dow FROM date_trunc('year', $2))::int) / 7 + 1
    WHEN 'weekday' THEN extract(dow FROM $2)::int + 1 WHEN 'hour' THEN extract(hour FROM $2)::int
    WHEN 'minute' THEN extract(minute FROM $2)::int WHEN 'second' THEN floor(extract(second FROM $2))::int
    WHEN 'millisecond' THEN (extract(milliseconds FROM $2)::int % 1000) WHEN 'iso_week' THEN extract(week FROM $2)::int
    ELSE extract(day FROM $2)::int END $f$;
CREATE OR REPLACE FUNCTION datename(text, timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE tsql_part($1) WHEN 'month' THEN trim(to_char($2, 'Month')) WHEN 'weekday' THEN trim(to_char($2, 'Day'))
    ELSE datepart($1, $2)::text END $f$;

CREATE OR REPLACE FUNCTION datediff(text, timestamp, text) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT datediff($1, $2, $3::timestamp) $f$;
CREATE OR REPLACE FUNCTION datediff(text, text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS
  $f$ SELECT datediff($1, $2::timestamp, $3) $f$;
CREATE OR REPLACE FUNCTION dateadd(text, double precision, text) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
  $f$ SELECT dateadd($1, $2, $3::timestamp) $f$;
CREATE OR REPLACE FUNCTION datepart(text, text) RETURNS int LANGUAGE sql IMMUTABLE AS $f$ SELECT datepart($1, $2::timestamp) $f$;
-- CONVERT(type, x, style)
CREATE OR REPLACE FUNCTION tsql_style(int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE $1 WHEN 1 THEN 'MM/DD/YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 3 THEN 'DD/MM/YY' WHEN 103 THEN 'DD/MM/YYYY'
    WHEN 4 THEN 'DD.MM.YY' WHEN 104 THEN 'DD.MM.YYYY' WHEN 5 THEN 'DD-MM-YY' WHEN 105 THEN 'DD-MM-YYYY'
    WHEN 106 THEN 'DD Mon YYYY' WHEN 8 THEN 'HH24:MI:SS' WHEN 108 THEN 'HH24:MI:SS' WHEN 11 THEN 'YY/MM/DD' WHEN 111 THEN 'YYYY/MM/DD'
    WHEN 12 THEN 'YYMMDD' WHEN 112 THEN 'YYYYMMDD' WHEN 114 THEN 'HH24:MI:SS:MS' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS'
    WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS'
    WHEN 23 THEN 'YYYY-MM-DD' WHEN 126 THEN 'YYYY-MM-DD"T"HH24:MI:SS.MS' ELSE 'Mon DD YYYY HH12:MIAM' END $f$;
CREATE OR REPLACE FUNCTION convert_style(timestamp, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT to_char($1, tsql_style($2)) $f$;
CREATE OR REPLACE FUNCTION convert_style(text, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 $f$;
CREATE OR REPLACE FUNCTION convert_style(numeric, int) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT $1::text $f$;
CREATE OR REPLACE FUNCTION parse_style(text, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT to_timestamp($1, tsql_style($2))::timestamp $f$;
CREATE OR REPLACE FUNCTION parse_style(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 $f$;
-- FORMAT(x, '.NET format')
CREATE OR REPLACE FUNCTION format_net(timestamp, text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
  SELECT to_char($1, pg_catalog.replace(pg_catalog.replace(pg_catalog.replace(pg_catalog.replace(pg_catalog.replace(pg_catalog.replace(pg_catalog.replace($2 COLLATE "C",
    'yyyy', 'YYYY'), 'yy', 'YY'), 'dd', 'DD'), 'HH', 'HH24'), 'mm', 'MI'), 'ss', 'SS'), 'hh', 'HH12')) $f$;
CREATE OR REPLACE FUNCTION format_net(numeric, text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$
  SELECT CASE WHEN upper($2) LIKE 'N%' THEN trim(to_char($1, 'FM999,999,999,999,990' ||
      CASE WHEN length($2) > 1 AND substr($2, 2)::int > 0 THEN '.' || repeat('0', substr($2, 2)::int) ELSE '' END))
    ELSE $1::text END $f$;

CREATE OR REPLACE FUNCTION format_net(double precision, text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT format_net($1::numeric, $2) $f$;
-- a value as SQL Server writes it in CONCAT and CONVERT(NVARCHAR, x): bit as 0/1
DROP FUNCTION IF EXISTS tsql_str(boolean);
CREATE OR REPLACE FUNCTION tsql_str(anynonarray) RETURNS text LANGUAGE sql IMMUTABLE AS
  $f$ SELECT CASE WHEN pg_typeof($1) = 'boolean'::regtype THEN (CASE $1::text WHEN 'true' THEN '1' ELSE '0' END) ELSE $1::text END $f$;
CREATE OR REPLACE FUNCTION tsql_str(text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 $f$;
-- text + text
CREATE OR REPLACE FUNCTION tsql_concat(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 || $2 $f$;
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql_concat);
  END IF;
END $$;

-- ISNULL(x, number) / ISNULL(x, ''): the replacement takes the type of x
CREATE OR REPLACE FUNCTION isnull_num(text, numeric) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2::text) $f$;
CREATE OR REPLACE FUNCTION isnull_num(boolean, numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2 <> 0) $f$;
CREATE OR REPLACE FUNCTION isnull_num(integer, integer) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2) $f$;
CREATE OR REPLACE FUNCTION isnull_num(bigint, bigint) RETURNS bigint LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2) $f$;
CREATE OR REPLACE FUNCTION isnull_num(numeric, numeric) RETURNS numeric LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2) $f$;
CREATE OR REPLACE FUNCTION isnull_num(double precision, double precision) RETURNS double precision LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2) $f$;
CREATE OR REPLACE FUNCTION isnull_num(timestamp, numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, '1900-01-01'::timestamp + make_interval(days => $2::int)) $f$;
CREATE OR REPLACE FUNCTION isnull_str(text, text) RETURNS text LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, $2) $f$;
CREATE OR REPLACE FUNCTION isnull_str(integer, text) RETURNS integer LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, 0) $f$;
CREATE OR REPLACE FUNCTION isnull_str(bigint, text) RETURNS bigint LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, 0) $f$;
CREATE OR REPLACE FUNCTION isnull_str(numeric, text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, 0) $f$;
CREATE OR REPLACE FUNCTION isnull_str(double precision, text) RETURNS double precision LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, 0) $f$;
CREATE OR REPLACE FUNCTION isnull_str(boolean, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, false) $f$;
CREATE OR REPLACE FUNCTION isnull_str(timestamp, text) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $f$ SELECT coalesce($1, '1900-01-01'::timestamp) $f$;

-- text compared with / added to a number: T-SQL converts the text to the number's type
DO $$ DECLARE op text; ty text; fn text; BEGIN
  FOREACH ty IN ARRAY ARRAY['integer', 'bigint', 'numeric', 'timestamp', 'date', 'time'] LOOP
    FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
      fn := 'tsql_cmp_' || (CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END) || '_' || ty;
      EXECUTE format('CREATE OR REPLACE FUNCTION %s_tn(text, %s) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT nullif(btrim($1), '''')::%s %s $2 OR (btrim($1) = '''' AND %s) $f$', fn, ty, ty, op, CASE WHEN ty IN ('integer', 'bigint', 'numeric') THEN '0 ' || op || ' $2' ELSE 'false' END);
      EXECUTE format('CREATE OR REPLACE FUNCTION %s_nt(%s, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 %s nullif(btrim($2), '''')::%s OR (btrim($2) = '''' AND %s) $f$', fn, ty, op, ty, CASE WHEN ty IN ('integer', 'bigint', 'numeric') THEN '$1 ' || op || ' 0' ELSE 'false' END);
      IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = op AND oprleft = 'text'::regtype AND oprright = ty::regtype) THEN
        EXECUTE format('CREATE OPERATOR %s (LEFTARG = text, RIGHTARG = %s, FUNCTION = %s_tn)', op, ty, fn);
        EXECUTE format('CREATE OPERATOR %s (LEFTARG = %s, RIGHTARG = text, FUNCTION = %s_nt)', op, ty, fn);
      END IF;
    END LOOP;
    CONTINUE WHEN ty IN ('timestamp', 'date', 'time');
    EXECUTE format('CREATE OR REPLACE FUNCTION tsql_add_tn_%s(text, %s) RETURNS %s LANGUAGE sql IMMUTABLE AS $f$ SELECT $1::%s + $2 $f$', ty, ty, ty, ty);
    EXECUTE format('CREATE OR REPLACE FUNCTION tsql_add_nt_%s(%s, text) RETURNS %s LANGUAGE sql IMMUTABLE AS $f$ SELECT $1 + $2::%s $f$', ty, ty, ty, ty);
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = ty::regtype) THEN
      EXECUTE format('CREATE OPERATOR + (LEFTARG = text, RIGHTARG = %s, FUNCTION = tsql_add_tn_%s)', ty, ty);
      EXECUTE format('CREATE OPERATOR + (LEFTARG = %s, RIGHTARG = text, FUNCTION = tsql_add_nt_%s)', ty, ty);
    END IF;
  END LOOP;
END $$;
-- text values (parameters) assigned to number, date and bit columns
DO $$ DECLARE ty text; BEGIN
  FOREACH ty IN ARRAY ARRAY['integer', 'bigint', 'smallint', 'numeric', 'double precision', 'real', 'timestamp', 'date', 'time', 'boolean'] LOOP
    IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = 'text'::regtype AND casttarget = ty::regtype) THEN
      EXECUTE format('CREATE CAST (text AS %s) WITH INOUT AS ASSIGNMENT', ty);
    END IF;
  END LOOP;
END $$;
-- catalog views as SQL Server shows them
CREATE OR REPLACE VIEW tsql_is_tables AS
  SELECT coalesce(n.name, t.table_name)::text COLLATE ci AS table_name, 'dbo'::text AS table_schema, 'BASE TABLE'::text AS table_type
  FROM information_schema.tables t LEFT JOIN sqlserver_names n ON n.lname = t.table_name
  WHERE t.table_schema = 'public' AND t.table_type = 'BASE TABLE';
CREATE OR REPLACE VIEW tsql_is_columns AS
  SELECT coalesce(nt.name, c.table_name)::text COLLATE ci AS table_name, coalesce(nc.name, c.column_name)::text COLLATE ci AS column_name,
    CASE c.data_type WHEN 'integer' THEN 'int' WHEN 'character varying' THEN 'nvarchar' WHEN 'text' THEN 'nvarchar' WHEN 'boolean' THEN 'bit'
      WHEN 'timestamp without time zone' THEN 'datetime' WHEN 'double precision' THEN 'float' WHEN 'numeric' THEN 'decimal' ELSE c.data_type END AS data_type,
    CASE WHEN c.data_type = 'text' THEN -1 ELSE c.character_maximum_length END::int AS character_maximum_length,
    c.is_nullable::text AS is_nullable, c.column_default::text AS column_default, c.ordinal_position::int AS ordinal_position,
    c.numeric_precision::int AS numeric_precision, c.numeric_scale::int AS numeric_scale
  FROM information_schema.columns c LEFT JOIN sqlserver_names nt ON nt.lname = c.table_name LEFT JOIN sqlserver_names nc ON nc.lname = c.column_name
  WHERE c.table_schema = 'public' AND c.table_name NOT LIKE 'sqlserver\_%';
CREATE OR REPLACE VIEW tsql_sys_tables AS
  SELECT coalesce(n.name, c.relname)::text COLLATE ci AS name, c.oid::int AS object_id, 'U'::text AS type
  FROM pg_class c JOIN pg_namespace s ON s.oid = c.relnamespace LEFT JOIN sqlserver_names n ON n.lname = c.relname
  WHERE s.nspname = 'public' AND c.relkind = 'r' AND c.relname NOT LIKE 'sqlserver\_%';
CREATE OR REPLACE FUNCTION sqlserver_helpers_version() RETURNS int LANGUAGE sql AS $f$ SELECT 12 $f$;
