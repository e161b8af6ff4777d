// SQL Server stand-in: the PostgreSQL side of the catalog. Each SQL Server database is a schema of
// one PostgreSQL database; names are kept lower-case there and their defined case (and declared
// SQL Server type) in the object's comment ("Name<TAB>nvarchar(50)"); views keep their T-SQL text.
using Npgsql;

namespace SqlServerStandIn;

sealed class ColMeta
{
    public string Name;       // defined case
    public string PgName;
    public SqlType Decl;      // declared SQL Server type (from the comment), null when unknown
    public string PgType;     // format_type
    public bool NotNull, Identity, Key;
}

sealed class TableMeta
{
    public uint Oid;
    public string Schema, PgName, Name;
    public char Kind;
    public bool Temp;
    public Dictionary<int, ColMeta> Cols = new();
}

static class Catalog
{
    public static int Version;                 // bumped by every DDL: the metadata cache is dropped
    static readonly Dictionary<uint, TableMeta> cache = new();
    static int cacheVersion = -1;
    static readonly object gate = new();

    public static string Q(string ident) => "\"" + (ident ?? "").ToLowerInvariant().Replace("\"", "\"\"") + "\"";
    public static string Lit(string s) => s == null ? "NULL" : "'" + s.Replace("\0", "").Replace("'", "''") + "'";

    public static void Bump() { lock (gate) Version++; }

    public static string Comment(string name, SqlType decl) => decl == null ? name : name + "\t" + decl;

    /// <summary>Looks up the tables (and views) behind result columns.</summary>
    public static Dictionary<uint, TableMeta> Tables(NpgsqlConnection cn, IEnumerable<uint> oids)
    {
        var want = oids.Where(o => o != 0).Distinct().ToList();
        var res = new Dictionary<uint, TableMeta>();
        var missing = new List<uint>();
        lock (gate)
        {
            if (cacheVersion != Version) { cache.Clear(); cacheVersion = Version; }
            foreach (var o in want) if (cache.TryGetValue(o, out var m)) res[o] = m; else missing.Add(o);
        }
        if (missing.Count == 0) return res;
        using (var cmd = new NpgsqlCommand(@"SELECT c.oid, n.nspname, c.relname, c.relkind, obj_description(c.oid,'pg_class'),
              a.attnum, a.attname, col_description(c.oid,a.attnum), format_type(a.atttypid,a.atttypmod), a.attnotnull, a.attidentity <> '',
              EXISTS(SELECT 1 FROM pg_index i WHERE i.indrelid=c.oid AND i.indisprimary AND a.attnum = ANY(i.indkey)),
              n.oid = pg_my_temp_schema()
              FROM pg_class c JOIN pg_namespace n ON n.oid=c.relnamespace
              JOIN pg_attribute a ON a.attrelid=c.oid AND a.attnum>0 AND NOT a.attisdropped
              WHERE c.oid = ANY(@o) ORDER BY c.oid, a.attnum", cn))
        {
            cmd.Parameters.AddWithValue("o", missing.Select(x => (long)x).ToArray());
            using var r = cmd.ExecuteReader();
            while (r.Read())
            {
                uint oid = (uint)Convert.ToInt64(r.GetValue(0));
                if (!res.TryGetValue(oid, out var t))
                {
                    string tc = r.IsDBNull(4) ? null : r.GetString(4);
                    t = new TableMeta { Oid = oid, Schema = r.GetString(1), PgName = r.GetString(2), Kind = r.GetChar(3), Temp = r.GetBoolean(12) };
                    t.Name = string.IsNullOrEmpty(tc) ? t.PgName : tc.Split('\t')[0];
                    res[oid] = t;
                }
                string cc = r.IsDBNull(7) ? null : r.GetString(7);
                var parts = cc?.Split('\t');
                var col = new ColMeta
                {
                    PgName = r.GetString(6),
                    Name = string.IsNullOrEmpty(cc) ? r.GetString(6) : parts[0],
                    Decl = parts != null && parts.Length > 1 ? SqlType.Parse(parts[1]) : null,
                    PgType = r.GetString(8),
                    NotNull = r.GetBoolean(9),
                    Identity = r.GetBoolean(10),
                    Key = r.GetBoolean(11)
                };
                t.Cols[r.GetInt16(5)] = col;
            }
        }
        lock (gate) foreach (var kv in res) cache[kv.Key] = kv.Value;
        return res;
    }

    /// <summary>The SQL Server type a PostgreSQL type name goes out as, when nothing was declared.</summary>
    public static SqlType FromPg(string pgType)
    {
        string t = pgType.ToLowerInvariant();
        int p = t.IndexOf('(');
        string args = p > 0 ? t.Substring(p + 1).TrimEnd(')') : null;
        string b = p > 0 ? t.Substring(0, p).Trim() : t;
        switch (b)
        {
            case "integer": case "int4": return new SqlType(ST.Int);
            case "smallint": case "int2": return new SqlType(ST.SmallInt);
            case "bigint": case "int8": return new SqlType(ST.BigInt);
            case "boolean": case "bool": return new SqlType(ST.Bit);
            case "numeric":
                if (args != null) { var a = args.Split(','); return new SqlType(ST.Decimal, 0, byte.Parse(a[0]), a.Length > 1 ? byte.Parse(a[1]) : (byte)0); }
                return new SqlType(ST.Decimal, 0, 38, 255); // scale decided from the values
            case "double precision": case "float8": return new SqlType(ST.Float);
            case "real": case "float4": return new SqlType(ST.Real);
            case "date": return new SqlType(ST.Date);
            case "timestamp without time zone": case "timestamp": case "timestamp with time zone": case "timestamptz": return new SqlType(ST.DateTime);
            case "time without time zone": case "time": return new SqlType(ST.Time);
            case "bytea": return new SqlType(ST.VarBinary, -1);
            case "uuid": return new SqlType(ST.Guid);
            case "character varying": case "varchar": case "character": case "bpchar":
                if (args != null && int.TryParse(args, out int n)) return new SqlType(ST.NVarChar, n);
                return new SqlType(ST.NVarChar, 0);
        }
        return new SqlType(ST.NVarChar, 0); // text, citext, name, xml...: length decided from the values
    }

    /// <summary>
    /// LEFT, RIGHT and SUBSTRING here turn a negative length into zero and return an empty string,
    /// where SQL Server raises an invalid length error for a negative length.
    /// </summary>
    public const string Bootstrap = @"
CREATE SCHEMA IF NOT EXISTS standin;
CREATE EXTENSION IF NOT EXISTS citext SCHEMA standin;
CREATE SCHEMA IF NOT EXISTS sys;
CREATE SCHEMA IF NOT EXISTS standin_is;
SET search_path = standin;
CREATE TABLE IF NOT EXISTS standin.databases(id serial PRIMARY KEY, name text NOT NULL, schema text UNIQUE NOT NULL,
  created timestamp(3) DEFAULT localtimestamp, datafile text, logfile text, logical text, user_access int DEFAULT 0, state text DEFAULT 'ONLINE');
CREATE TABLE IF NOT EXISTS standin.views(id serial PRIMARY KEY, db text NOT NULL, name text NOT NULL, orig text NOT NULL, definition text NOT NULL, UNIQUE(db, name));
CREATE TABLE IF NOT EXISTS standin.configurations(configuration_id int PRIMARY KEY, name text UNIQUE, value int, value_in_use int, minimum int, maximum int, is_advanced int, description text);
CREATE UNLOGGED TABLE IF NOT EXISTS standin.sessions(spid int PRIMARY KEY, dbid int, loginame text, hostname text, program_name text, login_time timestamp(3) DEFAULT localtimestamp);
TRUNCATE standin.sessions;
INSERT INTO standin.configurations VALUES
  (518,'show advanced options',0,0,0,1,0,'show advanced options'),
  (16390,'xp_cmdshell',0,0,0,1,1,'Enable or disable command shell'),
  (16388,'Ole Automation Procedures',0,0,0,1,1,'Enable or disable Ole Automation Procedures')
  ON CONFLICT DO NOTHING;

CREATE OR REPLACE FUNCTION standin.tcat(a text, b text) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT (a || b)::citext';
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator o JOIN pg_namespace n ON n.oid=o.oprnamespace WHERE n.nspname='standin' AND o.oprname='+' AND o.oprleft='text'::regtype) THEN
    CREATE OPERATOR standin.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = standin.tcat);
  END IF;
END $$;
CREATE OR REPLACE FUNCTION standin.tsadd(a timestamp, b numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT a + b * interval '1 day'$$;
CREATE OR REPLACE FUNCTION standin.tssub(a timestamp, b numeric) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT a - b * interval '1 day'$$;
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator o JOIN pg_namespace n ON n.oid=o.oprnamespace WHERE n.nspname='standin' AND o.oprname='+' AND o.oprleft='timestamp'::regtype) THEN
    CREATE OPERATOR standin.+ (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = standin.tsadd);
    CREATE OPERATOR standin.- (LEFTARG = timestamp, RIGHTARG = numeric, FUNCTION = standin.tssub);
  END IF;
END $$;
-- nvarchar compared with a number: SQL Server converts the text to the number ('' is 0).
CREATE OR REPLACE FUNCTION standin.tnum(a text) RETURNS numeric LANGUAGE sql IMMUTABLE AS $$SELECT CASE WHEN btrim(a) = '' THEN 0 ELSE btrim(a)::numeric END$$;
DO $$ DECLARE o text[]; BEGIN
  FOREACH o SLICE 1 IN ARRAY ARRAY[['=','eq'],['<>','ne'],['<','lt'],['>','gt'],['<=','le'],['>=','ge']] LOOP
    EXECUTE format('CREATE OR REPLACE FUNCTION standin.tn%s(a standin.citext, b numeric) RETURNS boolean LANGUAGE sql IMMUTABLE AS ''SELECT standin.tnum(a) %s b''', o[2], o[1]);
    EXECUTE format('CREATE OR REPLACE FUNCTION standin.nt%s(a numeric, b standin.citext) RETURNS boolean LANGUAGE sql IMMUTABLE AS ''SELECT a %s standin.tnum(b)''', o[2], o[1]);
    IF NOT EXISTS (SELECT 1 FROM pg_operator p JOIN pg_namespace n ON n.oid=p.oprnamespace WHERE n.nspname='standin' AND p.oprname=o[1] AND p.oprleft='standin.citext'::regtype AND p.oprright='numeric'::regtype) THEN
      EXECUTE format('CREATE OPERATOR standin.%s (LEFTARG = standin.citext, RIGHTARG = numeric, FUNCTION = standin.tn%s)', o[1], o[2]);
      EXECUTE format('CREATE OPERATOR standin.%s (LEFTARG = numeric, RIGHTARG = standin.citext, FUNCTION = standin.nt%s)', o[1], o[2]);
    END IF;
  END LOOP;
END $$;

CREATE OR REPLACE FUNCTION standin.tleft(s text, n int) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT left(s, greatest(n,0))::citext';
CREATE OR REPLACE FUNCTION standin.tright(s text, n int) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT right(s, greatest(n,0))::citext';
CREATE OR REPLACE FUNCTION standin.tsubstring(s text, st int, n int) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT substring(s from st for greatest(n,0))::citext';
CREATE OR REPLACE FUNCTION standin.tupper(s text) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT upper(s)::citext';
CREATE OR REPLACE FUNCTION standin.tlower(s text) RETURNS citext LANGUAGE sql IMMUTABLE AS 'SELECT lower(s)::citext';
CREATE OR REPLACE FUNCTION standin.tltrim(s text) RETURNS citext LANGUAGE sql IMMUTABLE AS $$SELECT ltrim(s, ' ')::citext$$;
CREATE OR REPLACE FUNCTION standin.trtrim(s text) RETURNS citext LANGUAGE sql IMMUTABLE AS $$SELECT rtrim(s, ' ')::citext$$;
CREATE OR REPLACE FUNCTION standin.ttrim(s text) RETURNS citext LANGUAGE sql IMMUTABLE AS $$SELECT btrim(s, ' ')::citext$$;
CREATE OR REPLACE FUNCTION standin.tlen(s text) RETURNS int LANGUAGE sql IMMUTABLE AS $$SELECT length(rtrim(s, ' '))$$;
CREATE OR REPLACE FUNCTION standin.treplace(s text, a text, b text) RETURNS citext LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN a = '' THEN s ELSE regexp_replace(s, regexp_replace(a, '([\\^$.|?*+()\[\]{}])', '\\\1', 'g'), replace(b, '\', '\\'), 'gi') END::citext$$;
CREATE OR REPLACE FUNCTION standin.tcharindex(a text, b text, st int DEFAULT 1) RETURNS int LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN a IS NULL OR b IS NULL THEN NULL WHEN strpos(lower(substr(b, greatest(st,1))), lower(a)) = 0 THEN 0
           ELSE strpos(lower(substr(b, greatest(st,1))), lower(a)) + greatest(st,1) - 1 END$$;
CREATE OR REPLACE FUNCTION standin.tstuff(s text, st int, n int, r text) RETURNS citext LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN s IS NULL OR st < 1 OR st > length(s) + 1 THEN NULL ELSE overlay(s placing coalesce(r,'') from st for n) END::citext$$;
CREATE OR REPLACE FUNCTION standin.tstr(x numeric, ln int DEFAULT 10, dc int DEFAULT 0) RETURNS citext LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE s text;
BEGIN
  IF x IS NULL THEN RETURN NULL; END IF;
  s := round(x, greatest(dc,0))::text;
  IF length(s) > ln THEN
    s := round(x, 0)::text;
    IF length(s) > ln THEN RETURN repeat('*', ln)::citext; END IF;
  END IF;
  RETURN lpad(s, ln)::citext;
END $$;
CREATE OR REPLACE FUNCTION standin.tquotename(s text, q text DEFAULT '[') RETURNS citext LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN q IN ('[',']') THEN '[' || replace(s, ']', ']]') || ']' WHEN q = '''' THEN '''' || replace(s, '''', '''''') || ''''
           ELSE '""' || replace(s, '""', '""""') || '""' END::citext$$;
CREATE OR REPLACE FUNCTION standin.tyear(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(year from d)::int';
CREATE OR REPLACE FUNCTION standin.tmonth(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(month from d)::int';
CREATE OR REPLACE FUNCTION standin.tday(d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT extract(day from d)::int';
CREATE OR REPLACE FUNCTION standin.tpart(p text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE lower(p) WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'year' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter' WHEN 'quarter' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'month' THEN 'month' WHEN 'dy' THEN 'doy' WHEN 'y' THEN 'doy' WHEN 'dayofyear' THEN 'doy'
    WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'day' THEN 'day' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'week' THEN 'week'
    WHEN 'dw' THEN 'dow' WHEN 'weekday' THEN 'dow' WHEN 'hh' THEN 'hour' WHEN 'hour' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'minute' THEN 'minute'
    WHEN 'ss' THEN 'second' WHEN 's' THEN 'second' WHEN 'second' THEN 'second' WHEN 'ms' THEN 'millisecond' WHEN 'millisecond' THEN 'millisecond' ELSE lower(p) END$$;
CREATE OR REPLACE FUNCTION standin.tdatepart(p text, d timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE standin.tpart(p) WHEN 'dow' THEN extract(dow from d)::int + 1 WHEN 'second' THEN floor(extract(second from d))::int
    WHEN 'millisecond' THEN (extract(milliseconds from d)::int % 1000) ELSE date_part(standin.tpart(p), d)::int END$$;
CREATE OR REPLACE FUNCTION standin.tdateadd(p text, n numeric, d timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE standin.tpart(p) WHEN 'year' THEN d + trunc(n) * interval '1 year' WHEN 'quarter' THEN d + trunc(n) * interval '3 month'
    WHEN 'month' THEN d + trunc(n) * interval '1 month' WHEN 'week' THEN d + trunc(n) * interval '7 day'
    WHEN 'hour' THEN d + trunc(n) * interval '1 hour' WHEN 'minute' THEN d + trunc(n) * interval '1 minute'
    WHEN 'second' THEN d + trunc(n) * interval '1 second' WHEN 'millisecond' THEN d + trunc(n) * interval '1 millisecond'
    ELSE d + trunc(n) * interval '1 day' END$$;
CREATE OR REPLACE FUNCTION standin.tdatediff(p text, a timestamp, b timestamp) RETURNS int LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE standin.tpart(p)
    WHEN 'year' THEN extract(year from b)::int - extract(year from a)::int
    WHEN 'quarter' THEN (extract(year from b)::int * 4 + extract(quarter from b)::int) - (extract(year from a)::int * 4 + extract(quarter from a)::int)
    WHEN 'month' THEN (extract(year from b)::int * 12 + extract(month from b)::int) - (extract(year from a)::int * 12 + extract(month from a)::int)
    WHEN 'week' THEN ((b::date - extract(dow from b)::int) - (a::date - extract(dow from a)::int)) / 7
    WHEN 'hour' THEN floor(extract(epoch from date_trunc('hour', b) - date_trunc('hour', a)) / 3600)::int
    WHEN 'minute' THEN floor(extract(epoch from date_trunc('minute', b) - date_trunc('minute', a)) / 60)::int
    WHEN 'second' THEN floor(extract(epoch from date_trunc('second', b) - date_trunc('second', a)))::int
    WHEN 'millisecond' THEN floor(extract(epoch from b - a) * 1000)::int
    ELSE b::date - a::date END$$;
CREATE OR REPLACE FUNCTION standin.toint(x numeric) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT trunc(x)::int';
CREATE OR REPLACE FUNCTION standin.toint(x double precision) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT trunc(x)::int';
CREATE OR REPLACE FUNCTION standin.toint(x text) RETURNS int LANGUAGE sql IMMUTABLE AS 'SELECT trunc(btrim(x)::numeric)::int';
CREATE OR REPLACE FUNCTION standin.tisnumeric(x text) RETURNS int LANGUAGE sql IMMUTABLE AS
  $$SELECT CASE WHEN btrim(x) ~ '^[-+]?([0-9]+\.?[0-9]*|\.[0-9]+)([eE][-+]?[0-9]+)?$' THEN 1 ELSE 0 END$$;

CREATE OR REPLACE FUNCTION standin.cur_db() RETURNS text LANGUAGE sql STABLE AS
  $$SELECT coalesce((SELECT name FROM standin.databases WHERE schema = current_schema()), current_schema())$$;
CREATE OR REPLACE FUNCTION standin.db_name() RETURNS citext LANGUAGE sql STABLE AS 'SELECT standin.cur_db()::citext';
CREATE OR REPLACE FUNCTION standin.db_name(i int) RETURNS citext LANGUAGE sql STABLE AS 'SELECT name::citext FROM standin.databases WHERE id = i';
CREATE OR REPLACE FUNCTION standin.db_id() RETURNS int LANGUAGE sql STABLE AS 'SELECT id FROM standin.databases WHERE schema = current_schema()';
CREATE OR REPLACE FUNCTION standin.db_id(n text) RETURNS int LANGUAGE sql STABLE AS
  $$SELECT id FROM standin.databases WHERE schema = lower(btrim(n, '[]'))$$;
CREATE OR REPLACE FUNCTION standin.objname(o oid) RETURNS text LANGUAGE sql STABLE AS
  $$SELECT coalesce(nullif(split_part(obj_description(o, 'pg_class'), E'\t', 1), ''), (SELECT relname FROM pg_class WHERE oid = o))$$;
CREATE OR REPLACE FUNCTION standin.colname(o oid, n int) RETURNS text LANGUAGE sql STABLE AS
  $$SELECT coalesce(nullif(split_part(col_description(o, n), E'\t', 1), ''), (SELECT attname FROM pg_attribute WHERE attrelid = o AND attnum = n))$$;
CREATE OR REPLACE FUNCTION standin.pgdecl(t text) RETURNS text LANGUAGE sql IMMUTABLE AS $$
  SELECT CASE WHEN t = 'integer' THEN 'int' WHEN t = 'smallint' THEN 'smallint' WHEN t = 'bigint' THEN 'bigint'
    WHEN t LIKE 'numeric(%' THEN 'decimal' || substr(t, 8) WHEN t = 'numeric' THEN 'decimal(38,10)'
    WHEN t = 'double precision' THEN 'float' WHEN t = 'real' THEN 'real' WHEN t = 'date' THEN 'date'
    WHEN t LIKE 'timestamp%' THEN 'datetime' WHEN t LIKE 'time%' THEN 'time' WHEN t = 'bytea' THEN 'varbinary(max)'
    WHEN t = 'uuid' THEN 'uniqueidentifier' WHEN t = 'boolean' THEN 'bit'
    WHEN t LIKE 'character varying(%' THEN 'nvarchar' || substr(t, 18) ELSE 'nvarchar(max)' END$$;
CREATE OR REPLACE FUNCTION standin.coldecl(o oid, n int) RETURNS text LANGUAGE sql STABLE AS
  $$SELECT coalesce(nullif(split_part(col_description(o, n), E'\t', 2), ''),
     (SELECT standin.pgdecl(format_type(atttypid, atttypmod)) FROM pg_attribute WHERE attrelid = o AND attnum = n))$$;

CREATE OR REPLACE FUNCTION standin.splitname(n text) RETURNS text[] LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE parts text[] := '{}'; cur text := ''; i int := 1; c text; inb boolean := false;
BEGIN
  n := btrim(n);
  WHILE i <= length(n) LOOP
    c := substr(n, i, 1);
    IF inb THEN
      IF c = ']' THEN IF substr(n, i+1, 1) = ']' THEN cur := cur || ']'; i := i + 1; ELSE inb := false; END IF;
      ELSE cur := cur || c; END IF;
    ELSIF c = '[' THEN inb := true;
    ELSIF c = '""' THEN NULL;
    ELSIF c = '.' THEN parts := parts || cur; cur := '';
    ELSE cur := cur || c; END IF;
    i := i + 1;
  END LOOP;
  RETURN parts || cur;
END $$;
CREATE OR REPLACE FUNCTION standin.object_id(n text, t text DEFAULT NULL) RETURNS int LANGUAGE plpgsql STABLE AS $$
DECLARE p text[]; obj text; dbs text; r int; k char;
BEGIN
  IF n IS NULL THEN RETURN NULL; END IF;
  p := standin.splitname(n);
  obj := lower(p[array_length(p,1)]);
  t := upper(btrim(coalesce(t, '')));
  IF left(obj, 1) = '#' THEN
    SELECT c.oid::int, c.relkind INTO r, k FROM pg_class c WHERE c.relnamespace = pg_my_temp_schema() AND c.relname = obj AND c.relkind IN ('r','p','v');
    RETURN r;
  END IF;
  dbs := CASE WHEN array_length(p,1) >= 3 AND p[array_length(p,1)-2] <> '' THEN lower(p[array_length(p,1)-2]) ELSE current_schema() END;
  IF t IN ('', 'V') THEN
    SELECT 1073741824 + v.id INTO r FROM standin.views v WHERE v.db = dbs AND v.name = obj;
    IF r IS NOT NULL THEN RETURN r; END IF;
  END IF;
  SELECT c.oid::int, c.relkind INTO r, k FROM pg_class c JOIN pg_namespace s ON s.oid = c.relnamespace
    WHERE s.nspname = dbs AND c.relname = obj AND c.relkind IN ('r','p','v','S');
  IF r IS NULL OR (t = 'U' AND k NOT IN ('r','p')) OR (t = 'V' AND k <> 'v') THEN RETURN NULL; END IF;
  RETURN r;
END $$;
CREATE OR REPLACE FUNCTION standin.object_definition(i int) RETURNS citext LANGUAGE sql STABLE AS
  $$SELECT definition::citext FROM standin.views WHERE id = i - 1073741824$$;
CREATE OR REPLACE FUNCTION standin.object_name(i int) RETURNS citext LANGUAGE sql STABLE AS
  $$SELECT coalesce((SELECT orig FROM standin.views WHERE id = i - 1073741824), (SELECT standin.objname(i::oid) WHERE EXISTS (SELECT 1 FROM pg_class WHERE oid = i::oid)))::citext$$;
CREATE OR REPLACE FUNCTION standin.col_length(tb text, col text) RETURNS int LANGUAGE plpgsql STABLE AS $$
DECLARE o int; d text; l int;
BEGIN
  o := standin.object_id(tb);
  IF o IS NULL OR o >= 1073741824 THEN RETURN NULL; END IF;
  SELECT standin.coldecl(o::oid, a.attnum) INTO d FROM pg_attribute a WHERE a.attrelid = o::oid AND a.attname = lower((standin.splitname(col))[1]) AND a.attnum > 0 AND NOT a.attisdropped;
  IF d IS NULL THEN RETURN NULL; END IF;
  d := lower(d);
  IF d ~ '^n?(var)?char\(max\)' OR d ~ '^varbinary\(max\)' THEN RETURN -1; END IF;
  IF d ~ '^n(var)?char\(' THEN RETURN 2 * substring(d from '\((\d+)')::int; END IF;
  IF d ~ '^(var)?(char|binary)\(' THEN RETURN substring(d from '\((\d+)')::int; END IF;
  IF d ~ '^(decimal|numeric)' THEN
    l := coalesce(substring(d from '\((\d+)')::int, 18);
    RETURN CASE WHEN l <= 9 THEN 5 WHEN l <= 19 THEN 9 WHEN l <= 28 THEN 13 ELSE 17 END;
  END IF;
  RETURN CASE d WHEN 'int' THEN 4 WHEN 'smallint' THEN 2 WHEN 'tinyint' THEN 1 WHEN 'bigint' THEN 8 WHEN 'bit' THEN 1 WHEN 'float' THEN 8
    WHEN 'real' THEN 4 WHEN 'date' THEN 3 WHEN 'datetime' THEN 8 WHEN 'datetime2' THEN 8 WHEN 'money' THEN 8 WHEN 'uniqueidentifier' THEN 16
    WHEN 'ntext' THEN 16 WHEN 'text' THEN 16 WHEN 'image' THEN 16 ELSE 8 END;
END $$;
CREATE OR REPLACE FUNCTION standin.coltype(d text, OUT data_type text, OUT char_max int, OUT num_prec int, OUT radix int, OUT num_scale int, OUT dt_prec int)
LANGUAGE plpgsql IMMUTABLE AS $$
DECLARE b text; a text;
BEGIN
  d := lower(btrim(d));
  b := btrim(split_part(d, '(', 1));
  a := CASE WHEN position('(' in d) > 0 THEN btrim(split_part(split_part(d, '(', 2), ')', 1)) END;
  data_type := b;
  IF b IN ('nvarchar','varchar','nchar','char','varbinary','binary') THEN
    char_max := CASE WHEN a = 'max' THEN -1 ELSE coalesce(a::int, 1) END;
  ELSIF b IN ('ntext','text','image','xml') THEN char_max := CASE WHEN b = 'ntext' THEN 1073741823 WHEN b = 'xml' THEN -1 ELSE 2147483647 END;
  ELSIF b IN ('decimal','numeric') THEN
    num_prec := coalesce(split_part(a, ',', 1)::int, 18); num_scale := coalesce(nullif(split_part(a, ',', 2), '')::int, 0); radix := 10;
  ELSIF b = 'int' THEN num_prec := 10; num_scale := 0; radix := 10;
  ELSIF b = 'smallint' THEN num_prec := 5; num_scale := 0; radix := 10;
  ELSIF b = 'tinyint' THEN num_prec := 3; num_scale := 0; radix := 10;
  ELSIF b = 'bigint' THEN num_prec := 19; num_scale := 0; radix := 10;
  ELSIF b = 'money' THEN num_prec := 19; num_scale := 4; radix := 10;
  ELSIF b = 'float' THEN num_prec := 53; radix := 2;
  ELSIF b = 'real' THEN num_prec := 24; radix := 2;
  ELSIF b = 'date' THEN dt_prec := 0;
  ELSIF b IN ('datetime','smalldatetime') THEN dt_prec := CASE WHEN b = 'datetime' THEN 3 ELSE 0 END;
  ELSIF b IN ('datetime2','time') THEN dt_prec := 7;
  END IF;
END $$;
CREATE OR REPLACE FUNCTION standin.serverproperty(p text) RETURNS citext LANGUAGE sql STABLE AS $$
  SELECT CASE lower(p)
    WHEN 'instancedefaultdatapath' THEN current_setting('standin.datadir', true)
    WHEN 'instancedefaultlogpath' THEN current_setting('standin.datadir', true)
    WHEN 'instancedefaultbackuppath' THEN current_setting('standin.datadir', true)
    WHEN 'productversion' THEN '15.0.2000.5' WHEN 'productlevel' THEN 'RTM' WHEN 'edition' THEN 'Express Edition (64-bit)'
    WHEN 'engineedition' THEN '4' WHEN 'machinename' THEN current_setting('standin.host', true)
    WHEN 'servername' THEN current_setting('standin.host', true) WHEN 'instancename' THEN NULL
    WHEN 'collation' THEN 'Latin1_General_CI_AS' WHEN 'isintegratedsecurityonly' THEN '0' ELSE NULL END::citext$$;

CREATE OR REPLACE VIEW standin_is.tables AS
  SELECT standin.db_name() AS table_catalog, 'dbo'::citext AS table_schema, standin.objname(c.oid)::citext AS table_name,
         (CASE WHEN c.relkind = 'v' THEN 'VIEW' ELSE 'BASE TABLE' END)::citext AS table_type
    FROM pg_class c WHERE c.relnamespace = (SELECT oid FROM pg_namespace WHERE nspname = current_schema()) AND c.relkind IN ('r','p')
  UNION ALL
  SELECT standin.db_name(), 'dbo'::citext, v.orig::citext, 'VIEW'::citext FROM standin.views v WHERE v.db = current_schema();
CREATE OR REPLACE VIEW standin_is.views AS
  SELECT standin.db_name() AS table_catalog, 'dbo'::citext AS table_schema, v.orig::citext AS table_name, v.definition::citext AS view_definition,
         'NONE'::citext AS check_option, 'NO'::citext AS is_updatable FROM standin.views v WHERE v.db = current_schema();
CREATE OR REPLACE VIEW standin_is.columns AS
  SELECT standin.db_name() AS table_catalog, 'dbo'::citext AS table_schema, standin.objname(c.oid)::citext AS table_name,
         standin.colname(c.oid, a.attnum)::citext AS column_name,
         (SELECT count(*) FROM pg_attribute p WHERE p.attrelid = c.oid AND p.attnum > 0 AND p.attnum <= a.attnum AND NOT p.attisdropped)::int AS ordinal_position,
         nullif(split_part(col_description(c.oid, a.attnum), E'\t', 3), '')::citext AS column_default,
         (CASE WHEN a.attnotnull THEN 'NO' ELSE 'YES' END)::citext AS is_nullable,
         (t).data_type::citext AS data_type, (t).char_max AS character_maximum_length,
         (CASE WHEN (t).char_max > 0 AND (t).data_type IN ('nvarchar','nchar','ntext') THEN 2 * (t).char_max ELSE (t).char_max END) AS character_octet_length,
         (t).num_prec::smallint AS numeric_precision, (t).radix::smallint AS numeric_precision_radix, (t).num_scale AS numeric_scale,
         (t).dt_prec::smallint AS datetime_precision, NULL::citext AS character_set_catalog, NULL::citext AS character_set_schema,
         (CASE WHEN (t).data_type IN ('nvarchar','nchar','ntext') THEN 'UNICODE' WHEN (t).data_type IN ('varchar','char','text') THEN 'iso_1' END)::citext AS character_set_name,
         NULL::citext AS collation_catalog, NULL::citext AS collation_schema,
         (CASE WHEN (t).char_max IS NOT NULL AND (t).data_type NOT IN ('varbinary','binary','image') THEN 'Latin1_General_CI_AS' END)::citext AS collation_name,
         NULL::citext AS domain_catalog, NULL::citext AS domain_schema, NULL::citext AS domain_name,
         0::smallint AS is_sparse, 0::smallint AS is_column_set, 0::smallint AS is_filestream
    FROM pg_class c JOIN pg_attribute a ON a.attrelid = c.oid AND a.attnum > 0 AND NOT a.attisdropped
    CROSS JOIN LATERAL (SELECT standin.coltype(standin.coldecl(c.oid, a.attnum)) AS t) x
   WHERE c.relnamespace = (SELECT oid FROM pg_namespace WHERE nspname = current_schema()) AND c.relkind IN ('r','p','v');

CREATE OR REPLACE VIEW sys.databases AS
  SELECT d.name::citext AS name, d.id AS database_id, d.created AS create_date, 150::smallint AS compatibility_level,
         'Latin1_General_CI_AS'::citext AS collation_name, d.user_access::smallint AS user_access,
         (CASE d.user_access WHEN 1 THEN 'SINGLE_USER' WHEN 2 THEN 'RESTRICTED_USER' ELSE 'MULTI_USER' END)::citext AS user_access_desc,
         (CASE d.state WHEN 'ONLINE' THEN 0 ELSE 1 END)::smallint AS state, d.state::citext AS state_desc,
         0::smallint AS is_read_only, 'SIMPLE'::citext AS recovery_model_desc
    FROM standin.databases d;
CREATE OR REPLACE VIEW sys.sysprocesses AS
  SELECT s.spid::smallint AS spid, s.dbid::smallint AS dbid, s.loginame::citext AS loginame, s.hostname::citext AS hostname,
         s.program_name::citext AS program_name, s.login_time, 'sleeping'::citext AS status, 'AWAITING COMMAND'::citext AS cmd
    FROM standin.sessions s;
CREATE OR REPLACE VIEW sys.configurations AS
  SELECT configuration_id, name::citext AS name, value, minimum, maximum, value_in_use, description::citext AS description,
         1::smallint AS is_dynamic, is_advanced::smallint AS is_advanced FROM standin.configurations;
CREATE OR REPLACE VIEW sys.master_files AS
  SELECT d.id AS database_id, 1 AS file_id, 0::smallint AS type, 'ROWS'::citext AS type_desc, coalesce(d.logical, d.name)::citext AS name,
         d.datafile::citext AS physical_name, 'ONLINE'::citext AS state_desc, 1024 AS size FROM standin.databases d
  UNION ALL
  SELECT d.id, 2, 1::smallint, 'LOG'::citext, (coalesce(d.logical, d.name) || '_log')::citext, d.logfile::citext, 'ONLINE'::citext, 128 FROM standin.databases d;
";

    /// <summary>Comments giving the catalog views' columns their SQL Server names and types.</summary>
    public static readonly string[][] CatalogColumns =
    {
        new[] { "standin_is.tables", "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "TABLE_TYPE varchar(10)" },
        new[] { "standin_is.views", "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "VIEW_DEFINITION nvarchar(4000)", "CHECK_OPTION varchar(7)", "IS_UPDATABLE varchar(2)" },
        new[] { "standin_is.columns", "TABLE_CATALOG nvarchar(128)", "TABLE_SCHEMA nvarchar(128)", "TABLE_NAME nvarchar(128)", "COLUMN_NAME nvarchar(128)",
                "ORDINAL_POSITION int", "COLUMN_DEFAULT nvarchar(4000)", "IS_NULLABLE varchar(3)", "DATA_TYPE nvarchar(128)", "CHARACTER_MAXIMUM_LENGTH int",
                "CHARACTER_OCTET_LENGTH int", "NUMERIC_PRECISION tinyint", "NUMERIC_PRECISION_RADIX smallint", "NUMERIC_SCALE int", "DATETIME_PRECISION smallint",
                "CHARACTER_SET_CATALOG nvarchar(128)", "CHARACTER_SET_SCHEMA nvarchar(128)", "CHARACTER_SET_NAME nvarchar(128)", "COLLATION_CATALOG nvarchar(128)",
                "COLLATION_SCHEMA nvarchar(128)", "COLLATION_NAME nvarchar(128)", "DOMAIN_CATALOG nvarchar(128)", "DOMAIN_SCHEMA nvarchar(128)", "DOMAIN_NAME nvarchar(128)",
                "IS_SPARSE bit", "IS_COLUMN_SET bit", "IS_FILESTREAM bit" },
        new[] { "sys.databases", "name nvarchar(128)", "database_id int", "create_date datetime", "compatibility_level tinyint", "collation_name nvarchar(128)",
                "user_access tinyint", "user_access_desc nvarchar(60)", "state tinyint", "state_desc nvarchar(60)", "is_read_only bit", "recovery_model_desc nvarchar(60)" },
        new[] { "sys.sysprocesses", "spid smallint", "dbid smallint", "loginame nchar(128)", "hostname nchar(128)", "program_name nchar(128)", "login_time datetime", "status nchar(30)", "cmd nchar(32)" },
        new[] { "sys.configurations", "configuration_id int", "name nvarchar(35)", "value int", "minimum int", "maximum int", "value_in_use int", "description nvarchar(255)", "is_dynamic bit", "is_advanced bit" },
        new[] { "sys.master_files", "database_id int", "file_id int", "type tinyint", "type_desc nvarchar(60)", "name nvarchar(128)", "physical_name nvarchar(260)", "state_desc nvarchar(60)", "size int" },
    };

    /// <summary>The objects the system databases hold (created in their schemas).</summary>
    public const string SystemObjects = @"
CREATE TABLE IF NOT EXISTS msdb.backupset(backup_set_id serial PRIMARY KEY, database_name standin.citext, name standin.citext,
  backup_start_date timestamp(3), backup_finish_date timestamp(3), type standin.citext, physical_device_name standin.citext);
COMMENT ON TABLE msdb.backupset IS 'backupset';
COMMENT ON COLUMN msdb.backupset.backup_set_id IS 'backup_set_id	int';
COMMENT ON COLUMN msdb.backupset.database_name IS 'database_name	nvarchar(128)';
COMMENT ON COLUMN msdb.backupset.name IS 'name	nvarchar(128)';
COMMENT ON COLUMN msdb.backupset.backup_start_date IS 'backup_start_date	datetime';
COMMENT ON COLUMN msdb.backupset.backup_finish_date IS 'backup_finish_date	datetime';
COMMENT ON COLUMN msdb.backupset.type IS 'type	char(1)';
COMMENT ON COLUMN msdb.backupset.physical_device_name IS 'physical_device_name	nvarchar(260)';
CREATE OR REPLACE VIEW master.sysdatabases AS
  SELECT d.name::standin.citext AS name, d.id::smallint AS dbid, 0 AS mode, 0 AS status, d.created AS crdate, d.datafile::standin.citext AS filename,
         150::smallint AS cmptlevel FROM standin.databases d;
COMMENT ON VIEW master.sysdatabases IS 'sysdatabases';
COMMENT ON COLUMN master.sysdatabases.name IS 'name	nvarchar(128)';
COMMENT ON COLUMN master.sysdatabases.dbid IS 'dbid	smallint';
COMMENT ON COLUMN master.sysdatabases.mode IS 'mode	smallint';
COMMENT ON COLUMN master.sysdatabases.status IS 'status	int';
COMMENT ON COLUMN master.sysdatabases.crdate IS 'crdate	datetime';
COMMENT ON COLUMN master.sysdatabases.filename IS 'filename	nvarchar(260)';
COMMENT ON COLUMN master.sysdatabases.cmptlevel IS 'cmptlevel	tinyint';
";
}
