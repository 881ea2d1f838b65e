-- Stand-in for the Oracle server, which can't be had here: gives PostgreSQL what the program
-- reads from Oracle, in the schema oracle on the login role's search_path. Everything is computed
-- from PostgreSQL's catalogs for the tables that the connecting role owns, names as stored.
SET client_min_messages = warning;
DROP SCHEMA IF EXISTS oracle CASCADE;
CREATE SCHEMA oracle;
GRANT USAGE ON SCHEMA oracle TO PUBLIC;
ALTER DEFAULT PRIVILEGES IN SCHEMA oracle GRANT SELECT ON TABLES TO PUBLIC;

CREATE VIEW oracle.dual AS SELECT LOCALTIMESTAMP(0) AS sysdate;

CREATE FUNCTION oracle.nvl(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';

CREATE VIEW oracle.user_tables AS
SELECT c.relname::varchar AS table_name, c.oid AS table_oid
FROM   pg_class c JOIN pg_namespace n ON n.oid = c.relnamespace
WHERE  c.relkind IN ('r', 'p') AND pg_get_userbyid(c.relowner) = current_user
AND    n.nspname NOT IN ('pg_catalog', 'information_schema', 'pg_toast');

CREATE VIEW oracle.user_tab_comments AS
SELECT table_name, obj_description(table_oid, 'pg_class')::varchar AS comments
FROM   oracle.user_tables;

CREATE VIEW oracle.user_tab_columns AS
SELECT t.table_name, a.attname::varchar AS column_name, a.attnum::integer AS column_id,
       CASE ty.typname WHEN 'varchar' THEN 'VARCHAR2' WHEN 'text' THEN 'VARCHAR2' WHEN 'bpchar' THEN 'CHAR'
            WHEN 'numeric' THEN 'NUMBER' WHEN 'int2' THEN 'NUMBER' WHEN 'int4' THEN 'NUMBER' WHEN 'int8' THEN 'NUMBER'
            WHEN 'date' THEN 'DATE' WHEN 'timestamp' THEN 'DATE' ELSE upper(ty.typname) END::varchar AS data_type,
       CASE WHEN ty.typname IN ('varchar', 'bpchar') AND a.atttypmod > 4 THEN a.atttypmod - 4
            WHEN ty.typname = 'text' THEN 4000
            WHEN ty.typname IN ('numeric', 'int2', 'int4', 'int8') THEN 22
            WHEN ty.typname IN ('date', 'timestamp') THEN 7
            ELSE a.attlen END::integer AS data_length,
       CASE WHEN ty.typname = 'numeric' AND a.atttypmod >= 4 THEN (a.atttypmod - 4) >> 16 END AS data_precision,
       CASE WHEN ty.typname = 'numeric' AND a.atttypmod >= 4 THEN (a.atttypmod - 4) & 65535
            WHEN ty.typname IN ('int2', 'int4', 'int8') THEN 0 END AS data_scale
FROM   oracle.user_tables t
       JOIN pg_attribute a ON a.attrelid = t.table_oid AND a.attnum > 0 AND NOT a.attisdropped
       JOIN pg_type ty ON ty.oid = a.atttypid;

CREATE VIEW oracle.user_col_comments AS
SELECT t.table_name, a.attname::varchar AS column_name,
       col_description(t.table_oid, a.attnum)::varchar AS comments
FROM   oracle.user_tables t
       JOIN pg_attribute a ON a.attrelid = t.table_oid AND a.attnum > 0 AND NOT a.attisdropped;
